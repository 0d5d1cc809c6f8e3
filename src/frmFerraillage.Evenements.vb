' Event handlers for the reinforcement form keep its controls, preview pictures and shared
' settings in step with what the user picks. Help buttons write an index into the shared
' Aff.FichierAide and then open a new frmAide window. Radio buttons for hooks, column cages and
' pile anchorage swap the picture in PbCrochet, PbCage or PbAncrage and show or hide the inputs
' that go with each choice. The single-pile model buttons write a number into
' Semel.Modele_Arma_1pieu before calling Affichage. The cage radios and the pin checkbox share
' PbCage, so whichever handler runs last decides the picture shown.
Imports System.Drawing.Drawing2D
Imports Semelle_BA_sur_pieux_EC2.General

Partial Public Class frmFerraillage
    Inherits System.Windows.Forms.Form

#Region "Chargement de la forme"
    'Gère le clavier sur le nombre de barres du poteau
    Private Sub TxtPoteauNbBarres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPoteauNbBarres.KeyPress
        ' Filtering of the keystroke is left to the shared Gestion_Keypress routine, which gets
        ' the event, the text box and two True flags whose meaning is set inside that routine.
        Gestion_Keypress(e, TxtPoteauNbBarres, True, True)
    End Sub

#Region "Boutons affichant l'aide en ligne"
    Private Sub BtnHlpOnglet1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHlpOnglet1.Click
        ' Every click creates a new frmAide, so repeated clicks open several help windows. The
        ' shared index is written before Show is called.
        Dim frm As New frmAide
        Aff.FichierAide = 9
        frm.Show()
    End Sub
    Private Sub BtnHlpMandrinArmPrincip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHlpMandrinArmPrincip.Click
        Dim frm As New frmAide
        Aff.FichierAide = 5
        frm.Show()
    End Sub
    Private Sub BtnCrochetArmPrincip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCrochetArmPrincip.Click
        Dim frm As New frmAide
        Aff.FichierAide = 4
        frm.Show()
    End Sub
    Private Sub BtnHlpEspacement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHlpEspacement.Click
        Dim frm As New frmAide
        Aff.FichierAide = 8
        frm.Show()
    End Sub
    ''' <summary>
    ''' The five help buttons use distinct indices (9, 5, 4, 8 and 10), so each one selects its own
    ''' help entry. A new button needs a value not already taken.
    ''' </summary>
    Private Sub BtnHlpMandrinArmatureTransversale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHlpMandrinArmatureTransversale.Click
        Dim frm As New frmAide
        Aff.FichierAide = 10
        frm.Show()
    End Sub
#End Region


#End Region

#Region "Rbtns de choix du type de crochet pour les armatures principales"
    'Rbtn Equerre = angle 90° coté vers l'interieur
    Private Sub RbtnEquerre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnEquerre.CheckedChanged
        ' CheckedChanged fires both on the radio being cleared and on the one being selected.
        ' Testing Checked keeps the cleared button from overwriting the picture chosen by the new
        ' one. The same guard is used by every radio handler in this form.
        If RbtnEquerre.Checked = True Then
            PbCrochet.Image = My.Resources.angle90
        End If
    End Sub
    'Rbtn 135° coté vers l'exterieur
    Private Sub RbtnLong135_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnLong135.CheckedChanged
        If RbtnLong135.Checked = True Then
            PbCrochet.Image = My.Resources.angle135
        End If
    End Sub
    'Rbtn 120° coté vers l'exterieur
    Private Sub RbtnLong120_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnLong120.CheckedChanged
        If RbtnLong120.Checked = True Then
            PbCrochet.Image = My.Resources.angle120
        End If
    End Sub
    'Rbtn normal mais rallongés
    Private Sub RbtnNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnNormal.CheckedChanged
        If RbtnNormal.Checked = True Then
            PbCrochet.Image = My.Resources.angle180
        End If
    End Sub
#End Region

#Region "Rbtn cage armature poteau 1 pieu"
    Private Sub RbtnCage1PieuBasique_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCage1PieuBasique.CheckedChanged
        ' The basic cage resets all three renfort labels to their short text. It hides every count
        ' spinner, the second-side label and the pin checkbox, because this cage has no
        ' reinforcement to count or pin.
        If RbtnCage1PieuBasique.Checked = True Then
            PbCage.Image = My.Resources.cageArma1PieusansRenfort
            ChkbCage1PieuEpingle.Visible = False
            RbtnCage1PieuRenfortX.Text = "Avec renforts côté X"
            NudRenfortX.Visible = False
            NudRenfortX.Visible = False
            RbtnCage1PieuRenfortY.Text = "Avec renforts côté Y"
            NudRenfortY.Visible = False
            NudRenfortY.Visible = False
            RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X et Y"
            NudRenfortXY_X.Visible = False
            NudRenfortXY_Y.Visible = False
            lblRenfortcoteY.Visible = False
            ChkbCage1PieuEpingle.Visible = False
        End If
    End Sub
    'Renfort X
    Private Sub RbtnCage1PieuRenfortX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCage1PieuRenfortX.CheckedChanged
        ' The selected option gets " - Nombre :" added to its label so its spinner reads as its
        ' count, while the other two options are reset. This keeps exactly one set of count inputs
        ' on screen.
        If RbtnCage1PieuRenfortX.Checked = True Then
            RbtnCage1PieuRenfortX.Text = "Avec renforts côté X - Nombre :"
            NudRenfortX.Visible = True
            NudRenfortX.Visible = True
            RbtnCage1PieuRenfortY.Text = "Avec renforts côté Y"
            NudRenfortY.Visible = False
            NudRenfortY.Visible = False
            RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X et Y"
            NudRenfortXY_X.Visible = False
            NudRenfortXY_Y.Visible = False
            lblRenfortcoteY.Visible = False
            PbCage.Image = My.Resources.cageArma1PieuRenfortXepingle
            ' The picture is set before the pin checkbox is forced to checked. If the box was
            ' cleared, checking it runs ChkbCage1PieuEpingle_CheckedChanged, which selects the
            ' same pinned X picture, so the result stays consistent.
            ChkbCage1PieuEpingle.Visible = True
            ChkbCage1PieuEpingle.Checked = True
        End If
    End Sub
    'Renfort Y
    Private Sub RbtnCage1PieuRenfortY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCage1PieuRenfortY.CheckedChanged
        If RbtnCage1PieuRenfortY.Checked = True Then
            RbtnCage1PieuRenfortX.Text = "Avec renforts côté X"
            NudRenfortX.Visible = False
            NudRenfortX.Visible = False
            RbtnCage1PieuRenfortY.Text = "Avec renforts côté Y - Nombre :"
            NudRenfortY.Visible = True
            NudRenfortY.Visible = True
            RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X et Y"
            NudRenfortXY_X.Visible = False
            NudRenfortXY_Y.Visible = False
            lblRenfortcoteY.Visible = False
            PbCage.Image = My.Resources.cageArma1PieuRenfortYepingle
            ChkbCage1PieuEpingle.Visible = True
            ChkbCage1PieuEpingle.Checked = True
        End If
    End Sub
    'Renfort XY
    Private Sub RbtnCage1PieuRenfortXY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnCage1PieuRenfortXY.CheckedChanged
        ' The XY option shows two spinners. The label of the option names the X count, and
        ' lblRenfortcoteY is made visible to label the Y count.
        If RbtnCage1PieuRenfortXY.Checked = True Then
            RbtnCage1PieuRenfortX.Text = "Avec renforts côté X"
            NudRenfortX.Visible = False
            NudRenfortX.Visible = False
            RbtnCage1PieuRenfortY.Text = "Avec renforts côté Y"
            NudRenfortY.Visible = False
            NudRenfortY.Visible = False
            RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X - Nombre :"
            NudRenfortXY_X.Visible = True
            NudRenfortXY_Y.Visible = True
            lblRenfortcoteY.Visible = True
            ' With both sides reinforced, the pinned picture is cageArma1PieuRenfortXY, and
            ' cageArma1PieuRenfortXYSansepingle is the picture without pins.
            PbCage.Image = My.Resources.cageArma1PieuRenfortXY
            ChkbCage1PieuEpingle.Visible = True
            ChkbCage1PieuEpingle.Checked = True
        End If
    End Sub
    Private Sub ChkbCage1PieuEpingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbCage1PieuEpingle.CheckedChanged
        ' The picture is chosen from whichever renfort radio is checked, pinned or not. If the
        ' basic cage is selected, none of the tests match and PbCage keeps its current picture.
        ' That case is only reachable from code, since the basic cage hides this checkbox.
        If ChkbCage1PieuEpingle.Checked = True Then
            If RbtnCage1PieuRenfortX.Checked = True Then PbCage.Image = My.Resources.cageArma1PieuRenfortXepingle
            If RbtnCage1PieuRenfortY.Checked = True Then PbCage.Image = My.Resources.cageArma1PieuRenfortYepingle
            If RbtnCage1PieuRenfortXY.Checked = True Then PbCage.Image = My.Resources.cageArma1PieuRenfortXY
        Else
            If RbtnCage1PieuRenfortX.Checked = True Then PbCage.Image = My.Resources.cageArma1PieuRenfortXSansepingle
            If RbtnCage1PieuRenfortY.Checked = True Then PbCage.Image = My.Resources.cageArma1PieuRenfortYSansepingle
            If RbtnCage1PieuRenfortXY.Checked = True Then PbCage.Image = My.Resources.cageArma1PieuRenfortXYSansepingle
        End If
    End Sub
#End Region

#Region "Modele de ferraillage du poteau/pieu unique du poteau 1 pieu"
    Private Sub Rbtn1PieuCadreEclisse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn1PieuCadreEclisse.CheckedChanged
        ' Each model radio stores its own code (1 to 4) in Semel.Modele_Arma_1pieu before calling
        ' Affichage. Affichage therefore runs after the new model is already recorded. For
        ' example, choosing the two half-basket layout stores 3 and then refreshes.
        If Rbtn1PieuCadreEclisse.Checked = True Then
            Semel.Modele_Arma_1pieu = 1
            Affichage()
        End If
    End Sub
    Private Sub Rbtn1PieuDemiPanierInf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn1PieuDemiPanierInf.CheckedChanged
        If Rbtn1PieuDemiPanierInf.Checked = True Then
            Semel.Modele_Arma_1pieu = 2
            Affichage()
        End If
    End Sub
    Private Sub Rbtn1Pieu2DemiPanier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn1Pieu2DemiPanier.CheckedChanged
        If Rbtn1Pieu2DemiPanier.Checked = True Then
            Semel.Modele_Arma_1pieu = 3
            Affichage()
        End If
    End Sub
    Private Sub Rbtn1PieuCadre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn1PieuCadre.CheckedChanged
        If Rbtn1PieuCadre.Checked = True Then
            Semel.Modele_Arma_1pieu = 4
            Affichage()
        End If
    End Sub
#End Region

#Region "Gestion des attentes pieu et poteau"
    Private Sub ChkbAttentesPieu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbAttentesPieu.CheckedChanged
        ' The group box of pile starter-bar settings is shown only while this checkbox is ticked.
        ' Hiding it does not clear the values inside.
        If ChkbAttentesPieu.Checked = True Then
            GbAttentesPieu.Visible = True
        Else : GbAttentesPieu.Visible = False
        End If
    End Sub
    Private Sub ChkbAttentesPoteau_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbAttentesPoteau.CheckedChanged
        If ChkbAttentesPoteau.Checked = True Then
            GbAttentesPoteau.Visible = True
        Else : GbAttentesPoteau.Visible = False
        End If
    End Sub
    Private Sub ChkbPieuBarreCrosse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbPieuBarreCrosse.CheckedChanged
        ' Ticking the hook option shows the return-length label, unit label and text box, and
        ' resets the text to a single space each time. For example, if 12 is typed, the box is
        ' unticked and then ticked again, the 12 is replaced by " ". Unticking only hides the
        ' controls.
        If ChkbPieuBarreCrosse.Checked = True Then
            LblPieuCrosse.Visible = True
            LblPieuCrosseCm.Visible = True
            TxtPieuCrosseRetourDroit.Visible = True
            TxtPieuCrosseRetourDroit.Text = " "
        Else
            LblPieuCrosse.Visible = False
            LblPieuCrosseCm.Visible = False
            TxtPieuCrosseRetourDroit.Visible = False
        End If

    End Sub
    Private Sub ChkbPoteauBarreCrosse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkbPoteauBarreCrosse.CheckedChanged
        ' Same rule as the pile hook above, applied to the column bars: showing the controls
        ' resets TxtPoteauCrosseRetourDroit to a single space, and hiding them leaves its text
        ' unchanged.
        If ChkbPoteauBarreCrosse.Checked = True Then
            LblPoteauCrosse.Visible = True
            LblPoteauCrosseCm.Visible = True
            TxtPoteauCrosseRetourDroit.Visible = True
            TxtPoteauCrosseRetourDroit.Text = " "
        Else
            LblPoteauCrosse.Visible = False
            LblPoteauCrosseCm.Visible = False
            TxtPoteauCrosseRetourDroit.Visible = False
        End If

    End Sub
#End Region

#Region "Choix du nombre d'armature imposées sous le poteau"
    Private Sub TbImpose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbImpose.Click
    End Sub

#End Region

#Region "Choix du type de ferraillage de calage des pieux - Ancrage sur la longueur"
    Private Sub RbtnAncragePieuNuPieu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAncragePieuNuPieu.CheckedChanged
        ' The two anchorage radios only swap the PbAncrage picture between full anchorage at the
        ' pile face and anchorage at mid-pile. They store no value, so the choice can only be read
        ' later from the radios themselves.
        If RbtnAncragePieuNuPieu.Checked = True Then PbAncrage.Image = My.Resources.Ancrage_total
    End Sub
    Private Sub RbtnAncragePieuMilieuPieu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAncragePieuMilieuPieu.CheckedChanged
        If RbtnAncragePieuMilieuPieu.Checked = True Then PbAncrage.Image = My.Resources.Ancrage_milieu
    End Sub

#End Region

End Class
