' Configuration (Sauvegarder puis démarrage suivant) et Modélisation (classe d'exposition et vue des données).
Public Class Configuration

    ''' <summary>
    ''' Saves every setting through frmConfig, then replaces the global objects and starts
    ''' frmSemelle again, so each checked value can only come from what was written to the ini file
    ''' and read back at startup.
    ''' </summary>
    <Fact>
    Public Sub La_configuration_sauvegardee_est_relue_entiere_au_demarrage_suivant()
        Dim f = Dossier.Demarrer()
        Dim chemin = Directory.GetCurrentDirectory()

        'Saisie de toutes les valeurs du fichier ini, puis Sauvegarder
        Dim c As New frmConfig
        c.Show()
        c.RbtndataPerso.Checked = True
        c.LblData.Text = Path.Combine(chemin, "mes donnees")
        c.TxtRedacteur.Text = "Jean Dupont"
        c.TxtChantier.Text = "Pont Neuf"
        c.ChkbReco_Fr.Checked = False
        c.RbtnWordPad.Checked = True
        c.txtDebordPieu.Text = "12"
        c.txtDebordPoteau.Text = "20"
        c.txtEnrMinLatSup.Text = "3,5"
        c.txtEnrInfmin.Text = "7,5"
        c.TxtStmin.Text = "12"
        c.TxtStMax.Text = "40"
        c.TxtAmorcePoteau.Text = "50"
        c.TxtAmorcePieu.Text = "60"
        c.TxtAmorceBarrette.Text = "70"
        c.BtnSauvegarde.PerformClick()
        ' The result folder is not typed in here, so its saved value is kept to compare with the
        ' one read back.
        Dim resultats = Aff.msgResult
        f.Dispose()

        'Démarrage suivant sur des objets neufs
        Semel = New clsSemelle
        Poto = New clsPoteau
        Pieu = New clsPieu
        Barrette = New clsBarrette
        Aff = New clsAffaire
        Dim g As New frmSemelle
        g.Show()
        Application.DoEvents()

        With Aff
            Assert.Equal("Jean Dupont", .Redacteur)
            Assert.Equal("Pont Neuf", .Chantier)
            Assert.Equal(resultats, .msgResult)
            Assert.Equal(Path.Combine(chemin, "mes donnees"), .msgData)
            Assert.Equal(1, .i_result)
            Assert.Equal(2, .i_data)
            Assert.False(.Reco_Fr)
            Assert.Equal(2, .Editeur)
        End With
        With Semel
            ' Lengths typed in centimetres come back in metres: 12 gives 0.12, and 3,5, read with
            ' a decimal comma, gives 0.035; the last argument rounds both sides to 9 decimals
            ' before comparing.
            Assert.Equal(0.12, .debordPieu, 9)
            Assert.Equal(0.2, .debordPoteau, 9)
            Assert.Equal(0.035, .enrminLatSup, 9)
            Assert.Equal(0.075, .enrminInf, 9)
            Assert.Equal(0.12, .stminConf, 9)
            Assert.Equal(0.4, .stMaxConf, 9)
        End With
        Assert.Equal(0.5, Poto.amorce, 9)
        Assert.Equal(0.6, Pieu.amorce, 9)
        Assert.Equal(0.7, Barrette.amorce, 9)
        'Configuration rouverte: la case Reco Fr montre la valeur relue
        Dim c2 As New frmConfig
        c2.Show()
        Assert.False(c2.ChkbReco_Fr.Checked)
        c2.Dispose()
        g.Dispose()
    End Sub

    <Fact>
    Public Sub La_modelisation_garde_la_seule_classe_choisie_et_la_vue_des_donnees_la_montre()
        Dim f = Dossier.Demarrer()

        'Semelle définie par Géométrie, XC2 choisie lors d'une Modélisation précédente
        Semel.type = 1
        ' A defined footing with sizes lets Modélisation open on a real model; XC2 set beforehand
        ' checks that choosing XC4 replaces it rather than adding to it.
        Semel.bx = 1 : Semel.by = 1 : Semel.h = 0.8
        Semel.Defini = True
        Semel.XC2 = True
        ' PerformClick on a disabled menu item does nothing, so the item is enabled by hand.
        f.mnuModelisation.Enabled = True
        f.mnuModelisation.PerformClick()
        Application.DoEvents()
        Dim m = Application.OpenForms.OfType(Of frmEnvironnement)().First()
        m.RbtnXc4.Checked = True
        m.BtnOK.PerformClick()
        Application.DoEvents()

        With Semel
            ' Only the chosen class stays true: every other exposure flag and Enrobage are
            ' expected false.
            Assert.Equal({False, False, False, True}, {.XC1, .XC2, .XC3, .XC4})
            Assert.False(.XD1 Or .XD2 Or .XD3 Or .XS1 Or .XS2 Or .XS3 Or .XF1 Or .XF2 Or .XF3 Or .XF4 Or .XA1 Or .XA2 Or .XA3)
            Assert.False(.Enrobage)
        End With
        'Environnement > Durabilité: la classe et l'enrobage
        Dim d As frmDonnees = f.MdiChildren(0)
        Dim durabilite = d.Tv1.Nodes(3).Nodes(1)
        Assert.Equal("Durabilité: ", durabilite.Text)
        Assert.Equal("XC4 ", durabilite.Nodes(0).Text)
        Assert.Equal(" enrobage calculé à partir de sa classe d'exposition.", durabilite.Nodes(1).Text)
        f.Dispose()
    End Sub
End Class
