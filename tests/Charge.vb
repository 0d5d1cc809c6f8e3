' Formulaire Charge (frmCharge): saisie des cas de charge et générateur de combinaisons.
Public Class ChargeCombinaisons

    ' Ouvre le formulaire comme le menu Charge, saisit les cas dans le tableau puis passe à
    ' l'onglet Combinaisons (lecture des charges) et lance le générateur.
    Private Function Formulaire(ParamArray cas As Object()()) As frmCharge
        Dossier.Vide()
        Semel.type = 1
        Semel.Chge.Clear()
        Combinaisons.Clear()
        Dim f As New frmCharge
        f.Show()
        Application.DoEvents()
        For Each c In cas
            f.DgvCharge.Rows.Add(c)
        Next
        f.TC1.SelectedIndex = 1
        Application.DoEvents()
        f.btnCombinaisons.PerformClick()
        Return f
    End Function

    Private Function Liste() As List(Of String)
        Dim l As New List(Of String)
        For Each c In Combinaisons
            l.Add(c.Num & " " & c.Type & " " & c.Charge & " " & c.Pond.ToString("0.00", Globalization.CultureInfo.InvariantCulture))
        Next
        Return l
    End Function

    <Fact>
    Public Sub G_et_Q_categorie_A_donnent_une_ELU_et_une_ELS_confirmees_par_OK()
        Dim f = Formulaire(New Object() {1, "Permanente", 500, 0, 0, 0, 0, 0},
                           New Object() {2, "Exploitation Catégorie A", 200, 0, 0, 0, 0, 0})
        f.BtnOK.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.Equal({1, 2}, {Semel.Chge(0).Nature, Semel.Chge(1).Nature})
        Assert.Equal({"1 1 1 1.35", "1 1 2 1.50", "2 3 1 1.00", "2 3 2 1.00"}, Liste())
    End Sub

    <Fact>
    Public Sub Ajouter_sur_la_combinaison_1_prend_le_numero_suivant_la_plus_grande_ELU_ou_ELS()
        Dim f = Formulaire(New Object() {1, "Permanente", 500, 0, 0, 0, 0, 0},
                           New Object() {2, "Exploitation Catégorie A", 200, 0, 0, 0, 0, 0})
        f.BtnCombAjouter.PerformClick()
        Assert.Equal("3", f.LblComb.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Supprimer_la_combinaison_affichee_la_vide_aussi_a_l_ecran()
        Dim f = Formulaire(New Object() {1, "Permanente", 500, 0, 0, 0, 0, 0},
                           New Object() {2, "Exploitation Catégorie A", 200, 0, 0, 0, 0, 0})
        ' Double clic sur une cellule: aucune ligne entière choisie, rien n'est supprimé.
        f.DgvComb.ClearSelection()
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DgvComb, {EventArgs.Empty})
        Assert.Equal(4, Combinaisons.Count)
        f.BtnCombSupprimer.PerformClick()
        ' Passer à la suivante relit le tableau affiché: la combinaison 1 ne revient pas.
        f.BtnPlusComb.PerformClick()
        Assert.Equal({"2 3 1 1.00", "2 3 2 1.00"}, Liste())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Vent_avec_exploitation_E_G_H_prend_un_psi0_par_categorie()
        Dim f = Formulaire(New Object() {1, "Permanente", 500, 0, 0, 0, 0, 0},
                           New Object() {2, "Exploitation Catégorie E", 100, 0, 0, 0, 0, 0},
                           New Object() {3, "Exploitation Catégorie G", 100, 0, 0, 0, 0, 0},
                           New Object() {4, "Exploitation Catégorie H", 100, 0, 0, 0, 0, 0},
                           New Object() {5, "Vent", 50, 0, 0, 0, 0, 0})
        ' Combinaison 2: vent principal, exploitation d'accompagnement à 1,5 × ψ0 (E 1,0; G 0,7; H 0).
        Assert.Equal({"2 1 1 1.35", "2 1 2 1.50", "2 1 3 1.05", "2 1 4 0.00", "2 1 5 1.50"},
                     Liste().FindAll(Function(s) s.StartsWith("2 ")))
        f.Dispose()
        Dim d As New frmDonnees
        d.Affichage_Charges()
        Assert.Equal("Vent", d.LV1.Items(4).SubItems(1).Text)
        d.Dispose()
    End Sub
End Class
