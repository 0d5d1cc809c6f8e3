' Un bouton d'aide fixe Aff.FichierAide puis ouvre frmAide, qui affiche la page Aide\<N>.rtf.
Public Class Aide
    <Fact>
    Public Sub Le_bouton_d_aide_EN1536_de_la_configuration_ouvre_la_page_11()
        Dim chemin = Dossier.Vide()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Aide.zip"), Path.Combine(chemin, "Aide.zip"))
        Dim f As New frmSemelle
        f.Show()
        Application.DoEvents()
        f.mnuConfiguration.PerformClick()
        Dim config = Application.OpenForms.OfType(Of frmConfig)().Single()
        config.TabControl1.SelectedTab = config.TbCode
        config.BtnHlpEN1536.PerformClick()
        Application.DoEvents()
        Dim aide = Application.OpenForms.OfType(Of frmAide)().Single()
        Assert.Contains("NF EN 1536", aide.Text)
        Assert.Equal(11, General.Aff.FichierAide)
        aide.Dispose()
        config.Dispose()
        f.Dispose()
    End Sub
End Class
