''' <summary>
''' Drives the reinforcement form the way a user does and checks what it writes into the shared
''' global model. Each test first rebuilds General.Semel, Pieu, Poto and aci and sets the footing
''' type and calculation method, because the form reads those globals when it is shown. OK is
''' expected to close the form and turn typed spacings from centimetres into metres, Annuler to
''' leave the model as it was, and a reopened form to show what was saved.
''' </summary>
Public Class Ferraillage

    ' Modèle neuf comme Fichier > Nouveau, type et méthode comme Géométrie et Modélisation,
    ' puis Ferraillage ouvert comme le menu de frmSemelle.
    Private Function Ouvrir(type As Integer, methode As Integer) As frmFerraillage
        Dossier.Vide()
        General.Semel = New clsSemelle
        General.Pieu = New clsPieu
        General.Poto = New clsPoteau
        General.aci = New clsAcier
        ' Runs after the new objects are assigned, so whatever it sets lands on them and not on
        ' those of an earlier test.
        General.Variables_generales()
        General.Semel.type = type
        General.Semel.Methode_de_Calcul = methode
        Dim frm As New frmFerraillage
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub OK_ecrit_les_choix_de_la_semelle_sur_2_pieux_et_les_reaffiche()
        ' Type 2 with method 1 is a footing on two piles; T25 starts unchecked, so checking it is
        ' a real change.
        Dim frm = Ouvrir(2, 1)
        Assert.False(frm.ChkT25.Checked)
        frm.ChkT25.Checked = True
        frm.ChkL40.Checked = True
        frm.TxtEspMax.Text = "25"
        frm.TxtEspmin.Text = "8"
        frm.RbtnEquerre.Checked = True
        frm.RbtnMandrinDiamMini.Checked = True
        frm.RbtnAncragePieuMilieuPieu.Checked = True
        frm.ChkbAncrageTirantCadre.Checked = True
        frm.RbtnModEtrier.Checked = True
        frm.NudSt_Val.Value = 12
        frm.NudStMax_Val.Value = 42
        frm.CbCadreDiamMini.SelectedIndex = 1
        frm.RbtnMandrinT_Formulaire.Checked = True
        frm.BtnOK.PerformClick()
        Assert.True(frm.IsDisposed)

        With General.aci
            ' Eight transverse bar flags are expected, with index 7 set by T25, and longitudinal
            ' index 9 set by L40.
            Assert.Equal(8, .Ha_Tr.Count)
            Assert.True(.Ha_Tr(7))
            Assert.True(.Ha_Lg(9))
            Assert.Equal(90, .angl_Arma)
            Assert.Equal(2, .Choix_MandrinL)
            Assert.Equal(1, .Choix_MandrinT)
        End With
        With General.Semel
            ' Spacings go from centimetres to metres: 25 gives 0.25, 8 gives 0.08, and the stirrup
            ' limits 12 and 42 give 0.12 and 0.42.
            Assert.Equal(0.25, .EspMax, 6)
            Assert.Equal(0.08, .Espmin, 6)
            Assert.Equal(2, .Ancrage)
            Assert.True(.AncragePieu)
            Assert.Equal(2, .Cadre_Modele)
            Assert.Equal(0.12, .Cadre_Stmin, 6)
            Assert.Equal(0.42, .Cadre_StMax, 6)
            Assert.Equal(2.0, .CadreHA.ØLimit)
        End With

        ' Rouverte, la forme montre ce qui a été validé.
        Dim frm2 As New frmFerraillage
        frm2.Show()
        Application.DoEvents()
        Assert.True(frm2.ChkT25.Checked)
        Assert.Equal("25", frm2.TxtEspMax.Text)
        Assert.True(frm2.RbtnMandrinDiamMini.Checked)
        frm2.BtnAnnuler.PerformClick()
    End Sub

    <Fact>
    Public Sub OK_sur_1_pieu_garde_les_espacements_affiches_et_lit_la_cage()
        ' Type 1 is a single pile; the displayed 30 is read back unchanged as 0.3 m.
        Dim frm = Ouvrir(1, 2)
        ' Modèle 4 (cadres) par défaut: les espacements du modèle sont affichés et relus tels quels.
        Assert.True(frm.Rbtn1PieuCadre.Checked)
        Assert.Equal("30", frm.TxtEspMax.Text)
        frm.Rbtn1PieuCadreEclisse.Checked = True
        frm.RbtnCage1PieuRenfortXY.Checked = True
        frm.ChkbCage1PieuEpingle.Checked = False
        frm.NudRenfortXY_X.Value = 2
        frm.NudRenfortXY_Y.Value = 3
        frm.txtStminCadreEclat.Text = "5"
        frm.txtStMaxCadreEclat.Text = "15"
        frm.BtnOK.PerformClick()
        Assert.True(frm.IsDisposed)
        With General.Semel
            Assert.Equal(1, .Modele_Arma_1pieu)
            Assert.Equal(40, .Modele_Ferraillage_1pieu)
            Assert.Equal(2, .nepingleX)
            Assert.Equal(3, .nepingleY)
            Assert.Equal(0.05, .stminCadreEclat, 6)
            Assert.Equal(0.15, .stMaxCadreEclat, 6)
            Assert.Equal(0.3, .EspMax, 6)
        End With
    End Sub

    <Fact>
    Public Sub Annuler_laisse_le_modele_1_pieu_choisi_a_l_ouverture()
        Dim frm = Ouvrir(1, 2)
        frm.Rbtn1PieuCadreEclisse.Checked = True
        frm.BtnAnnuler.PerformClick()
        Assert.Equal(4, General.Semel.Modele_Arma_1pieu)
    End Sub
End Class
