''' <summary>
''' Edits the geometry of a pile cap: its type (one pile, two piles, two barrettes or four piles),
''' its plan size and height, the pile or barrette dimensions and the column section. The values
''' live in the shared General.Semel, General.Pieu, General.Barrette and General.Poto objects in
''' metres, and the text boxes show them in centimetres. On load, Affichage fills the form from
''' those objects, and the radio-button handlers show only the fields that the chosen type or column
''' shape needs. On OK, Lecture writes the boxes back into General and sets the Defini flags, and
''' Coherence_Donnees then checks the values and may enlarge the cap. Only an accepted pass unlocks
''' the main form's menus.
''' </summary>
Public Class frmGeom

#Region "Load"
    Private Sub frmGeom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When no cap has been defined yet, the old text is cleared first. Only direct children of
        ' the form are in Me.Controls, so text boxes placed inside group boxes are not visited
        ' here. Affichage then writes values into every field it covers.
        If General.Semel.Defini = False Then
            For Each ctrl As Control In Me.Controls
                If TypeOf (ctrl) Is TextBox Then ctrl.Text = ""
            Next ctrl
        End If
        ' Fixed sizes and positions are set at run time, before any values are shown.
        Me.Height = 544
        GbTypeSemelle.Width = 610
        Rbtn1pieu.Left = 88
        Rbtn2pieu.Left = 351

        ' Affichage is called last so that checking a radio button raises its CheckedChanged
        ' handler, and the field visibility and picture then match the loaded type.
        Affichage()
    End Sub
#End Region

#Region "Affichage"
    ''' <summary>
    ''' Copies the shared General objects into the controls. Lengths are stored in metres and are
    ''' multiplied by 100 with format "#0", so the boxes show whole centimetres: a pile diameter of
    ''' 0.604 m shows as "60". Only the fields that belong to the stored type and column shape are
    ''' filled. A code outside the handled cases leaves that group's radio buttons as they were.
    ''' </summary>
    Private Sub Affichage()
        Dim sem = General.Semel
        ' --------------------------------------------------
        '          Affichage de la semelle
        ' --------------------------------------------------
        Txtnom.Text = sem.Nom
        Txtnsem.Text = sem.NbSemel.ToString("#0")
        ' ---- Dimension barrette ----
        Select Case sem.type
            Case 1
                Rbtn1pieu.Checked = True
                TxtDiamPieu.Text = (General.Pieu.Øpieu * 100).ToString("#0")
            Case 2
                Rbtn2pieu.Checked = True
                TxtDiamPieu.Text = (General.Pieu.Øpieu * 100).ToString("#0")
                ' Pile spacing uses the same metre-to-centimetre scale: pieuLx = 1.8 shows as
                ' "180".
                TxtLpieuX.Text = (General.Pieu.pieuLx * 100).ToString("#0")
            Case 3
                Rbtn2barrette.Checked = True
                TxtBardx.Text = (General.Barrette.Bar_x * 100).ToString("#0")
                TxtBardy.Text = (General.Barrette.Bar_y * 100).ToString("#0")
                TxtBarL.Text = (General.Barrette.Bar_L * 100).ToString("#0")
            Case 4
                Rbtn4pieu.Checked = True
                TxtDiamPieu.Text = (General.Pieu.Øpieu * 100).ToString("#0")
                TxtLpieuX.Text = (General.Pieu.pieuLx * 100).ToString("#0")
                TxtLpieuY.Text = (General.Pieu.pieuLy * 100).ToString("#0")
        End Select
        ' ---- Dimension semelle ----
        TxtSBx.Text = (sem.bx * 100).ToString("#0")
        TxtSBy.Text = (sem.by * 100).ToString("#0")
        TxtSh.Text = (sem.h * 100).ToString("#0")

        ' ---- Dimension poteau ----
        Select Case General.Poto.CoffragePoteau
            Case 1
                RbtnCarre.Checked = True
                TxtPx.Text = (General.Poto.px * 100).ToString("#0")
            Case 2
                RbtnRectangulaire.Checked = True
                TxtPx.Text = (General.Poto.px * 100).ToString("#0")
                TxtPy.Text = (General.Poto.py * 100).ToString("#0")
            Case 3
                RbtnCirculaire.Checked = True
                TxtPx.Text = (General.Poto.px * 100).ToString("#0")
        End Select
    End Sub
#End Region

#Region "Evenements concernant le type de semelle"
    ''' <summary>
    ''' Each type handler acts only when its button becomes checked; the same event raised on
    ''' unchecking is ignored. The one-pile layout hides both spacing fields and the centred-column
    ''' check box, shows the pile group and its picture, and moves focus to the cap width.
    ''' </summary>
    Private Sub Rbtn1pieu_CheckedChanged(sender As Object, e As EventArgs) Handles Rbtn1pieu.CheckedChanged
        If Rbtn1pieu.Checked = True Then
            ChkbPoteauCentre.Visible = False
            GBpieux.Visible = True
            lblDistancePieuSuivantX.Visible = False
            lblDistancePieuSuivantX_m.Visible = False
            TxtLpieuX.Visible = False
            lblDistancePieuSuivantY_m.Visible = False
            TxtLpieuY.Visible = False
            GBbarrette.Visible = False
            Pb1.Image = My.Resources.sem_1_pieu
            TxtSBx.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Two piles in a line need a spacing along X only. The spacing box is refilled from
    ''' General.Pieu.pieuLx every time this option is picked, so any value typed there but not yet
    ''' saved is replaced.
    ''' </summary>
    Private Sub Rbtn2pieu_CheckedChanged(sender As Object, e As EventArgs) Handles Rbtn2pieu.CheckedChanged
        If Rbtn2pieu.Checked = True Then
            ChkbPoteauCentre.Visible = True
            GBpieux.Visible = True
            lblDistancePieuSuivantX.Visible = True
            lblDistancePieuSuivantX_m.Visible = True
            lblDistancePieuSuivantX_m.Text = "(cm)"
            TxtLpieuX.Visible = True
            TxtLpieuX.Text = (General.Pieu.pieuLx * 100).ToString("#0")
            lblDistancePieuSuivantY_m.Visible = False
            TxtLpieuY.Visible = False
            GBbarrette.Visible = False
            Pb1.Image = My.Resources.sem_2_pieu
            TxtSBx.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Barrettes use their own group of fields, so the whole pile group is hidden instead of single
    ''' fields.
    ''' </summary>
    Private Sub Rbtn2barrette_CheckedChanged(sender As Object, e As EventArgs) Handles Rbtn2barrette.CheckedChanged
        If Rbtn2barrette.Checked = True Then
            ChkbPoteauCentre.Visible = True
            GBpieux.Visible = False
            GBbarrette.Visible = True
            Pb1.Image = My.Resources.sem_2_barrette
            TxtSBx.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Four piles show spacings along both X and Y. The X unit label is reused to hold the caption
    ''' for the Y field.
    ''' </summary>
    Private Sub Rbtn4pieu_CheckedChanged(sender As Object, e As EventArgs) Handles Rbtn4pieu.CheckedChanged
        If Rbtn4pieu.Checked = True Then
            ChkbPoteauCentre.Visible = True
            GBpieux.Visible = True
            lblDistancePieuSuivantX.Visible = True
            lblDistancePieuSuivantX_m.Visible = True
            lblDistancePieuSuivantX_m.Text = "(m)  -  Suivant Y :"
            TxtLpieuX.Visible = True
            lblDistancePieuSuivantY_m.Visible = True
            TxtLpieuY.Visible = True
            GBbarrette.Visible = False
            Pb1.Image = My.Resources.sem_4_pieu
            TxtSBx.Focus()
        End If
    End Sub
#End Region

#Region "Test sur le choix du coffrage du poteau"
    ''' <summary>
    ''' The column shape handlers relabel the first dimension and show the second one only for a
    ''' rectangle. A circle's single field is labelled as its diameter.
    ''' </summary>
    Private Sub RbtnCarre_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnCarre.CheckedChanged
        If RbtnCarre.Checked Then
            lblPoteaubx.Text = "Longueur du poteau bx :"
            lblPoteauby.Visible = False
            lblPoteauby_m.Visible = False
            TxtPy.Visible = False
        End If
    End Sub
    Private Sub RbtnRectangulaire_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnRectangulaire.CheckedChanged
        If RbtnRectangulaire.Checked Then
            lblPoteaubx.Text = "Longueur du poteau bx :"
            lblPoteauby.Visible = True
            lblPoteauby_m.Visible = True
            TxtPy.Visible = True
        End If
    End Sub
    Private Sub RbtnCirculaire_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnCirculaire.CheckedChanged
        If RbtnCirculaire.Checked Then
            lblPoteaubx.Text = "Diamètre du poteau bx :"
            lblPoteauby.Visible = False
            lblPoteauby_m.Visible = False
            TxtPy.Visible = False
        End If
    End Sub
#End Region

#Region "Boutons"
    ''' <summary>
    ''' Lecture runs before Coherence_Donnees because the checks read the values that Lecture has
    ''' just written into General. Any correction made by the checks goes back into both General and
    ''' the matching text box.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Dim Verif As Boolean = True
        Dim Correction As Boolean = True
        Lecture(Verif)
        Coherence_Donnees(Verif, Correction)
        ' A rejected pass shows this box after the detailed error list from Coherence_Donnees. The
        ' form stays open, and the values that were read are already stored in General.
        If Verif = False Then
            System.Windows.Forms.MessageBox.Show("Incohérence", "Formulaire Géométrie", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' When values were changed, answering Yes keeps the form open so the highlighted
        ' corrections can be reviewed and OK pressed again. Answering No accepts them at once.
        If Correction = False Then
            Dim rep As Integer = System.Windows.Forms.MessageBox.Show("Des corrections ont été apportées à vos données." & System.Environment.NewLine _
        & "Souhaitez-vous visualiser le formulaire avant validation?", "Formulaire Géométrie", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If rep = vbYes Then Exit Sub
        End If

        ' Acceptance marks the cap as defined and enables the five frmSemelle menus that depend on
        ' the geometry.
        General.Semel.Defini = True
        frmSemelle.mnuCharge.Enabled = True
        frmSemelle.mnuMateriaux.Enabled = True
        frmSemelle.mnuFerraillage.Enabled = True
        frmSemelle.mnuModelisation.Enabled = True
        frmSemelle.mnuCalcul.Enabled = True
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves General unchanged, since nothing is read back from the boxes.
    ''' </summary>
    Private Sub BtnAnnuler_Click(sender As Object, e As EventArgs) Handles BtnAnnuler.Click
        Me.Dispose()
        Me.Close()
    End Sub
#End Region

#Region "Lecture des données"
    ''' <summary>
    ''' Reads every input that applies back into General, converting centimetres to metres by
    ''' dividing by 100: "150" becomes 1.5. All four Defini flags are cleared first, so a part is
    ''' marked defined only when every field read up to that point was accepted. Each box goes
    ''' through General.GestionderreurTextbox with EP1 before CDbl is used on it. A rejected box
    ''' sets Verif to False and leaves the previous value in General.
    ''' </summary>
    Private Sub Lecture(ByRef Verif As Boolean)
        General.Poto.Defini = False
        General.Pieu.Defini = False
        General.Barrette.Defini = False
        With General.Semel

            .Defini = False
            .Nom = Txtnom.Text
            If General.GestionderreurTextbox(Txtnsem, EP1) = True Then
                ' NbSemel is assigned the text directly and relies on VB's implicit conversion
                ' from String.
                .NbSemel = Txtnsem.Text
            Else
                Verif = False
            End If

            ' ---- 1 pieu ----
            If Rbtn1pieu.Checked Then
                .type = 1
                If General.GestionderreurTextbox(TxtDiamPieu, EP1) Then
                    ' A diameter typed in centimetres is stored in metres: "60" becomes 0.6.
                    General.Pieu.Øpieu = CDbl(TxtDiamPieu.Text) / 100
                Else
                    Verif = False
                End If    ' ----------------------------------
                ' Pile data count as defined only if Verif is still True, and Verif here also
                ' reflects the count field read above.
                If Verif = True Then General.Pieu.Defini = True
            End If
            ' ---- 2 pieux ----
            If Rbtn2pieu.Checked Then
                .type = 2
                If General.GestionderreurTextbox(TxtDiamPieu, EP1) Then
                    General.Pieu.Øpieu = CDbl(TxtDiamPieu.Text) / 100
                Else : Verif = False
                End If
                If General.GestionderreurTextbox(TxtLpieuX, EP1) Then
                    General.Pieu.pieuLx = CDbl(TxtLpieuX.Text) / 100
                Else : Verif = False
                End If    ' ----------------------------------
                If Verif = True Then General.Pieu.Defini = True
            End If
            ' ---- 2 BARRETTES ----
            If Rbtn2barrette.Checked Then
                .type = 3
                If General.GestionderreurTextbox(TxtBardx, EP1) Then
                    General.Barrette.Bar_x = CDbl(TxtBardx.Text) / 100
                Else : Verif = False
                End If
                If General.GestionderreurTextbox(TxtBardy, EP1) Then
                    General.Barrette.Bar_y = CDbl(TxtBardy.Text) / 100
                Else : Verif = False
                End If
                If General.GestionderreurTextbox(TxtBarL, EP1) Then
                    General.Barrette.Bar_L = CDbl(TxtBarL.Text) / 100
                Else : Verif = False
                End If    ' ----------------------------------
                If Verif = True Then General.Barrette.Defini = True
            End If
            ' ---- 4 pieux ----
            If Rbtn4pieu.Checked Then
                .type = 4
                If General.GestionderreurTextbox(TxtDiamPieu, EP1) Then
                    General.Pieu.Øpieu = CDbl(TxtDiamPieu.Text) / 100
                Else : Verif = False
                End If
                If General.GestionderreurTextbox(TxtLpieuX, EP1) Then
                    General.Pieu.pieuLx = CDbl(TxtLpieuX.Text) / 100
                Else : Verif = False
                End If
                If General.GestionderreurTextbox(TxtLpieuY, EP1) Then
                    General.Pieu.pieuLy = CDbl(TxtLpieuY.Text) / 100
                Else : Verif = False
                End If    ' ----------------------------------
                If Verif = True Then General.Pieu.Defini = True
            End If
            ' ---- Semelle ----
            If General.GestionderreurTextbox(TxtSBx, EP1) Then
                .bx = CDbl(TxtSBx.Text) / 100
            Else
                Verif = False
            End If
            If General.GestionderreurTextbox(TxtSBy, EP1) Then
                .by = CDbl(TxtSBy.Text) / 100
            Else
                Verif = False
            End If
            If General.GestionderreurTextbox(TxtSh, EP1) Then
                .h = CDbl(TxtSh.Text) / 100
            Else
                Verif = False
            End If
            If Verif = True Then .Defini = True

            ' ****************************************************
            ' Géométrie du poteau
            ' ****************************************************
            If RbtnCarre.Checked Then General.Poto.CoffragePoteau = 1
            If RbtnRectangulaire.Checked Then General.Poto.CoffragePoteau = 2
            If RbtnCirculaire.Checked Then General.Poto.CoffragePoteau = 3

            Select Case General.Poto.CoffragePoteau
                Case 1, 3
                    If General.GestionderreurTextbox(TxtPx, EP1) Then
                        General.Poto.px = CDbl(TxtPx.Text) / 100
                    Else
                        Verif = False
                    End If
                    ' Square and circular columns have one dimension, so py mirrors px and the
                    ' later By checks can use py for every shape: a 40 cm square column gives px =
                    ' py = 0.4.
                    General.Poto.py = General.Poto.px
                Case 2
                    If General.GestionderreurTextbox(TxtPx, EP1) Then
                        General.Poto.px = CDbl(TxtPx.Text) / 100
                    Else
                        Verif = False
                    End If
                    If General.GestionderreurTextbox(TxtPy, EP1) Then
                        General.Poto.py = CDbl(TxtPy.Text) / 100
                    Else
                        Verif = False
                    End If
            End Select
            ' The column's Defini flag depends on Verif for the whole form. A bad cap or pile
            ' field therefore also leaves the column undefined, and Coherence_Donnees then reports
            ' the column dimensions as missing.
            If Verif = True Then General.Poto.Defini = True
        End With
    End Sub
#End Region

#Region "Test de cohérence des données géométriques"
    ''' <summary>
    ''' Checks the values that Lecture stored and builds one message from every finding. Verif
    ''' becomes False for blocking problems. Correction becomes False when a value was changed or a
    ''' construction rule is not met, and DispoEnt records only pile-spacing advice. Enlarged values
    ''' are written to General and shown in the matching box on a Chartreuse background, rounded to
    ''' whole centimetres.
    ''' </summary>
    Private Sub Coherence_Donnees(ByRef Verif As Boolean, ByRef Correction As Boolean)
        Dim message As String = String.Empty
        Dim DispoEnt As Boolean = True
        Verif = True
        Correction = True
        With General.Semel
            '---------------------------------------------------------
            ' Test de cohérence des données de base
            '---------------------------------------------------------
            If .type < 1 OrElse .type > 4 Then
                message &= "Le type de semelle sur pieux n'a pas été renseigné." & System.Environment.NewLine
                Verif = False
            End If
            ' Dimensions are compared in whole centimetres. For bx = 1.42, 142 Mod 5 = 2, so the
            ' multiple-of-5 advice is added but the value is not changed.
            If Math.Round(.bx * 100) Mod 5 <> 0 OrElse Math.Round(.by * 100) Mod 5 <> 0 OrElse Math.Round(.h * 100) Mod 5 <> 0 Then
                message &= "Par règle de bonne construction, les dimensions de la semelle sont généralement multiple de 5cm." & System.Environment.NewLine
                Correction = False
            End If

            If General.Poto.Defini = False Then
                message &= "Les dimensions du poteau n'ont pas été renseignées." & System.Environment.NewLine
                Verif = False
            Else
                ' Only the X direction is compared with the column here; the per-type checks below
                ' compare By with py.
                If .bx < General.Poto.px Then
                    message &= "La longueur du poteau est plus grande que la longueur de la semelle !" & System.Environment.NewLine
                    Verif = False
                End If
            End If

            Select Case .type
                Case 1  '---------- 1 PIEU ----------
                    ' With the EN1536 tolerance, the overhang beyond the pile depends on its
                    ' diameter: 0.10 m up to 1 m, a tenth of the diameter up to 1.5 m, and 0.15 m
                    ' above that. For Ø = 1.2 m the overhang is 0.12 m, so Bx must reach 1.2 + 2 ×
                    ' 0.12 = 1.44 m, shown as "144". Case order matters: Ø = 1 m matches the first
                    ' case.
                    If .Tolerance_implantationEN1536 Then
                        Select Case General.Pieu.Øpieu
                            Case Is <= 1
                                .debordPieu = 0.1
                            Case Is <= 1.5
                                .debordPieu = 0.1 * General.Pieu.Øpieu
                            Case Is > 1.5
                                .debordPieu = 0.15
                        End Select
                        If .bx < (General.Pieu.Øpieu + (2 * .debordPieu)) Then
                            message &= "Suivant EN1536 et la NF P94262, la dimension de la semelle Bx doit toujours être supérieure au diamètre du pieu, en incluant un léger débord." & System.Environment.NewLine
                            .bx = General.Pieu.Øpieu + (2 * .debordPieu)
                            TxtSBx.BackColor = Color.Chartreuse
                            TxtSBx.Text = (.bx * 100).ToString("#0")
                            Correction = False
                        End If
                        If .by < (General.Pieu.Øpieu + (2 * .debordPieu)) Then
                            message &= "Suivant EN1536 et la NF P94262, la dimension de la semelle By doit toujours être supérieure au diamètre du pieu, en incluant un léger débord." & System.Environment.NewLine
                            .by = General.Pieu.Øpieu + (2 * General.Semel.debordPieu)
                            TxtSBy.BackColor = Color.Chartreuse
                            TxtSBy.Text = (.by * 100).ToString("#0")
                            Correction = False
                        End If
                    Else
                        ' Without the tolerance option, the overhang is whatever .debordPieu
                        ' already holds; it is not recomputed here.
                        If .bx < (General.Pieu.Øpieu + (2 * .debordPieu)) Then
                            message &= "Par règle de bonne construction, la dimension de la semelle Bx doit toujours être supérieure au diamètre du pieu, en incluant un léger débord." & System.Environment.NewLine
                            .bx = General.Pieu.Øpieu + (2 * .debordPieu)
                            TxtSBx.BackColor = Color.Chartreuse
                            TxtSBx.Text = (.bx * 100).ToString("#0")
                            Correction = False
                        End If
                        If .by < (General.Pieu.Øpieu + (2 * .debordPieu)) Then
                            message &= "Par règle de bonne construction, la dimension de la semelle By doit toujours être supérieure au diamètre du pieu, en incluant un léger débord." & System.Environment.NewLine
                            .by = General.Pieu.Øpieu + (2 * General.Semel.debordPieu)
                            TxtSBy.BackColor = Color.Chartreuse
                            TxtSBy.Text = (.by * 100).ToString("#0")
                            Correction = False
                        End If
                    End If
                    ' The column checks run after the pile checks and can only raise a dimension,
                    ' so the larger of the two minimums is what remains.
                    If .bx < (General.Poto.px + (2 * .debordPoteau)) Then
                        message &= "Par règle de bonne construction, la dimension de la semelle Bx doit toujours être supérieure à la dimension bx du poteau, en incluant un léger débord." & System.Environment.NewLine
                        .bx = (General.Poto.px + (2 * .debordPoteau))
                        TxtSBx.BackColor = Color.Chartreuse
                        TxtSBx.Text = (.bx * 100).ToString("#0")
                        Correction = False
                    End If
                    If .by < (General.Poto.py + (2 * .debordPoteau)) Then
                        message &= "Par règle de bonne construction, la dimension de la semelle By doit toujours être supérieure à la dimension by du poteau, en incluant un léger débord." & System.Environment.NewLine
                        .by = General.Poto.py + (2 * .debordPoteau)
                        TxtSBy.BackColor = Color.Chartreuse
                        TxtSBy.Text = (.by * 100).ToString("#0")
                        Correction = False
                    End If
                    ' The height must reach three quarters of the pile diameter: Ø = 0.8 m raises
                    ' h to 0.6 m, shown as "60".
                    If .h < (General.Pieu.Øpieu * 0.75) Then
                        message &= "Par règle de bonne construction, la hauteur de la semelle doit toujours être supérieure au 3/4 du diamètre du pieu." & System.Environment.NewLine
                        .h = General.Pieu.Øpieu * 0.75
                        TxtSh.BackColor = Color.Chartreuse
                        TxtSh.Text = (.h * 100).ToString("#0")
                        Correction = False
                    End If

                    ' For one pile, the dimension checks above run before the pile is known to be
                    ' defined, using whatever values General.Pieu holds.
                    If General.Pieu.Defini = False Then
                        message &= "Les dimensions du pieu n'ont pas été renseignées." & System.Environment.NewLine
                        Verif = False
                    End If

                Case 2  '---------- 2 PIEUX EN LIGNE ----------
                    If General.Pieu.Defini = False Then
                        message &= "Les dimensions du pieu n'ont pas été renseignées." & System.Environment.NewLine
                        Verif = False
                    End If
                    ' The two-pile geometry checks run only when both the column and the pile were
                    ' read, since they combine Øpieu, pieuLx, px and py. Bx spans one diameter,
                    ' plus the centre spacing, plus two overhangs: Ø = 0.6 m, spacing 1.8 m and
                    ' overhang 0.1 m give 2.6 m.
                    If General.Poto.Defini And General.Pieu.Defini Then
                        If .Tolerance_implantationEN1536 Then
                            Select Case General.Pieu.Øpieu
                                Case Is <= 1
                                    ' The overhang uses the same diameter scale as in the one-pile
                                    ' case.
                                    .debordPieu = 0.1
                                Case Is <= 1.5
                                    .debordPieu = 0.1 * General.Pieu.Øpieu
                                Case Is > 1.5
                                    .debordPieu = 0.15
                            End Select
                            If .bx < (General.Pieu.Øpieu + General.Pieu.pieuLx + (2 * .debordPieu)) Then
                                message &= "Suivant EN1536 et la NF P94262, la dimension de la semelle Bx doit toujours être supérieure au cumul diamètre du pieu + entraxe entre pieux + tolérance d'implantation." & System.Environment.NewLine
                                .bx = General.Pieu.Øpieu + General.Pieu.pieuLx + (2 * .debordPieu)
                                TxtSBx.BackColor = Color.Chartreuse
                                TxtSBx.Text = (.bx * 100).ToString("#0")
                                Correction = False
                            End If
                            If .by < (General.Pieu.Øpieu + (2 * .debordPieu)) Then
                                message &= "Suivant EN1536 et la NF P94262, la dimension de la semelle By doit toujours être supérieure au cumul diamètre du pieu + tolérance d'implantation." & System.Environment.NewLine
                                .by = General.Pieu.Øpieu + (2 * .debordPieu)
                                TxtSBy.BackColor = Color.Chartreuse
                                TxtSBy.Text = (.by * 100).ToString("#0")
                                Correction = False
                            End If
                        Else
                            If .bx < (General.Pieu.Øpieu + General.Pieu.pieuLx + (2 * .debordPieu)) Then
                                message &= "Par règle de bonne construction, la dimension de la semelle Bx doit toujours être supérieure au diamètre du pieu + entraxe entre pieux +  léger débord." & System.Environment.NewLine
                                .bx = General.Pieu.Øpieu + General.Pieu.pieuLx + (2 * .debordPieu)
                                TxtSBx.BackColor = Color.Chartreuse
                                TxtSBx.Text = (.bx * 100).ToString("#0")
                                Correction = False
                            End If
                            If .by < (General.Pieu.Øpieu + (2 * .debordPieu)) Then
                                message &= "Par règle de bonne construction, la dimension de la semelle By doit toujours être supérieure au cumul diamètre du pieu + léger débord." & System.Environment.NewLine
                                .by = General.Pieu.Øpieu + (2 * .debordPieu)
                                TxtSBy.BackColor = Color.Chartreuse
                                TxtSBy.Text = (.by * 100).ToString("#0")
                                Correction = False
                            End If
                        End If
                        ' This column check on By comes after the pile check, so it can raise By
                        ' further.
                        If .by < (General.Poto.py + (2 * .debordPoteau)) Then
                            message &= "Par règle de bonne construction, la dimension de la semelle By doit toujours être supérieure à la dimension by du poteau, en incluant un léger débord." & System.Environment.NewLine
                            .by = General.Poto.py + (2 * .debordPoteau)
                            TxtSBy.BackColor = Color.Chartreuse
                            TxtSBy.Text = (.by * 100).ToString("#0")
                            Correction = False
                        End If
                        ' Limite par rapport à la hauteur prise par la méthode des Recommandations
                        Dim H_dispo As Double = .h - .enrInf - 0.01
                        ' The usable height is h minus .enrInf minus a further 0.01 m. The limit
                        ' is 1.43 × (half the spacing − a quarter of px): with spacing 1.8 m and
                        ' px = 0.4 m it is 1.43 × 0.8 = 1.144 m. With h = 1.3 m and .enrInf = 0.05
                        ' m, the usable height is 1.24 m. The excess reported is then 1.3 − (1.144
                        ' + 0.05 + 0.01) = 0.096 m, shown as "9.60 cm", and h itself is not
                        ' changed.
                        If H_dispo > (1.43 * ((General.Pieu.pieuLx / 2) - General.Poto.px / 4)) Then
                            Dim hauteur_superflue As Double = (1.43 * ((General.Pieu.pieuLx / 2) - General.Poto.px / 4)) + .enrInf + 0.01
                            hauteur_superflue = .h - hauteur_superflue
                            message &= "La hauteur de la semelle est trop importante par rapport à celle préconisée par la méthode des Recommandations Professionnelles." & System.Environment.NewLine _
                            & "La hauteur de la semelle renseignée est de " & (.h * 100).ToString("#0.00") & " cm et la hauteur superflue de " & (hauteur_superflue * 100).ToString("#0.00") & " cm." & System.Environment.NewLine _
                            & "Cette hauteur superflue ne sera pas gérée dans les calculs." & System.Environment.NewLine
                            Correction = False
                        End If
                        ' The spacing is graded against the diameter, and the first matching case
                        ' wins. For Ø = 0.6 m: below 0.9 m blocks validation, below 1.79994 m
                        ' warns of pile interaction, above 2.4 m suggests reducing it, and
                        ' anything from 1.8 m to 2.4 m passes without a message. The 2.9999 factor
                        ' lets a spacing of exactly 3Ø, such as 1.8 m, pass.
                        Select Case General.Pieu.pieuLx
                            Case Is < (1.5 * General.Pieu.Øpieu)
                                message &= "La distance entre les 2 pieux est inférieure à 1,5 x Ø du pieu. Revoir la distance entre les 2 pieux." & System.Environment.NewLine
                                Verif = False
                            Case Is < (2.9999 * General.Pieu.Øpieu)
                                message &= "La distance entre les 2 pieux est inférieure à la recommandation 3Ø du pieu. Il y aura interaction entre les 2 pieux." & System.Environment.NewLine
                                DispoEnt = False
                            Case Is > (4 * General.Pieu.Øpieu)
                                message &= "Sauf problème de faisabilité, la distance entre les 2 pieux peut être réduite à 3 x Ø du pieu." & System.Environment.NewLine
                                DispoEnt = False
                        End Select
                    End If

                ' Barrette and four-pile caps are only checked for defined dimensions; no size
                ' rule is applied to them here.
                Case 3  '---------- 2 BARRETTES ----------
                    If General.Barrette.Defini = False Then
                        message &= "Les dimensions de la barrette n'ont pas été renseignées." & System.Environment.NewLine
                        Verif = False
                    End If

                Case 4  '---------- 4 PIEUX ----------
                    If General.Pieu.Defini = False Then
                        message &= "Les dimensions du pieu n'ont pas été renseignées." & System.Environment.NewLine
                        Verif = False
                    End If
            End Select
        End With

        ' Blocking findings show the whole message as an error. Otherwise a warning appears only
        ' when a value was changed or advice was given, so a pass with no findings shows nothing.
        If Verif = False Then
            MessageBox.Show(message & System.Environment.NewLine & "Corrigez les valeurs.", "Formulaire Géométrie", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Correction = False OrElse DispoEnt = False Then
                MessageBox.Show(message, "Formulaire Géométrie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub
#End Region

#Region "Gestion des touches utilisées dans les textbox"
    ''' <summary>
    ''' Every key handler passes the typed key and its box to General.Gestion_Keypress. The count
    ''' field passes True as the last argument, while every dimension field passes False.
    ''' </summary>
    Private Sub Txtnsem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtnsem.KeyPress
        General.Gestion_Keypress(e, Txtnsem, True, True)
    End Sub

    Private Sub TxtSBx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSBx.KeyPress
        General.Gestion_Keypress(e, TxtSBx, True, False)
    End Sub

    Private Sub TxtSBy_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSBy.KeyPress
        General.Gestion_Keypress(e, TxtSBy, True, False)
    End Sub

    Private Sub TxtSh_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSh.KeyPress
        General.Gestion_Keypress(e, TxtSh, True, False)
    End Sub

    Private Sub TxtPx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPx.KeyPress
        General.Gestion_Keypress(e, TxtPx, True, False)
    End Sub

    Private Sub TxtPy_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPy.KeyPress
        General.Gestion_Keypress(e, TxtPy, True, False)
    End Sub

    Private Sub TxtDiamPieu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiamPieu.KeyPress
        General.Gestion_Keypress(e, TxtDiamPieu, True, False)
    End Sub

    Private Sub TxtLpieuX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtLpieuX.KeyPress
        General.Gestion_Keypress(e, TxtLpieuX, True, False)
    End Sub

    Private Sub TxtLpieuY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtLpieuY.KeyPress
        General.Gestion_Keypress(e, TxtLpieuY, True, False)
    End Sub

    Private Sub TxtBardx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBardx.KeyPress
        General.Gestion_Keypress(e, TxtBardx, True, False)
    End Sub

    Private Sub TxtBardy_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBardy.KeyPress
        General.Gestion_Keypress(e, TxtBardy, True, False)
    End Sub

    Private Sub TxtBarL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBarL.KeyPress
        General.Gestion_Keypress(e, TxtBarL, True, False)
    End Sub
#End Region

End Class
