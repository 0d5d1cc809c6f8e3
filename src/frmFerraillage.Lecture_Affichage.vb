Partial Public Class frmFerraillage
    Inherits System.Windows.Forms.Form

#Region " *************************************   METHODES DIVERSES  ***************************** "

#Region "Lecture onglet ferraillage impose"


    ''' <summary>
    ''' Writes the two imposed diameters into General.Semel.HA_L_ØProj and CadreHA_ØProj in metres,
    ''' storing 0 for an unticked box, then checks the stirrup diameter against the longitudinal
    ''' one. msg and Verif are written only on failure and Verif is never set to True here, so the
    ''' caller must seed it and read msg only when Verif comes back False.
    ''' </summary>
    Private Sub Lecture_Onglet_Ferraillage_Impose(ByRef msg As String, ByRef Verif As Boolean)
        ' ==============================================================================================================
        '   Entrée  : aucune
        '   Sortie  : string msg = message d'erreur
        '           : bool verif = true si pas d'erreur
        '   
        '   Objet    :
        '   Traitement : Lecture des données et test de cohérence
        '                 
        ' ______________________________________________________________________________________________________________

        With General.Semel

            ' Combo indexes 0 to 8 stand for 8 to 40 mm, in the same order
            ' Affichage_Onglet_Fer_Impose uses to pick an item. An index outside 0 to 8, such as
            ' -1 when nothing is selected, matches no case and leaves the previous HA_L_ØProj in
            ' place rather than zeroing it.
            If (ChkBxCentral.Checked = True) Then
                Try
                    Select Case CBoxArmaL.SelectedIndex
                        Case 0
                            .HA_L_ØProj = 0.008
                        Case 1
                            .HA_L_ØProj = 0.01
                        Case 2
                            .HA_L_ØProj = 0.012
                        Case 3
                            .HA_L_ØProj = 0.014
                        Case 4
                            .HA_L_ØProj = 0.016
                        Case 5
                            .HA_L_ØProj = 0.02
                        Case 6
                            .HA_L_ØProj = 0.025
                        Case 7
                            .HA_L_ØProj = 0.032
                        Case 8
                            .HA_L_ØProj = 0.04
                    End Select
                Catch ex As Exception
                    ' After a failure the diameter is reset to 0, so the ratio test further down
                    ' treats the longitudinal bar as not imposed.
                    msg = ("Erreur lors de la lecture du diamètre de l'armature principale." & Environment.NewLine & ex.Message)
                    Verif = False
                    .HA_L_ØProj = 0
                End Try
            Else
                ' An unticked box stores 0, which Affichage_Onglet_Fer_Impose reads back as
                ' unticked through its 0.001 threshold.
                .HA_L_ØProj = 0
            End If
            '--------------------------------------------------------------------------------------
            If (ChkBxTransversal.Checked = True) Then
                Try
                    ' Indexes 0 to 7 map to 6 to 25 mm; as above, an unmatched index keeps the old
                    ' CadreHA_ØProj.
                    Select Case CBoxTransversal.SelectedIndex
                        Case 0
                            .CadreHA_ØProj = 0.006
                        Case 1
                            .CadreHA_ØProj = 0.008
                        Case 2
                            .CadreHA_ØProj = 0.01
                        Case 3
                            .CadreHA_ØProj = 0.012
                        Case 4
                            .CadreHA_ØProj = 0.014
                        Case 5
                            .CadreHA_ØProj = 0.016
                        Case 6
                            .CadreHA_ØProj = 0.02
                        Case 7
                            .CadreHA_ØProj = 0.025
                    End Select
                Catch ex As Exception
                    ' This assignment replaces any message left by the longitudinal step instead
                    ' of appending to it, so only the latest error reaches the caller.
                    msg = ("Erreur lors de la lecture du diamètre d'acier d'effort tranchant." & Environment.NewLine & ex.Message)
                    Verif = False
                    .CadreHA_ØProj = 0
                End Try

                '' ''Vérification cohérence- convention  de coffrage

                If .HA_L_ØProj > 0.001 Then
                    ' The ratio test runs only when the transversal box is ticked and a
                    ' longitudinal diameter above 0.001 is stored. Example: HA_L_ØProj 0.032 with
                    ' ØLimit 3 gives a floor of about 0.0107, so a 10 mm frame (0.01) fails and a
                    ' 12 mm one (0.012) passes. A CadreHA_ØProj zeroed by the catch above also
                    ' fails whenever a longitudinal diameter is set.
                    If .CadreHA_ØProj < .HA_L_ØProj / .CadreHA.ØLimit Then
                        ' The message replaces msg, is shown to the user at once, and Exit Sub
                        ' stops the reading; the caller still receives it through msg with Verif
                        ' False.
                        msg = ("le diamètre des cadres doit être supérieur au 1/" & .CadreHA.ØLimit.ToString("#0") & " du diamètre longitudinal - Incompatible avec le logiciel" & Environment.NewLine & "La lecture est arrêtée!")
                        MessageBox.Show(msg, "Module Lecture_Onglet_Ferraillage_Impose", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Verif = False
                        Exit Sub
                    End If
                End If
            Else
                ' With the transversal box unticked the ratio test is skipped completely, even
                ' when a longitudinal diameter is imposed.
                .CadreHA_ØProj = 0
            End If

        End With

    End Sub
#End Region

#Region "Verification"

    ''' <summary>
    ''' Tests values already stored in General.Semel and General.Aci, not the text in the boxes, so
    ''' those records must be filled before this runs. Messages from every failed test are appended
    ''' to Msg. Each failure hands the current Msg to EP1.SetError for the related box; each passed
    ''' test hands it an empty string.
    ''' </summary>
    Private Sub Verification(ByRef Verif As Boolean)
        ' ==============================================================================================================
        '   Entrée  : aucune
        '   Sortie  : 
        '   
        '   Objet    :
        '   Traitement : Test de cohérence liaison modèle de ferraillage / caractéristiques de ferraillage
        '                 
        ' ______________________________________________________________________________________________________________
        Dim Msg As String = String.Empty
        With General.Semel

            ' Only type 1 with Methode_de_Calcul 2 and type 2 carry tests; methods 1 and 3 of type
            ' 1 and any other type pass through untouched.
            Select Case .type

                Case 1
                    Select Case .Methode_de_Calcul
                        Case 1
                            ''Semelle sous pilier calcul béton armé rubrique 5 Aciers principaux
                            ''                                               rubrique 6 caractéristique du ferraillage
                            ''                                               rubrique 7 dispositions constructives
                            ''Semelle sous pilier calcul béton armé rubrique 5 Aciers secondaires
                            ''                                               rubrique 6 caractéristique du ferraillage
                            ''                                               rubrique 7 dispositions constructives
                        Case 2
                            ''Semelle sous pieux calcul béton armé rubrique 5 Aciers principaux
                            ''                                    rubrique 5.a
                            ''                                    rubrique 6 caractéristique du ferraillage
                            ''                                    rubrique 7 dispositions constructives
                            ''Semelle sous pieux calcul béton armé rubrique 5 Aciers secondaires
                            ''                                    rubrique 5.b
                            ''                                    rubrique 6 caractéristique du ferraillage
                            ''                                    rubrique 7 dispositions constructives
                            Select Case .Modele_Arma_1pieu

                                ' Model 1 tests the cage frame spacings in metres: stminCadreEclat
                                ' not above stMaxCadreEclat, stminCadreEclat at least 0.03,
                                ' stMaxCadreEclat at least 0.04.
                                Case 1
                                    '                                                5.2.1 Aciers longitudinaux verticaux ou obliques par cadres
                                    If .stminCadreEclat > .stMaxCadreEclat Then
                                        Msg = Msg & "Espace mini entre cadres > espace Maxi entre cadres! - Revoir les valeurs" & Environment.NewLine

                                        ' The same growing Msg is passed each time, so a box can
                                        ' also display messages from tests that failed before it.
                                        EP1.SetError(txtStminCadreEclat, Msg)
                                        Verif = False
                                    Else
                                        EP1.SetError(txtStminCadreEclat, "")
                                    End If
                                    ' The ElseIf clears the box only when the first test also
                                    ' passed, so passing the 3 cm test does not erase a
                                    ' min-above-max error. Example: stmin 0.05 and stMax 0.04 fail
                                    ' the first test; 0.05 is not below 0.03, and 0.05 <= 0.04 is
                                    ' false, so the earlier error stays.
                                    If .stminCadreEclat < 0.03 Then
                                        Msg = Msg & "Espace mini entre cadres < 3cm ! - Revoir les valeurs" & Environment.NewLine

                                        EP1.SetError(txtStminCadreEclat, Msg)
                                        Verif = False
                                    ElseIf .stminCadreEclat <= .stMaxCadreEclat Then
                                        EP1.SetError(txtStminCadreEclat, "")
                                    End If
                                    If .stMaxCadreEclat < 0.04 Then
                                        Msg = Msg & "Espace Maxi entre cadres < 4 cm ! - Revoir les valeurs" & Environment.NewLine

                                        EP1.SetError(txtStMaxCadreEclat, Msg)
                                        Verif = False
                                    Else
                                        EP1.SetError(txtStMaxCadreEclat, "")
                                    End If
                                ' Every other model tests the bar spacings in metres: Espmin
                                ' between 0.03 and EspMax, and EspMax between 0.04 and 0.40.
                                Case Else
                                    If .Espmin > .EspMax Then
                                        Msg = Msg & "Espacement mini entre barres > espacement Maxi entre barres! - Revoir les valeurs" & Environment.NewLine

                                        EP1.SetError(TxtEspmin, Msg)
                                        Verif = False
                                    Else
                                        EP1.SetError(TxtEspmin, "")
                                    End If
                                    If .Espmin < 0.03 Then
                                        Msg = Msg & "Espacement mini entre barres < 3cm ! - Revoir les valeurs" & Environment.NewLine

                                        EP1.SetError(TxtEspmin, Msg)
                                        Verif = False
                                    ElseIf .Espmin <= .EspMax Then
                                        EP1.SetError(TxtEspmin, "")
                                    End If
                                    If .EspMax > 0.4 Then
                                        Msg = Msg & "Espacement Maxi entre barres > 40 cm ! - Revoir les valeurs" & Environment.NewLine

                                        EP1.SetError(TxtEspMax, Msg)
                                        Verif = False
                                    Else
                                        EP1.SetError(TxtEspMax, "")
                                    End If
                                    ' Same guard as for Espmin: EspMax 0.5 fails the 40 cm test,
                                    ' is not below 0.04, and 0.5 <= 0.4 is false, so the error set
                                    ' just above is kept.
                                    If .EspMax < 0.04 Then
                                        Msg = Msg & "Espacement Maxi entre barres < 4 cm ! - Revoir les valeurs" & Environment.NewLine

                                        EP1.SetError(TxtEspMax, Msg)
                                        Verif = False
                                    ElseIf .EspMax <= 0.4 Then
                                        EP1.SetError(TxtEspMax, "")
                                    End If
                            End Select
                        Case 3
                            ''Semelles et rectangles ferraillés suivant deux nappes
                    End Select

                ' Type 2 repeats the four spacing tests without depending on the method, then adds
                ' a diameter coherence test on the ticked bar sizes.
                Case 2
                    ''Semelle hors pilier
                    ''Test commun
                    If .Espmin > .EspMax Then
                        Msg = Msg & "Espacement mini entre barres > espacement Maxi entre barres! - Revoir les valeurs" & Environment.NewLine

                        EP1.SetError(TxtEspmin, Msg)
                        Verif = False
                    Else
                        EP1.SetError(TxtEspmin, "")
                    End If
                    If .Espmin < 0.03 Then
                        Msg = Msg & "Espacement mini entre barres < 3cm ! - Revoir les valeurs" & Environment.NewLine

                        EP1.SetError(TxtEspmin, Msg)
                        Verif = False
                    ElseIf .Espmin <= .EspMax Then
                        EP1.SetError(TxtEspmin, "")
                    End If
                    If .EspMax > 0.4 Then
                        Msg = Msg & "Espacement Maxi entre barres > 40 cm ! - Revoir les valeurs" & Environment.NewLine

                        EP1.SetError(TxtEspMax, Msg)
                        Verif = False
                    Else
                        EP1.SetError(TxtEspMax, "")
                    End If
                    If .EspMax < 0.04 Then
                        Msg = Msg & "Espacement Maxi entre barres < 4 cm ! - Revoir les valeurs" & Environment.NewLine

                        EP1.SetError(TxtEspMax, Msg)
                        Verif = False
                    ElseIf .EspMax <= 0.4 Then
                        EP1.SetError(TxtEspMax, "")
                    End If
                    '' verif cohérence acier
                    Dim AcierTransversal As Integer, AcierLong As Integer
                    ' The flags are scanned in ascending order and each true one overwrites the
                    ' last, so each variable ends with the largest ticked diameter in mm, or 0
                    ' when none is ticked. Example: Ha_Tr(1) and Ha_Tr(3) true give
                    ' AcierTransversal 12.
                    With General.Aci
                        If .Ha_Tr(0) = True Then AcierTransversal = 6
                        If .Ha_Tr(1) = True Then AcierTransversal = 8
                        If .Ha_Tr(2) = True Then AcierTransversal = 10
                        If .Ha_Tr(3) = True Then AcierTransversal = 12
                        If .Ha_Tr(4) = True Then AcierTransversal = 14
                        If .Ha_Tr(5) = True Then AcierTransversal = 16
                        If .Ha_Tr(6) = True Then AcierTransversal = 20
                        If .Ha_Tr(7) = True Then AcierTransversal = 25
                        '
                        If .Ha_Lg(0) = True Then AcierLong = 6
                        ' Ha_Lg runs to index 9 (40 mm) while Ha_Tr stops at index 7 (25 mm),
                        ' matching the check boxes Affichage fills.
                        If .Ha_Lg(1) = True Then AcierLong = 8
                        If .Ha_Lg(2) = True Then AcierLong = 10
                        If .Ha_Lg(3) = True Then AcierLong = 12
                        If .Ha_Lg(4) = True Then AcierLong = 14
                        If .Ha_Lg(5) = True Then AcierLong = 16
                        If .Ha_Lg(6) = True Then AcierLong = 20
                        If .Ha_Lg(7) = True Then AcierLong = 25
                        If .Ha_Lg(8) = True Then AcierLong = 32
                        If .Ha_Lg(9) = True Then AcierLong = 40
                    End With

                    ' Same rule as in Lecture_Onglet_Ferraillage_Impose, but in mm and on the
                    ' largest ticked sizes. Example: largest longitudinal 32 with ØLimit 3 gives
                    ' 10.67, so a largest transversal of 10 fails and 12 passes. With no
                    ' longitudinal size ticked the bound is 0 and the test passes.
                    If AcierTransversal < AcierLong / .CadreHA.ØLimit Then
                        Msg = Msg & "Défaut de cohérence entre les valeurs de diamètres retenues pour les armatures longitudinales et armatures transversales - diamètre maxi acier transversal insuffisant - Revoir les valeurs" & Environment.NewLine

                        EP1.SetError(CbCadreDiamMini, Msg)
                        Verif = False
                    Else
                        EP1.SetError(CbCadreDiamMini, "")
                    End If

            End Select
        End With

        ' All appended messages are shown together in one box. Because Verif comes from the
        ' caller, a False passed in also brings this box up.
        If Verif = False Then
            MessageBox.Show(Msg, "Lecture ferraillage", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
#End Region

#Region "Affichage"

    ''' <summary>
    ''' Fills the form from General.Aci and General.Semel: the bar-size check boxes, then the tab
    ''' pages and options chosen by type and method, spacings, mandrel, angle and anchorage, the
    ''' frame model and frame spacings, and finally the two sub-displays.
    ''' </summary>
    Private Sub Affichage()

        '' Gestion des onglets
        '' Remise-à-0 champs texte
        For Each CTRL As Control In Me.Controls
            ' Me.Controls holds only the form's direct children, so text boxes placed inside tab
            ' pages or group boxes are not cleared by this loop and keep their text unless set
            ' below.
            If TypeOf CTRL Is TextBox Then
                CTRL.Text = ""
            End If
        Next
        '
        With General.Aci
            '' Coche CheckBoxes
            If .Ha_Tr(0) = True Then
                ' Ha_Tr indexes 0 to 7 map to the 6 to 25 mm boxes, the same order Verification
                ' uses to find the largest transversal size.
                ChkT6.Checked = True
            Else
                ChkT6.Checked = False
            End If
            If .Ha_Tr(1) = True Then
                ChkT8.Checked = True
            Else
                ChkT8.Checked = False
            End If
            If .Ha_Tr(2) = True Then
                ChkT10.Checked = True
            Else
                ChkT10.Checked = False
            End If
            If .Ha_Tr(3) = True Then
                ChkT12.Checked = True
            Else
                ChkT12.Checked = False
            End If
            If .Ha_Tr(4) = True Then
                ChkT14.Checked = True
            Else
                ChkT14.Checked = False
            End If

            If .Ha_Tr(5) = True Then
                ChkT16.Checked = True
            Else
                ChkT16.Checked = False
            End If
            If .Ha_Tr(6) = True Then
                ChkT20.Checked = True
            Else
                ChkT20.Checked = False
            End If
            If .Ha_Tr(7) = True Then
                ChkT25.Checked = True
            Else
                ChkT25.Checked = False
            End If

            ' The 6 mm longitudinal box is hidden and Ha_Lg(0) is not shown; indexes 1 to 9 map to
            ' the 8 to 40 mm boxes.
            ChkL6.Visible = False
            If .Ha_Lg(1) = True Then
                ChkL8.Checked = True
            Else
                ChkL8.Checked = False
            End If
            If .Ha_Lg(2) = True Then
                ChkL10.Checked = True
            Else
                ChkL10.Checked = False
            End If
            If .Ha_Lg(3) = True Then
                ChkL12.Checked = True
            Else
                ChkL12.Checked = False
            End If
            If .Ha_Lg(4) = True Then
                ChkL14.Checked = True
            Else
                ChkL14.Checked = False
            End If
            If .Ha_Lg(5) = True Then
                ChkL16.Checked = True
            Else
                ChkL16.Checked = False
            End If
            If .Ha_Lg(6) = True Then
                ChkL20.Checked = True
            Else
                ChkL20.Checked = False
            End If
            If .Ha_Lg(7) = True Then
                ChkL25.Checked = True
            Else
                ChkL25.Checked = False
            End If
            If .Ha_Lg(8) = True Then
                ChkL32.Checked = True
            Else
                ChkL32.Checked = False
            End If
            If .Ha_Lg(9) = True Then
                ChkL40.Checked = True
            Else
                ChkL40.Checked = False
            End If

        End With

        With General.Semel
            '' affichage tabulations
            Select Case .type

                ' Type 1 drops the Tb2pieux and TbTransversal pages and type 2 drops Tb1pieu; no
                ' code here adds a page back, so a second call does not restore them.
                Case 1
                    ''Type Semelle sous pilier
                    TC1.TabPages.Remove(Tb2pieux)
                    TC1.TabPages.Remove(TbTransversal)
                    ' The model group is made visible for type 1 only; the type 2 branch does not
                    ' change it.
                    Gb1PieuModeleArmatures.Visible = True

                    Select Case .Methode_de_Calcul

                        Case 1
                            ''Semelle sous pilier calcul béton armé rubrique 5 Aciers principaux
                            ''                                               rubrique 6 caractéristique du ferraillage
                            ''                                               rubrique 7 dispositions constructives
                            ''Semelle sous pilier calcul béton armé rubrique 5 Aciers secondaires
                            ''                                               rubrique 6 caractéristique du ferraillage
                            ''                                               rubrique 7 dispositions constructives
                            'réinitialisation pour pieu

                            Gb1PieuCadreEclisse.Visible = False
                            ' Methods 1 and 3 force the plain frame option and disable the other
                            ' three, so only that model can be picked.
                            Rbtn1PieuCadre.Checked = True
                            Rbtn1Pieu2DemiPanier.Enabled = False
                            Rbtn1PieuCadreEclisse.Enabled = False
                            Rbtn1PieuDemiPanierInf.Enabled = False

                        Case 2
                            ''Semelle sous pilier calcul béton armé rubrique 5 Aciers principaux
                            ''                                    rubrique 5.a
                            ''                                    rubrique 6 caractéristique du ferraillage
                            ''                                    rubrique 7 dispositions constructives
                            ''Semelle sous pilier calcul béton armé rubrique 5 Aciers secondaires
                            ''                                    rubrique 5.b
                            ''                                    rubrique 6 caractéristique du ferraillage
                            ''                                    rubrique 7 dispositions constructives
                            Rbtn1PieuCadreEclisse.Enabled = True
                            Rbtn1Pieu2DemiPanier.Enabled = True
                            Rbtn1PieuDemiPanierInf.Enabled = True
                            Rbtn1PieuCadre.Enabled = True
                            ' Spacings are stored in metres and shown as whole centimetres, so
                            ' EspMax 0.2 shows as 20 and any fraction of a centimetre is rounded
                            ' away by the "#0" format.
                            TxtEspMax.Text = (.EspMax * 100).ToString("#0")
                            TxtEspmin.Text = (.Espmin * 100).ToString("#0")

                            ' Model 1 shows the cage frame group and hides the grid group; models
                            ' 2 to 4 do the reverse and each ticks its own radio.
                            Select Case .Modele_Arma_1pieu
                                Case 1
                                    ''5.2.1 Aciers longitudinaux verticaux ou obliques par cadres
                                    GbCaractéristiqueQuadrillageHA.Visible = False
                                    ' The cage radio and group are set before the cage sub-model
                                    ' below is decoded.
                                    Rbtn1PieuCadreEclisse.Checked = True
                                    Gb1PieuCadreEclisse.Visible = True

                                    ' Modele_Ferraillage_1pieu packs two choices: the tens digit
                                    ' picks the reinforcement direction (2 for X, 3 for Y, 4 for X
                                    ' and Y) and a units digit of 1 ticks ChkbCage1PieuEpingle; 1
                                    ' on its own is the basic cage. Example: 31 ticks the Y option
                                    ' and the épingle box and shows NudRenfortY set to nepingleY.
                                    Select Case .Modele_Ferraillage_1pieu
                                        Case 1 ' ModeleCageEclate = 1
                                            ' The basic case leaves the épingle box, the option
                                            ' captions and the counters as they were.
                                            RbtnCage1PieuBasique.Checked = True
                                        Case 20 ' ModeleCageEclate = 2 //
                                            RbtnCage1PieuRenfortX.Checked = True
                                            ChkbCage1PieuEpingle.Checked = False
                                            ' Only the selected option's caption ends with "-
                                            ' Nombre :" and only its counter is shown; the other
                                            ' captions are reset so no earlier selection leaves a
                                            ' stale label.
                                            RbtnCage1PieuRenfortX.Text = "Avec renforts // à côtés X - Nombre :"
                                            NudRenfortX.Visible = True
                                            NudRenfortX.Value = .nepingleX
                                            RbtnCage1PieuRenfortY.Text = "Avec renforts // à côtés Y"
                                            NudRenfortY.Visible = False
                                            RbtnCage1PieuRenfortXY.Text = "Avec renforts // côtés X et Y"
                                            lblRenfortcoteY.Visible = False
                                            NudRenfortXY_X.Visible = False
                                            NudRenfortXY_Y.Visible = False
                                        Case 21 ' ModeleCageEclate = 2 // avec épingles
                                            RbtnCage1PieuRenfortX.Checked = True

                                            ChkbCage1PieuEpingle.Checked = True
                                            RbtnCage1PieuRenfortX.Text = "Avec renforts // à côtés X - Nombre :"
                                            NudRenfortX.Visible = True
                                            NudRenfortX.Value = .nepingleX
                                            RbtnCage1PieuRenfortY.Text = "Avec renforts // à côtés Y"
                                            NudRenfortY.Visible = False
                                            RbtnCage1PieuRenfortXY.Text = "Avec renforts // côtés X et Y"
                                            lblRenfortcoteY.Visible = False
                                            NudRenfortXY_X.Visible = False
                                            NudRenfortXY_Y.Visible = False

                                        Case 30 ' ModeleCageEclate = 3
                                            RbtnCage1PieuRenfortY.Checked = True
                                            ChkbCage1PieuEpingle.Checked = False
                                            NudRenfortX.Visible = False
                                            RbtnCage1PieuRenfortX.Text = "Avec renforts // à côtés X"
                                            RbtnCage1PieuRenfortY.Text = "Avec renforts // à côtés Y - Nombre :"
                                            NudRenfortY.Visible = True
                                            NudRenfortY.Value = .nepingleY
                                            RbtnCage1PieuRenfortXY.Text = "Avec renforts // côtés X et Y"
                                            lblRenfortcoteY.Visible = False
                                            NudRenfortXY_X.Visible = False
                                            NudRenfortXY_Y.Visible = False
                                        Case 31 ' ModeleCageEclate = 3 // avec épingles
                                            RbtnCage1PieuRenfortY.Checked = True
                                            ChkbCage1PieuEpingle.Checked = True
                                            NudRenfortX.Visible = False
                                            RbtnCage1PieuRenfortX.Text = "Avec renforts // à côtés X"
                                            RbtnCage1PieuRenfortY.Text = "Avec renforts // à côtés Y - Nombre :"
                                            NudRenfortY.Visible = True
                                            NudRenfortY.Value = .nepingleY
                                            RbtnCage1PieuRenfortXY.Text = "Avec renforts // côtés X et Y"
                                            lblRenfortcoteY.Visible = False
                                            NudRenfortXY_X.Visible = False
                                            NudRenfortXY_Y.Visible = False
                                        Case 40 ' ModeleCageEclate = 4
                                            RbtnCage1PieuRenfortXY.Checked = True
                                            ChkbCage1PieuEpingle.Checked = False
                                            NudRenfortX.Visible = False
                                            RbtnCage1PieuRenfortX.Text = "Avec renforts // à côtés X"
                                            RbtnCage1PieuRenfortY.Text = "Avec renforts // à côtés Y"
                                            NudRenfortY.Visible = False
                                            ' For X and Y this caption announces the X count, and
                                            ' lblRenfortcoteY labels the second counter, so
                                            ' NudRenfortXY_X and NudRenfortXY_Y are both shown and
                                            ' both filled.
                                            RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X - Nombre :"
                                            lblRenfortcoteY.Visible = True
                                            NudRenfortXY_X.Visible = True
                                            NudRenfortXY_Y.Visible = True
                                            ''
                                            NudRenfortXY_X.Value = .nepingleX
                                            NudRenfortXY_Y.Value = .nepingleY
                                        Case 41 ' ModeleCageEclate = 4
                                            RbtnCage1PieuRenfortXY.Checked = True
                                            ChkbCage1PieuEpingle.Checked = True
                                            NudRenfortX.Visible = False
                                            RbtnCage1PieuRenfortX.Text = "Avec renforts // à côtés X"
                                            RbtnCage1PieuRenfortY.Text = "Avec renforts // à côtés Y"
                                            NudRenfortY.Visible = False
                                            RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X - Nombre :"
                                            lblRenfortcoteY.Visible = True
                                            NudRenfortXY_X.Visible = True
                                            NudRenfortXY_Y.Visible = True
                                            ''
                                            NudRenfortXY_X.Value = .nepingleX
                                            NudRenfortXY_Y.Value = .nepingleY
                                    End Select

                                    ''Données Cage Eclaté
                                    txtStminCadreEclat.Text = (.stminCadreEclat * 100).ToString("#0")
                                    ' Cage frame spacings are converted from metres to whole
                                    ' centimetres like the bar spacings.
                                    txtStMaxCadreEclat.Text = (.stMaxCadreEclat * 100).ToString("#0")

                                ' Models 2, 3 and 4 differ only in which radio they tick.
                                Case 2
                                    '5.2.2 Aciers longitudinaux verticaux ou obliques par demi panier courbé de la tête
                                    Gb1PieuCadreEclisse.Visible = False
                                    Rbtn1PieuDemiPanierInf.Checked = True
                                    GbCaractéristiqueQuadrillageHA.Visible = True

                                Case 3
                                    ''5.2.1 Aciers longitudinaux verticaux ou obliques par deux demi panier courbé de la tête
                                    Gb1PieuCadreEclisse.Visible = False
                                    Rbtn1Pieu2DemiPanier.Checked = True
                                    GbCaractéristiqueQuadrillageHA.Visible = True

                                Case 4
                                    ''5.2.1 Aciers longitudinaux verticaux ou obliques par deux demi panier courbé de la tête
                                    Gb1PieuCadreEclisse.Visible = False
                                    Rbtn1PieuCadre.Checked = True
                                    GbCaractéristiqueQuadrillageHA.Visible = True
                            End Select

                        Case 3
                            ''Semelles et rectangles ferraillés suivant deux nappes
                            '' rubrique 5: Aciers par bandes, 6: Caractéristiques, 7:Dispositions constructives
                            GbCaractéristiqueQuadrillageHA.Visible = False
                            Gb1PieuCadreEclisse.Visible = False
                            Rbtn1PieuCadre.Checked = True
                            Rbtn1Pieu2DemiPanier.Enabled = False
                            Rbtn1PieuCadreEclisse.Enabled = False
                            Rbtn1PieuDemiPanierInf.Enabled = False
                    End Select

                ' Grid settings are filled only for Type_Acier 2; with Type_Acier 1 the grid group
                ' is hidden and the mandrel, angle and anchorage options keep their previous
                ' state.
                Case 2
                    ''Type Semelle sous pieu
                    TC1.TabPages.Remove(Tb1pieu)

                    Select Case .Type_Acier
                        Case 1 ''tige lisses
                            ' Setting RbtnHA.Checked raises RbtnHA_CheckedChanged when the value
                            ' actually changes, and that handler sets the same group visibility as
                            ' the next line.
                            RbtnHA.Checked = False
                            GbCaractéristiqueQuadrillageHA.Visible = False

                        Case 2 ''Hautes adhérences
                            RbtnHA.Checked = True
                            GbCaractéristiqueQuadrillageHA.Visible = True

                            TxtEspMax.Text = (.EspMax * 100).ToString("#0")
                            TxtEspmin.Text = (.Espmin * 100).ToString("#0")

                            ' Mandrin
                            Select Case General.Aci.Choix_MandrinL

                                ' Choix_MandrinL 1 to 4 ticks one mandrel radio; any other value
                                ' changes none of them.
                                Case 1
                                    RbtnMandrinDiamNormal.Checked = True

                                Case 2
                                    RbtnMandrinDiamMini.Checked = True

                                Case 3
                                    RbtnMandrinRenard.Checked = True

                                Case 4
                                    RbtnMandrinRenardComplete.Checked = True

                            End Select
                            ' angl_Arma must be exactly 90, 120, 135 or 180 to tick a radio; any
                            ' other value leaves the angle radios as they were.
                            Select Case General.Aci.angl_Arma

                                Case 90
                                    RbtnEquerre.Checked = True

                                Case 120
                                    RbtnLong120.Checked = True

                                Case 135
                                    RbtnLong135.Checked = True

                                Case 180
                                    RbtnNormal.Checked = True

                            End Select
                            ' Ancrage 1 or 2 selects the anchorage position, and the Boolean
                            ' AncragePieu sets the tie-frame anchorage box.
                            Select Case .Ancrage
                                Case 1
                                    RbtnAncragePieuNuPieu.Checked = True

                                Case 2
                                    RbtnAncragePieuMilieuPieu.Checked = True

                            End Select
                            Select Case .AncragePieu
                                Case False
                                    ChkbAncrageTirantCadre.Checked = False
                                Case True
                                    ChkbAncrageTirantCadre.Checked = True
                            End Select

                    End Select

            End Select
        End With

        With General.Semel
            '' Modèle de cadre
            If (.Type = 2 Or .Type = 3) And .Methode_de_Calcul = 2 Then
                ' When Type is 2 or 3 with Methode_de_Calcul 2, the frame model is forced to 3 and
                ' written back to General.Semel.Cadre_Modele, so displaying the form changes the
                ' stored data.
                RbtnCadreTr.Checked = True
                .Cadre_Modele = 3
            Else
                ' Otherwise Cadre_Modele 1 to 3 selects its radio and any other value leaves all
                ' three unchanged.
                Select Case .Cadre_Modele
                    Case 1
                        RbtnModEpingle.Checked = True

                    Case 2
                        RbtnModEtrier.Checked = True

                    Case 3
                        RbtnCadreTr.Checked = True

                End Select
            End If

            ''Diamètre proposé
            Select Case .CadreHA.ØLimit
                ''Voir annexe A pour la limitation 3 - 2 - 1.5 - 6

                Case 3
                    ' ØLimit 3, 2 and 10 select items 0, 1 and 2 of CbCadreDiamMini, and any other
                    ' value falls back to item 0, so the combo must hold at least three items.
                    CbCadreDiamMini.Text = CbCadreDiamMini.Items(0).ToString
                Case 2
                    CbCadreDiamMini.Text = CbCadreDiamMini.Items(1).ToString
                Case 10
                    CbCadreDiamMini.Text = CbCadreDiamMini.Items(2).ToString
                Case Else
                    CbCadreDiamMini.Text = CbCadreDiamMini.Items(0).ToString
            End Select

            ' A stored frame spacing of 0 counts as unset and stminConf is shown instead; both are
            ' in metres, so 0.2 shows as 20.
            If .Cadre_Stmin <> 0 Then
                NudSt_Val.Value = (.Cadre_Stmin * 100)
            Else
                NudSt_Val.Value = (.stminConf * 100)

            End If
            ' Same fallback for the maximum, using stMaxConf when Cadre_StMax is 0.
            If .Cadre_StMax <> 0 Then
                NudStMax_Val.Value = (.Cadre_StMax * 100)
            Else
                NudStMax_Val.Value = (.stMaxConf * 100)
            End If

            ' Choix_MandrinT 1 or 2 picks a radio; other values leave both as they are.
            Select Case General.Aci.Choix_MandrinT
                Case 1
                    RbtnMandrinT_Formulaire.Checked = True
                Case 2
                    RbtnMandrinT_Art8_5.Checked = True
            End Select
        End With

        ' These two fill separate groups of controls, the Attente groups from General.Pieu and
        ' General.Poto and the imposed-diameter tab from General.Semel.
        Affichage_Onglet_Attentes()
        Affichage_Onglet_Fer_Impose()
    End Sub

#End Region

#Region "Onglet ferraillage imposé"
    ''' <summary>
    ''' Fills the Attente groups for General.Pieu and General.Poto in the same way: a group is
    ''' visible only when DessinAttente is true, and then shows its diameter, bar count and, when
    ''' Crosse is true, the return length in centimetres.
    ''' </summary>
    Private Sub Affichage_Onglet_Attentes()
        With General.Pieu
            If (.DessinAttente = True) Then
                GbAttentesPieu.Visible = True

                ' Select Case compares Doubles for exact equality, so only the literal sizes 0.008
                ' to 0.04 select items 0 to 8; any other value, including one computed by
                ' arithmetic that misses the literal, leaves the combo text unchanged.
                Select Case .AttenteØHA

                    Case 0.008
                        CbPieuDiam.Text = CbPieuDiam.Items(0).ToString
                    Case 0.01
                        CbPieuDiam.Text = CbPieuDiam.Items(1).ToString
                    Case 0.012
                        CbPieuDiam.Text = CbPieuDiam.Items(2).ToString
                    Case 0.014
                        CbPieuDiam.Text = CbPieuDiam.Items(3).ToString
                    Case 0.016
                        CbPieuDiam.Text = CbPieuDiam.Items(4).ToString
                    Case 0.02
                        CbPieuDiam.Text = CbPieuDiam.Items(5).ToString
                    Case 0.025
                        CbPieuDiam.Text = CbPieuDiam.Items(6).ToString
                    Case 0.032
                        CbPieuDiam.Text = CbPieuDiam.Items(7).ToString
                    Case 0.04
                        CbPieuDiam.Text = CbPieuDiam.Items(8).ToString
                End Select

                ' The count is written with no decimal places.
                TxtPieuNbBarres.Text = .NbAttentes.ToString("#0")

                If .Crosse = True Then
                    LblPieuCrosse.Visible = True
                    LblPieuCrosseCm.Visible = True
                    TxtPieuCrosseRetourDroit.Visible = True
                    TxtPieuCrosseRetourDroit.Text = (.LgCrosse * 100).ToString("#0")
                Else
                    ' When Crosse is false the length box is hidden but its text is not cleared.
                    LblPieuCrosse.Visible = False
                    LblPieuCrosseCm.Visible = False
                    TxtPieuCrosseRetourDroit.Visible = False
                End If

            Else
                GbAttentesPieu.Visible = False

            End If
        End With


        ' The General.Poto block mirrors the General.Pieu one using the Poteau controls.
        With General.Poto
            If (.DessinAttente = True) Then
                GbAttentesPoteau.Visible = True
                Select Case .AttenteØHA

                    Case 0.008
                        CbPoteauDiam.Text = CbPoteauDiam.Items(0).ToString
                    Case 0.01
                        CbPoteauDiam.Text = CbPoteauDiam.Items(1).ToString
                    Case 0.012
                        CbPoteauDiam.Text = CbPoteauDiam.Items(2).ToString
                    Case 0.014
                        CbPoteauDiam.Text = CbPoteauDiam.Items(3).ToString
                    Case 0.016
                        CbPoteauDiam.Text = CbPoteauDiam.Items(4).ToString
                    Case 0.02
                        CbPoteauDiam.Text = CbPoteauDiam.Items(5).ToString
                    Case 0.025
                        CbPoteauDiam.Text = CbPoteauDiam.Items(6).ToString
                    Case 0.032
                        CbPoteauDiam.Text = CbPoteauDiam.Items(7).ToString
                    Case 0.04
                        CbPoteauDiam.Text = CbPoteauDiam.Items(8).ToString
                End Select
                TxtPoteauNbBarres.Text = .NbAttentes.ToString("#0")

                If .Crosse = True Then
                    LblPoteauCrosse.Visible = True
                    LblPoteauCrosseCm.Visible = True
                    TxtPoteauCrosseRetourDroit.Visible = True
                    TxtPoteauCrosseRetourDroit.Text = (.LgCrosse * 100).ToString("#0")
                Else
                    LblPoteauCrosse.Visible = False
                    LblPoteauCrosseCm.Visible = False
                    TxtPoteauCrosseRetourDroit.Visible = False
                End If

            Else
                GbAttentesPoteau.Visible = False
            End If

        End With

    End Sub

    ''' <summary>
    ''' Inverse of Lecture_Onglet_Ferraillage_Impose: a stored diameter above 0.001 ticks its box
    ''' and selects the combo item at the index that Lecture turns back into the same diameter; 0
    ''' unticks the box.
    ''' </summary>
    Private Sub Affichage_Onglet_Fer_Impose()
        ' ==============================================================================================================
        '   Entrée  : aucune
        '   Sortie  : 
        '   
        '   Objet    :
        '   Traitement : Affichage de l'onglet
        '                 
        ' ______________________________________________________________________________________________________________

        With General.Semel


            If (.HA_L_ØProj > 0.001) Then
                ' Ticking the box raises ChkBxCentral_CheckedChanged when the value changes, which
                ' shows the combo and its label.
                ChkBxCentral.Checked = True
                Select Case .HA_L_ØProj

                    Case 0.008
                        ' Item order matches Lecture: 0.008 is item 0 and 0.04 is item 8; a
                        ' diameter outside this list leaves the box ticked with the combo text
                        ' unchanged.
                        CBoxArmaL.Text = CBoxArmaL.Items(0).ToString
                    Case 0.01
                        CBoxArmaL.Text = CBoxArmaL.Items(1).ToString
                    Case 0.012
                        CBoxArmaL.Text = CBoxArmaL.Items(2).ToString
                    Case 0.014
                        CBoxArmaL.Text = CBoxArmaL.Items(3).ToString
                    Case 0.016
                        CBoxArmaL.Text = CBoxArmaL.Items(4).ToString
                    Case 0.02
                        CBoxArmaL.Text = CBoxArmaL.Items(5).ToString
                    Case 0.025
                        CBoxArmaL.Text = CBoxArmaL.Items(6).ToString
                    Case 0.032
                        CBoxArmaL.Text = CBoxArmaL.Items(7).ToString
                    Case 0.04
                        CBoxArmaL.Text = CBoxArmaL.Items(8).ToString
                End Select

            Else
                ' If the box was already unticked no CheckedChanged event fires, so the combo
                ' keeps whatever visibility it had before.
                ChkBxCentral.Checked = False
            End If

            If (.CadreHA_ØProj > 0.001) Then
                ChkBxTransversal.Checked = True

                ' 6 to 25 mm are mapped back here. Any other stored value leaves the combo
                ' text unchanged while the box is still checked.
                Select Case .CadreHA_ØProj

                    Case 0.006
                        CBoxTransversal.Text = CBoxTransversal.Items(0).ToString
                    Case 0.008
                        CBoxTransversal.Text = CBoxTransversal.Items(1).ToString
                    Case 0.01
                        CBoxTransversal.Text = CBoxTransversal.Items(2).ToString
                    Case 0.012
                        CBoxTransversal.Text = CBoxTransversal.Items(3).ToString
                    Case 0.014
                        CBoxTransversal.Text = CBoxTransversal.Items(4).ToString
                    Case 0.016
                        CBoxTransversal.Text = CBoxTransversal.Items(5).ToString
                    Case 0.02
                        CBoxTransversal.Text = CBoxTransversal.Items(6).ToString
                    Case 0.025
                        CBoxTransversal.Text = CBoxTransversal.Items(7).ToString
                End Select

            Else
                ChkBxTransversal.Checked = False
            End If

        End With


    End Sub


    ''' <summary>
    ''' Keeps the grid characteristics group visible only while RbtnHA is ticked; Affichage sets
    ''' RbtnHA.Checked, so this also runs during display and not only on user clicks.
    ''' </summary>
    Private Sub RbtnHA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnHA.CheckedChanged
        If RbtnHA.Checked = True Then
            GbCaractéristiqueQuadrillageHA.Visible = True
        Else
            GbCaractéristiqueQuadrillageHA.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the longitudinal diameter combo and its label only while ChkBxCentral is ticked, the
    ''' same state in which Lecture_Onglet_Ferraillage_Impose reads that combo.
    ''' </summary>
    Private Sub ChkBxCentral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBxCentral.CheckedChanged
        If ChkBxCentral.Checked = True Then
            lblArmaLDiam.Visible = True
            CBoxArmaL.Visible = True
        Else
            lblArmaLDiam.Visible = False
            CBoxArmaL.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the transversal combo, which Lecture_Onglet_Ferraillage_Impose reads only
    ''' while ChkBxTransversal is ticked.
    ''' </summary>
    Private Sub ChkBxTransversal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBxTransversal.CheckedChanged
        If ChkBxTransversal.Checked = True Then
            lblTrans.Visible = True
            CBoxTransversal.Visible = True
        Else
            lblTrans.Visible = False
            CBoxTransversal.Visible = False
        End If
    End Sub


#End Region

#Region "Gestion frappes claviers"


    ''' <summary>
    ''' Each of these text boxes sends its key presses to General.Gestion_Keypress with the same two
    ''' True flags, so they all follow one rule; giving one box different behaviour means changing
    ''' the arguments in its own handler.
    ''' </summary>
    Private Sub txtStMaxCadreEclat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStMaxCadreEclat.KeyPress
        General.Gestion_Keypress(e, txtStMaxCadreEclat, True, True)
    End Sub

    Private Sub txtStminCadreEclat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStminCadreEclat.KeyPress
        General.Gestion_Keypress(e, txtStminCadreEclat, True, True)
    End Sub

    Private Sub TxtEspMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEspMax.KeyPress
        General.Gestion_Keypress(e, TxtEspMax, True, True)
    End Sub
    Private Sub TxtEspmin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEspmin.KeyPress
        General.Gestion_Keypress(e, TxtEspmin, True, True)
    End Sub


    Private Sub TxtPieuCrosseRetourDroit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPieuCrosseRetourDroit.KeyPress
        General.Gestion_Keypress(e, TxtPieuCrosseRetourDroit, True, True)
    End Sub

    Private Sub TxtPieuNbBarres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPieuNbBarres.KeyPress
        General.Gestion_Keypress(e, TxtPieuNbBarres, True, True)
    End Sub


    Private Sub TxtPoteauCrosseRetourDroit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPoteauCrosseRetourDroit.KeyPress
        General.Gestion_Keypress(e, TxtPoteauCrosseRetourDroit, True, True)
    End Sub

#End Region

#End Region

End Class
