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
    Public Sub Materiaux_annule_apres_une_erreur_ne_change_rien()
        Dim f = Dossier.Demarrer()
        Dim fck = bet.fck
        f.mnuMateriaux.Enabled = True
        f.mnuMateriaux.PerformClick()
        Dim m = Application.OpenForms.OfType(Of frmMateriaux)().Single()
        m.CbBeton.SelectedIndex = 4
        m.TxtGba.Text = ""
        Using New Reponse(DialogResult.OK)
            m.BtnOK.PerformClick()
        End Using
        m.BtnAnnuler.PerformClick()
        Assert.Equal(fck, bet.fck)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Modelisation_annulee_apres_une_erreur_ne_change_rien()
        Modele.Poser(2, 1)
        Dim f = Dossier.Demarrer()
        f.mnuModelisation.Enabled = True
        f.mnuModelisation.PerformClick()
        Dim e = Application.OpenForms.OfType(Of frmEnvironnement)().Single()
        e.RbtnMethode2.Checked = True
        e.CbDuree.SelectedIndex = -1
        Using New Reponse(DialogResult.OK)
            e.BtnOK.PerformClick()
        End Using
        e.BtnAnnuler.PerformClick()
        Assert.Equal({1, 2}, {Semel.Methode_de_Calcul, Aff.Duree})
        f.Dispose()
    End Sub

    ' Calcul: les avertissements de cohérence sont montrés avant le calcul; Non l'arrête. XD3 demande
    ' 35 MPa; en méthode 2 (RP), h = 80 cm est sous la hauteur demandée.
    <Theory>
    <InlineData(1, 1.0, True)>
    <InlineData(2, 0.8, False)>
    Public Sub Calcul_avertit_avant_de_calculer(ByVal methode As Integer, ByVal h As Double, ByVal XD3 As Boolean)
        Modele.Poser(2, methode)
        Dim f = Dossier.Demarrer()
        Semel.h = h
        If XD3 Then Semel.XC2 = False : Semel.XD3 = True : bet.fck = 30
        f.mnuCalcul.Enabled = True
        Using r As New Reponse(DialogResult.No)
            f.mnuCalcul.PerformClick()
            Assert.Contains("Vérification cohérence données", r.Titres)
        End Using
        Assert.False(f.mnuRésultats.Enabled)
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
