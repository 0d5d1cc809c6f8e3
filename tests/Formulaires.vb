' Géométrie, Matériaux et Modélisation ouverts par leur menu et validés par OK, comme l'utilisateur les saisit.
Public Class Formulaires

    <Fact>
    Public Sub Geometrie_ecrit_la_semelle_sur_2_pieux_le_poteau_et_les_pieux()
        Dim f = Dossier.Demarrer()
        f.mnuGéométrie.PerformClick()
        Dim g = Application.OpenForms.OfType(Of frmGeom)().Single()
        g.Rbtn2pieu.Checked = True
        g.Txtnsem.Text = "1"
        g.TxtSBx.Text = "260" : g.TxtSBy.Text = "100" : g.TxtSh.Text = "100"
        g.RbtnCarre.Checked = True
        g.TxtPx.Text = "45"
        g.TxtDiamPieu.Text = "60" : g.TxtLpieuX.Text = "180"
        g.BtnOK.PerformClick()
        Assert.True(g.IsDisposed)
        Assert.True(Semel.Defini And Poto.Defini And Pieu.Defini)
        Assert.Equal({2.0, 2.6, 1.0, 1.0}, {Semel.type, Semel.bx, Semel.by, Semel.h})
        Assert.Equal({0.45, 0.45, 0.6, 1.8}, {Poto.px, Poto.py, Pieu.Øpieu, Pieu.pieuLx})
        ' La vue des données est redessinée à la fermeture: la semelle y figure.
        Dim d As frmDonnees = f.MdiChildren(0)
        Assert.Contains("2 pieux", d.Tv1.Nodes(0).Nodes(0).Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Materiaux_ecrit_la_classe_du_beton()
        Dim f = Dossier.Demarrer()
        f.mnuMateriaux.Enabled = True
        f.mnuMateriaux.PerformClick()
        Dim m = Application.OpenForms.OfType(Of frmMateriaux)().Single()
        m.CbBeton.SelectedIndex = 4
        m.BtnOK.PerformClick()
        Assert.True(m.IsDisposed)
        Assert.Equal(30, bet.fck)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Modelisation_ferme_le_dessin_du_dernier_calcul()
        Modele.Poser(2, 1)
        Dim f = Dossier.Demarrer()
        ' Après un calcul: le dessin ouvert, Résultats actif.
        Dim d As New frmDessin With {.MdiParent = f}
        d.Show()
        f.mnuRésultats.Enabled = True
        f.mnuModelisation.Enabled = True
        f.mnuModelisation.PerformClick()
        ' Le dessin se redessinerait à partir des listes de barres d'une autre méthode.
        Assert.True(d.IsDisposed)
        Assert.False(f.mnuRésultats.Enabled)
        f.Dispose()
    End Sub
End Class
