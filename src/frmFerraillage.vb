' Runs the reinforcement options dialog: it reads check boxes, radio buttons, text boxes and
' numeric fields and writes the choices into the shared objects General.aci, General.Semel,
' General.Pieu and General.Poto. OK drives the flow: Lecture copies the form into those objects,
' each bad numeric field clears the shared Verif flag and gets an error icon, then Verification
' runs, and the dialog closes only if both leave Verif True. Cancel writes back only the
' Modele_Arma_1pieu value captured at load. Which part of Lecture runs depends on Semel.type and
' Semel.Methode_de_Calcul.
Imports Semelle_BA_sur_pieux_EC2.General

Partial Public Class frmFerraillage
    Inherits System.Windows.Forms.Form


    '################################################################################################################################################""
    '############################################################ Bouton de validation et annulation du formulaire """Ferraillage"""" ################""
    '#################################################################################################################################################"

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' Verif starts True and is passed ByRef, so any reader below can veto closing by setting
        ' it to False.
        Dim Verif As Boolean = True
        'lecture du formulaire
        Call Lecture(Verif)

        ' On a failed read the dialog stays open so the user can correct the fields marked by EP1.
        ' Values that Lecture wrote before the failure stay in the General objects.
        If Verif = False Then
            Exit Sub
        End If

        ' Verification runs only after a full successful read, so it checks the values just
        ' written, not the ones from before the dialog opened.
        Call Verification(Verif)

        If Verif = False Then
            Exit Sub
        End If

        ' Reached only when both Lecture and Verification left Verif True.
        Me.Dispose()
        Me.Close()
    End Sub

    ' Les boutons de modèle 1 pieu écrivent Semel.Modele_Arma_1pieu dès le clic (pour Affichage):
    ' la valeur d'ouverture est remise par Annuler.
    Private Modele_Arma_1pieu_Ouverture As Integer

    ''' <summary>
    ''' Only Modele_Arma_1pieu is restored. Anything Lecture wrote during an OK click that then
    ''' failed stays in General.aci, General.Semel, General.Pieu and General.Poto.
    ''' </summary>
    Private Sub BtnAnnuler_Click(sender As Object, e As EventArgs) Handles BtnAnnuler.Click
        ' Undoes the model number that the one-pile model buttons may have written while the
        ' dialog was open.
        General.Semel.Modele_Arma_1pieu = Modele_Arma_1pieu_Ouverture
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The opening value must be stored before Affichage, so Cancel has the state from before any
    ''' button click.
    ''' </summary>
    Private Sub frmFerraillage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '--> suppression de certains onglet pendant la phase de développement
        TC1.TabPages.Remove(TbStockTS)
        ' Removing a page only hides it. Its controls still exist, so code that reads them still
        ' gets their values.
        TC1.TabPages.Remove(TbAttentes)
        TC1.TabPages.Remove(TbImpose)

        'Mise à jour à l'ouverture du formulaire
        Modele_Arma_1pieu_Ouverture = General.Semel.Modele_Arma_1pieu
        ' Affichage fills the controls from the current General state.
        Affichage()

    End Sub

    ''' <summary>
    ''' Reads everything in one pass and does not stop at the first bad field: each failed check
    ''' sets Verif to False and the reading goes on, so every faulty text box is marked at once.
    ''' Exceptions from conversions are caught at the end and also clear Verif.
    ''' </summary>
    Private Sub Lecture(ByRef Verif As Boolean)
        ' Shared with the tab readers through ByRef and shown in one box if Verif ends False.
        Dim msg As String = String.Empty

        Try

            '--------------------------------------------------------------------
            '----- sauvegarde des diamètres utilisés par le client --------------
            With General.aci
                ' The list is cleared and rebuilt in a fixed order, T6 first and T25 last, eight
                ' entries. Code that reads Ha_Tr relies on this order, so a bar size is known only
                ' by its index. Adding a check box means inserting it at the matching index.
                .Ha_Tr.Clear()
                If ChkT6.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT8.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT10.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT12.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT14.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT16.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT20.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)
                If ChkT25.Checked = True Then .Ha_Tr.Add(True) Else .Ha_Tr.Add(False)


                ' Same scheme for longitudinal bars, with ten entries from L6 to L40. Index 9 is
                ' the L40 box.
                .Ha_Lg.Clear()
                If ChkL6.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL8.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL10.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL12.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL14.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL16.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL20.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL25.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL32.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)
                If ChkL40.Checked = True Then .Ha_Lg.Add(True) Else .Ha_Lg.Add(False)


            End With

            '--> selection des treillis soudés utilisés par le client
            With General.aci
                ' Thirteen entries for welded mesh, in the order of the check boxes shown here.
                ' The last six boxes carry a C suffix and follow the seven plain ones.
                .TS.Clear()
                If ChkST10.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST20.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST25.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST30.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST35.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST50.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST60.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST15C.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST25C.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST25CS.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST40C.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST50C.Checked = True Then .TS.Add(True) Else .TS.Add(False)
                If ChkST65C.Checked = True Then .TS.Add(True) Else .TS.Add(False)
            End With

            '-------------------------------------------------------------------------------------------
            '--------- Verification de la cohérence du formulaire --------------
            '-------------------------------------------------------------------------------------------
            With General.Semel

                ' Only types 1 and 2 have a branch. For any other type nothing in this block is
                ' written, and the frame pitch and diameter readings below still run.
                Select Case .type
                    Case 1

                        ' Methods 1 and 3 force model 4 and steel type 2 whatever the radio
                        ' buttons say. Only method 2 reads the one-pile radio buttons.
                        Select Case .Methode_de_Calcul

                            Case 1
                                .Modele_Arma_1pieu = 4
                                .Type_Acier = 2
                            '--> forfait
                            Case 2

                                ' The first three radio choices differ only in the model number:
                                ' 2, 3 or 4. Each one reads the same two spacing fields in cm and
                                ' stores them in m.
                                If Rbtn1PieuDemiPanierInf.Checked = True Then
                                    '--> 2 lignes dissymétrique
                                    .Modele_Arma_1pieu = 2
                                    .Type_Acier = 2

                                    'récupération de l'espacement maxi  entre cadre
                                    '------------------------------------------------
                                    If TxtEspMax.Text = "" Then
                                        ' An empty field is filled from the current
                                        ' stMaxCadreEclat, converted from m to cm. Example: 0.30 m
                                        ' shows as "30" and is read back as 0.30. ToString and
                                        ' TryParse both use the current culture, so the decimal
                                        ' separator survives the round trip.
                                        TxtEspMax.Text = (.stMaxCadreEclat * 100).ToString
                                    End If
                                    ' gestionderreur also sets or clears the EP1 icon on the
                                    ' field. CDbl is called only after TryParse has accepted the
                                    ' text.
                                    If gestionderreur(TxtEspMax) Then
                                        ' cm to m, for example "25" becomes 0.25.
                                        .EspMax = CDbl(TxtEspMax.Text) / 100
                                    Else
                                        Verif = False
                                    End If

                                    '--> récupération de l'espacement mini entre cadre
                                    '----------------------------------------------------------
                                    If TxtEspmin.Text = "" Then
                                        ' Same default-and-parse scheme for the minimum spacing,
                                        ' taken from stminCadreEclat.
                                        TxtEspmin.Text = (.stminCadreEclat * 100).ToString
                                    End If
                                    If gestionderreur(TxtEspmin) Then
                                        .Espmin = CDbl(TxtEspmin.Text) / 100
                                    Else
                                        Verif = False
                                    End If

                                ElseIf Rbtn1Pieu2DemiPanier.Checked = True Then
                                    '--> 2 lignes symétrique
                                    .Modele_Arma_1pieu = 3
                                    .Type_Acier = 2

                                    'récupération de l'espacement maxi  entre cadre
                                    '------------------------------------------------
                                    If TxtEspMax.Text = "" Then
                                        TxtEspMax.Text = (.stMaxCadreEclat * 100).ToString
                                    End If
                                    If gestionderreur(TxtEspMax) Then
                                        .EspMax = CDbl(TxtEspMax.Text) / 100
                                    Else
                                        Verif = False
                                    End If

                                    '--> récupération de l'espacement mini entre cadre
                                    '----------------------------------------------------------
                                    If TxtEspmin.Text = "" Then
                                        TxtEspmin.Text = (.stminCadreEclat * 100).ToString
                                    End If
                                    If gestionderreur(TxtEspmin) Then
                                        .Espmin = CDbl(TxtEspmin.Text) / 100
                                    Else
                                        Verif = False
                                    End If

                                ElseIf Rbtn1PieuCadre.Checked = True Then
                                    '--> grille symétrique
                                    .Modele_Arma_1pieu = 4
                                    .Type_Acier = 2

                                    'récupération de l'espacement maxi  entre cadre
                                    '------------------------------------------------
                                    If TxtEspMax.Text = "" Then
                                        TxtEspMax.Text = (.stMaxCadreEclat * 100).ToString
                                    End If
                                    If gestionderreur(TxtEspMax) Then
                                        .EspMax = CDbl(TxtEspMax.Text) / 100
                                    Else
                                        Verif = False
                                    End If

                                    '--> récupération de l'espacement mini entre cadre
                                    '----------------------------------------------------------
                                    If TxtEspmin.Text = "" Then
                                        TxtEspmin.Text = (.stminCadreEclat * 100).ToString
                                    End If
                                    If gestionderreur(TxtEspmin) Then
                                        .Espmin = CDbl(TxtEspmin.Text) / 100
                                    Else
                                        Verif = False
                                    End If
                                ElseIf Rbtn1PieuCadreEclisse.Checked = True Then

                                    ' Modele_Ferraillage_1pieu codes: 1 is the basic cage. The
                                    ' tens digit gives the direction of subdivision: 2 for X, 3
                                    ' for Y, 4 for both. The units digit is 1 when pins are
                                    ' checked. Example: X subdivision with pins gives 21.
                                    .Modele_Arma_1pieu = 1
                                    ' Type_Acier is not written in this branch, so it keeps its
                                    ' previous value.
                                    If RbtnCage1PieuBasique.Checked = True Then
                                        .Modele_Ferraillage_1pieu = 1
                                        ' The basic cage resets both pin counts to 1.
                                        .nepingleX = 1
                                        .nepingleY = 1
                                    End If
                                    If RbtnCage1PieuRenfortX.Checked = True Then
                                        '--> subdivision en X 
                                        If ChkbCage1PieuEpingle.Checked = True Then
                                            .Modele_Ferraillage_1pieu = 21
                                        Else
                                            .Modele_Ferraillage_1pieu = 20
                                        End If
                                        ' Only nepingleX is set here. nepingleY keeps whatever
                                        ' value it had before. The Y case below mirrors this.
                                        .nepingleX = CInt(NudRenfortX.Value)
                                    End If
                                    If RbtnCage1PieuRenfortY.Checked = True Then
                                        '--> subdivision en Y
                                        If ChkbCage1PieuEpingle.Checked = True Then
                                            .Modele_Ferraillage_1pieu = 31
                                        Else
                                            .Modele_Ferraillage_1pieu = 30
                                        End If
                                        .nepingleY = CInt(NudRenfortY.Value)
                                    End If
                                    If RbtnCage1PieuRenfortXY.Checked = True Then
                                        '--> subdivision en X et en Y
                                        If ChkbCage1PieuEpingle.Checked = True Then
                                            .Modele_Ferraillage_1pieu = 41
                                        Else
                                            .Modele_Ferraillage_1pieu = 40
                                        End If
                                        ' The XY case has its own pair of numeric fields, separate
                                        ' from the single-direction ones.
                                        .nepingleX = CInt(NudRenfortXY_X.Value)
                                        .nepingleY = CInt(NudRenfortXY_Y.Value)
                                    End If

                                    'récupération de l'espacement mini entre cadre
                                    '----------------------------------------------------------
                                    If gestionderreur(txtStminCadreEclat) Then
                                        ' This branch writes stminCadreEclat and stMaxCadreEclat
                                        ' themselves. The other branches use them only as defaults
                                        ' for empty spacing fields, so a value entered here
                                        ' becomes the next default.
                                        .stminCadreEclat = CDbl(txtStminCadreEclat.Text) / 100
                                    Else
                                        Verif = False
                                    End If

                                    'récupération de l'espacement maxi  entre cadres
                                    If gestionderreur(txtStMaxCadreEclat) Then
                                        .stMaxCadreEclat = CDbl(txtStMaxCadreEclat.Text) / 100
                                    Else
                                        Verif = False
                                    End If
                                End If

                            ' Same forced values as method 1.
                            Case 3
                                .Modele_Arma_1pieu = 4
                                .Type_Acier = 2
                        End Select
                    ' Two-pile footing: steel type is always 2 and there is no model number to
                    ' read.
                    Case 2

                        '----> Semelle sur 2 pieux
                        '-------------------------------------------------
                        .Type_Acier = 2

                        '----> Selection du type de mandrin pour le calcul 
                        '--------------------------------------------------------
                        If RbtnMandrinDiamNormal.Checked = True Then General.aci.Choix_MandrinL = 1
                        ' Bend mandrel codes 1 to 4 follow the four radio buttons. If none is
                        ' checked, Choix_MandrinL keeps its value.
                        If RbtnMandrinDiamMini.Checked = True Then General.aci.Choix_MandrinL = 2
                        If RbtnMandrinRenard.Checked = True Then General.aci.Choix_MandrinL = 3
                        If RbtnMandrinRenardComplete.Checked = True Then General.aci.Choix_MandrinL = 4

                        'récupération de l'espacement maxi  entre cadre
                        '------------------------------------------------
                        If TxtEspMax.Text = "" Then
                            ' Same empty-field default as the one-pile branch: stMaxCadreEclat
                            ' times 100.
                            TxtEspMax.Text = (.stMaxCadreEclat * 100).ToString
                        End If

                        If gestionderreur(TxtEspMax) Then
                            .EspMax = CDbl(TxtEspMax.Text) / 100
                        Else
                            Verif = False
                        End If

                        '--> récupération de l'espacement mini entre cadre
                        '----------------------------------------------------------
                        If TxtEspmin.Text = "" Then
                            ' Minimum spacing defaults the same way, from stminCadreEclat.
                            TxtEspmin.Text = (.stminCadreEclat * 100).ToString
                        End If

                        If gestionderreur(TxtEspmin) Then
                            .Espmin = CDbl(TxtEspmin.Text) / 100
                        Else
                            Verif = False
                        End If

                        '-----> Angle du retour d'équerre développé pour les 3 dispositions 
                        '--------------------------------------------------------------------
                        If RbtnEquerre.Checked = True Then General.aci.angl_Arma = 90
                        ' The angle is stored in degrees. The plain option maps to 180, and the
                        ' other three choices give 90, 135 or 120.
                        If RbtnLong135.Checked = True Then General.aci.angl_Arma = 135
                        If RbtnLong120.Checked = True Then General.aci.angl_Arma = 120
                        If RbtnNormal.Checked = True Then General.aci.angl_Arma = 180

                        'Type d'ancrage des armatures dans le pieu
                        '--------------------------------------------
                        If RbtnAncragePieuNuPieu.Checked = True Then .Ancrage = 1
                        ' Anchorage 1 and 2 follow the two radio buttons. If neither is checked,
                        ' the previous value stays.
                        If RbtnAncragePieuMilieuPieu.Checked = True Then .Ancrage = 2

                        'Cadre dans la tête du à la présence du tirant de la semelle
                        '-----------------------------------------------------------
                        If ChkbAncrageTirantCadre.Checked = True Then
                            ' A boolean taken straight from the check box, so unchecking it always
                            ' clears a previous True.
                            .AncragePieu = True
                        Else
                            .AncragePieu = False
                        End If

                End Select

            End With

            '--> lecture du pas du ou des cadres
            '--------------------------------------
            With General.Semel

                ' pas des cadres variant d'une valeur comprise entre un mini et un maxi
                .Cadre_Stmin = CDbl(NudSt_Val.Value / 100)
                ' The numeric field is in cm. Example: 15 gives 0.15 m. A value of 0 stands for
                ' "not set" and falls back to stminConf.
                If .Cadre_Stmin = 0 Then .Cadre_Stmin = .stminConf

                .Cadre_StMax = CDbl(NudStMax_Val.Value / 100)
                ' Same rule for the maximum: 0 falls back to stMaxConf.
                If .Cadre_StMax = 0 Then .Cadre_StMax = .stMaxConf


                '--> Ø mini qui devra être utilisé dans le cadre
                Select Case CbCadreDiamMini.SelectedIndex
                    ' Combo index 0, 1 and 2 give ØLimit 3, 2 and 10. Case Else covers index -1,
                    ' when nothing is selected, and gives the same value as index 0.
                    Case 0
                        .CadreHA.ØLimit = 3
                    Case 1
                        .CadreHA.ØLimit = 2
                    Case 2
                        .CadreHA.ØLimit = 10
                    Case Else
                        .CadreHA.ØLimit = 3
                End Select


                'lecture du modele des cadre
                If RbtnModEpingle.Checked = True Then .Cadre_Modele = 1
                ' Frame models 1, 2 and 3 follow the three radio buttons. If none is checked,
                ' Cadre_Modele is unchanged.
                If RbtnModEtrier.Checked = True Then .Cadre_Modele = 2
                If RbtnCadreTr.Checked = True Then .Cadre_Modele = 3


                'Lecture du mandrin de réalisation du cadre au format transversal
                If RbtnMandrinT_Formulaire.Checked = True Then General.aci.Choix_MandrinT = 1
                ' Choix_MandrinT is 1 for the form option and 2 for the other option. It is
                ' unchanged when neither is checked.
                If RbtnMandrinT_Art8_5.Checked = True Then General.aci.Choix_MandrinT = 2

            End With

            ' These tab readers run inside the Try, so conversion errors raised there, such as
            ' CInt overflow, end up in the Catch below.
            Call Lecture_Onglet_Attentes(msg, Verif)
            Call Lecture_Onglet_Ferraillage_Impose(msg, Verif)

            If Verif = False Then
                ' One summary box per read. The EP1 icons show which fields caused it.
                MessageBox.Show(msg, "Lecture ferraillage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' Any exception from the conversions is reported with its message and blocks closing
            ' in the same way as a failed check.
            msg = "Erreur lors de la lecture des données renseignées:" & System.Environment.NewLine & ex.Message

            MessageBox.Show(msg, "Lecture ferraillage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Verif = False
        End Try

    End Sub

    ''' <summary>
    ''' permet de vérifier que la valeur stocké dans l'élément est toujours une valeur numérique
    ''' retour = True
    ''' </summary>
    Private Function gestionderreur(e As TextBox, Optional ByRef Result As Double = 0) As Boolean
        ' Returns True only when the text parses as a Double in the current culture. On success
        ' the previous error icon is cleared, so a fixed field loses its mark on the next OK.
        ' Result receives the parsed value, but every caller here parses the text again instead.
        If Not Double.TryParse(e.Text, Result) Then
            ' Empty and non-numeric text get different messages. Whitespace-only text is not
            ' empty, so it counts as non-numeric.
            If String.IsNullOrEmpty(e.Text) Then
                EP1.SetError(e, "le champ est vide, il n'a pas été renseigné!!")
            Else
                EP1.SetError(e, "le champ n'est pas une valeur numérique !!")
            End If
            Return False
        End If
        EP1.SetError(e, "")
        Return True
    End Function

    ''' <summary>
    ''' Reads the starter-bar options for the pile and then for the column. Both use the same
    ''' scheme: a check box turns drawing on, and only then are diameter, count and hook read. When
    ''' the check box is unchecked, only DessinAttente changes and the other fields keep their old
    ''' values.
    ''' </summary>
    Private Sub Lecture_Onglet_Attentes(ByRef msg As String, ByRef Verif As Boolean)

        With General.Pieu
            If ChkbAttentesPieu.Checked = True Then
                .DessinAttente = True

                ' Indexes 0 to 8 map to diameters in metres, from 0.008 to 0.04. Index -1, when
                ' nothing is selected, leaves AttenteØHA unchanged.
                Select Case CbPieuDiam.SelectedIndex
                    Case 0 : .AttenteØHA = 0.008
                    Case 1 : .AttenteØHA = 0.01
                    Case 2 : .AttenteØHA = 0.012
                    Case 3 : .AttenteØHA = 0.014
                    Case 4 : .AttenteØHA = 0.016
                    Case 5 : .AttenteØHA = 0.02
                    Case 6 : .AttenteØHA = 0.025
                    Case 7 : .AttenteØHA = 0.032
                    Case 8 : .AttenteØHA = 0.04
                End Select

                If gestionderreur(TxtPieuNbBarres) Then
                    ' gestionderreur accepts decimals, and CInt rounds them to even. Example:
                    ' "2.5" gives 2 and "3.5" gives 4. A value beyond the Integer range raises an
                    ' exception, which is caught in Lecture.
                    .NbAttentes = CInt(TxtPieuNbBarres.Text)
                Else
                    Verif = False
                End If

                If ChkbPieuBarreCrosse.Checked = True Then
                    .Crosse = True
                    If gestionderreur(TxtPieuCrosseRetourDroit) Then
                        ' The straight hook return is entered in cm and stored in m. Example: "12"
                        ' gives 0.12.
                        .LgCrosse = CDbl(TxtPieuCrosseRetourDroit.Text) / 100
                    Else
                        Verif = False
                    End If
                Else
                    ' Unchecking the hook clears Crosse, but LgCrosse keeps its last value.
                    .Crosse = False
                End If
            Else
                .DessinAttente = False
            End If

        End With

        With General.Poto
            If ChkbAttentesPoteau.Checked = True Then
                .DessinAttente = True

                ' Same index-to-diameter table as the pile combo.
                Select Case CbPoteauDiam.SelectedIndex
                    Case 0 : .AttenteØHA = 0.008
                    Case 1 : .AttenteØHA = 0.01
                    Case 2 : .AttenteØHA = 0.012
                    Case 3 : .AttenteØHA = 0.014
                    Case 4 : .AttenteØHA = 0.016
                    Case 5 : .AttenteØHA = 0.02
                    Case 6 : .AttenteØHA = 0.025
                    Case 7 : .AttenteØHA = 0.032
                    Case 8 : .AttenteØHA = 0.04
                End Select


                If gestionderreur(TxtPoteauNbBarres) Then
                    ' Same rounding and overflow behaviour as the pile bar count.
                    .NbAttentes = CInt(TxtPoteauNbBarres.Text)
                Else
                    Verif = False
                End If

                If ChkbPoteauBarreCrosse.Checked = True Then
                    .Crosse = True
                    If gestionderreur(TxtPoteauCrosseRetourDroit) Then
                        ' cm to m, as for the pile hook.
                        .LgCrosse = CDbl(TxtPoteauCrosseRetourDroit.Text) / 100
                    Else
                        Verif = False
                    End If
                Else
                    .Crosse = False
                End If
            Else
                .DessinAttente = False
            End If
        End With

    End Sub

End Class
