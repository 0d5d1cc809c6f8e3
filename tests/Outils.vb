Public Class Outils
    <Fact>
    Public Sub Affichage_masque_et_montre_la_barre_d_outils_et_la_barre_d_etat()
        Dim chemin = Dossier.Vide()
        Directory.CreateDirectory(Path.Combine(chemin, "Aide"))
        Dim f As New frmSemelle
        f.Show()
        f.MnuBarreOutils.PerformClick()
        Assert.False(f.ToolStrip.Visible)
        f.MnuBarreEtat.PerformClick()
        Assert.True(f.StatusStrip.Visible)
        f.MnuBarreOutils.PerformClick()
        Assert.True(f.ToolStrip.Visible)
        f.Dispose()
    End Sub
End Class
