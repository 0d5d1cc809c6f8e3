' Un bouton d'aide fixe Aff.FichierAide puis ouvre frmAide, qui affiche la page Aide\<N>.rtf.
Public Class Aide
    <Fact>
    Public Sub Le_bouton_d_aide_EN1536_de_la_configuration_ouvre_la_page_11()
        Dim f = Dossier.Demarrer()
        f.mnuConfiguration.PerformClick()
        Dim config = Application.OpenForms.OfType(Of frmConfig)().Single()
        config.TabControl1.SelectedTab = config.TbCode
        config.BtnHlpEN1536.PerformClick()
        Application.DoEvents()
        Dim aide = Application.OpenForms.OfType(Of frmAide)().Single()
        Assert.Contains("NF EN 1536", aide.RtbAide.Text)
        aide.Dispose()
        config.Dispose()
        f.Dispose()
    End Sub
End Class
