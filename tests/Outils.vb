''' <summary>
''' Clicks the toolbar menu item twice, expecting the toolbar hidden and then shown again, and
''' expects the status bar shown after one click of its item.
''' </summary>
Public Class Outils
    <Fact>
    Public Sub Affichage_masque_et_montre_la_barre_d_outils_et_la_barre_d_etat()
        Dim f = Dossier.Demarrer()
        f.MnuBarreOutils.PerformClick()
        Assert.False(f.ToolStrip.Visible)
        f.MnuBarreEtat.PerformClick()
        Assert.True(f.StatusStrip.Visible)
        f.MnuBarreOutils.PerformClick()
        Assert.True(f.ToolStrip.Visible)
        f.Dispose()
    End Sub
End Class
