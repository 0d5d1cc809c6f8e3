''' <summary>
''' Settings dialog over the shared General.Semel and General.Aff. Affichage loads them on open,
''' Lecture writes them back on OK, and OK closes only when Lecture leaves Verif True.
''' </summary>
Public Class frmEnvironnement

#Region "Evènements"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: Au chargement de la fenêtre
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub frmEnvironnement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '- Supression des onglets non utilisés pour le cas sismique
        Me.TC1.TabPages.Remove(Me.TbFluage)                         'Onglet 'Fluage'
        ' The pages are only detached from TC1 and their controls still exist. Affichage still
        ' fills the creep inputs and Lecture still reads and validates them.
        Me.TC1.TabPages.Remove(Me.TbSeisme)                         'Onglet 'Sismique'

        '- Affichage des données de base
        Affichage()                                                 'Affiche les données caractéristiques de la structure

    End Sub

#Region "A cliquer"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: Bouton 'OK'
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        '- Déclaration des variables locales
        Dim Verif As Boolean = True             'Booléen pour la vérification des données d'entrées
        Dim Semel0 As clsSemelle = General.Semel.Copie(), Aff0 As clsAffaire = General.Aff.Copie()

        '- Lance le contrôle de l'entrée des données
        Lecture(Verif)                          'Permet la lecture et la vérification de la saisie
        ' Lecture writes into General.Semel and General.Aff as it reads. On a failing check the
        ' copies taken before it are put back, so that Annuler leaves the data unchanged.
        If Verif = False Then General.Semel = Semel0 : General.Aff = Aff0 : Exit Sub 'Erreurs de saisie, on reste dans la fenêtre
        ' Dispose releases the form and its controls at once, so nothing on this form may be
        ' touched after this line.
        Me.Dispose()                            'Libère la mémoire de la fenêtre
        Me.Close()                              'Ferme la fenêtre de saisie

    End Sub

    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: Bouton 'Annuler' 
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click

        '- Fermeture de la fenêtre 
        Me.Dispose()
        ' Cancel writes nothing back, but Traction_659 values set by the radio handlers and any
        ' method fallback applied by Affichage are already in General.Semel.
        Me.Close()

    End Sub

#End Region

#Region "Procédures"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Lecture et vérification des données entrées par l'utilisateur
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub Lecture(ByRef Verif As Boolean)
        '- Déclaration des variables locales
        Dim Y As Integer                                'Variable temporaire de lecture d'un Integer

        With General.Semel                              'Accès direct à la semelle

            '>>>>> Pour l'onglet 'ELU - Calcul Semelle'
            '(1) Récupération des calculs retenus par le projeteur
            If RbtnMethode1.Checked = True Then         'Calcul suivant méthode des bielles - RP
                .Methode_de_Calcul = 1                  'Modifie la méthode de calcul de la semelle
                If .type = 2 OrElse .type = 3 Then      'Semelle sur deux pieux ou barrettes
                    ' SemelPoutre is read only here, for method 1 on two piles or barrettes.
                    ' Methods 2 to 4 leave the stored value as it was.
                    If ChkbGeomSemelPoutre.Checked = True Then .SemelPoutre = True Else .SemelPoutre = False                'Utilisation géométrie de l'article 5.3.1(3) de l'Eurocode 0
                    If ChkbConfinementNoeud.Checked = True Then .ConfinementNoeud = True Else .ConfinementNoeud = False    'Confinement du noeud de BA
                    ' GbCalageBT holds the three radios, so at most one of these assignments
                    ' applies. The radio handlers have already written the same value when it was
                    ' clicked.
                    If RbtnTraction659.Checked = True Then General.Semel.Traction_659 = 1       'Calcul suivant équation 6.59 originale de l'Eurocode 2
                    If RbtnTraction659Modif.Checked = True Then General.Semel.Traction_659 = 2  'Calcul suivant équation 6.59 modifiée de l'Eurocode 2
                    If RbtnTraction659_2024.Checked = True Then General.Semel.Traction_659 = 3  'Calcul suivant équation 8.103 de la prochaine EN1992-1-1
                End If
            End If
            If RbtnMethode2.Checked = True Then         'Calcul suivant méthode RP
                .Methode_de_Calcul = 2                  'Modifie la méthode de calcul de la semelle
                If .type = 1 Then                       'Semelle sur un seul pieu
                    ' The pin option is read only for one pile under method 2, matching where
                    ' RbtnMethode2_CheckedChanged shows it.
                    If Chkb1PieuMethode2Epingle.Checked = True Then .CalculRepriseTepingle = True Else .CalculRepriseTepingle = False          'Ajout des épingles pour la reprise de l'effort de traction
                End If
            End If
            If RbtnMethode3.Checked = True Then         'Calcul suivant méthode empirique
                .Methode_de_Calcul = 3                  'Modifie la méthode de calcul de la semelle
                If .type = 2 OrElse .type = 3 Then      'Semelle sur deux pieux ou barrettes
                    ' Method 3 reads confinement and tension but not SemelPoutre. This matches
                    ' RbtnMethode3_CheckedChanged, which shows GbCalageBT and hides
                    ' ChkbGeomSemelPoutre.
                    If ChkbConfinementNoeud.Checked = True Then .ConfinementNoeud = True Else .ConfinementNoeud = False    'Confinement du noeud de BA
                    If RbtnTraction659.Checked = True Then General.Semel.Traction_659 = 1       'Calcul suivant équation 6.59 originale de l'Eurocode 2
                    If RbtnTraction659Modif.Checked = True Then General.Semel.Traction_659 = 2  'Calcul suivant équation 6.59 modifiée de l'Eurocode 2
                    If RbtnTraction659_2024.Checked = True Then General.Semel.Traction_659 = 3  'Calcul suivant équation 8.103 de la prochaine EN1992-1-1
                End If
            End If
            ' For two piles RbtnMethode4 is hidden yet can be checked by Affichage, so this line
            ' keeps a stored method 4. It has no sub-options to read.
            If RbtnMethode4.Checked = True Then .Methode_de_Calcul = 4

        End With

        '>>>>>> Pour l'onglet 'Phases d'exécution'
        If RbtnFluageImposé.Checked = True Then
            '- Récupération des données de base
            General.Aff.Fluage = True
            ' CDbl parses with the current culture, so the decimal separator must match the
            ' machine's regional settings. On a failed check φFl keeps its previous value.
            If General.GestionderreurTextbox(TxtFluageImposé, EP1) Then General.Aff.φFl = CDbl(TxtFluageImposé.Text) Else Verif = False
        Else
            '- Récupération des données de base
            General.Aff.Fluage = False
            ' CInt rounds a decimal entry to the nearest integer, halves to even: 70.5 gives 70.
            If General.GestionderreurTextbox(txtRH, EP1) Then General.Aff.RH = CInt(txtRH.Text) Else Verif = False
            If General.GestionderreurTextbox(txtT0, EP1) Then General.Aff.t0 = CInt(txtT0.Text) Else Verif = False
        End If

        '>>>>> Pour l'onglet 'Durabilité - Enrobage'
        Lecture_Onglet_Environnement(Y, Verif)

    End Sub

    ''' --------------------------------------------------------------------------------------------------------------------------
    '''  Lecture des valeurs saisies sur l'onglet 2 - Durabilité - Enrobage
    ''' --------------------------------------------------------------------------------------------------------------------------
    Private Sub Lecture_Onglet_Environnement(ByVal i As Integer, ByRef Verif As Boolean)

        '- Récupération du Béton de propreté
        If ChkbBetondeProprete.Checked = True Then General.Semel.BetonProprete = True Else General.Semel.BetonProprete = False
        ' These two flags are stored before the cover checks because the Select blocks below
        ' compare against them.
        If ChkbFacesCoffrees.Checked = True Then General.Semel.FaceCoffree = True Else General.Semel.FaceCoffree = False

        '- Déclaration des variables locales
        Dim Texte As String = String.Empty                  'Variable temporaire de composition d'un messagebox
        ' Ok stays DialogResult.None when no warning is shown, which the test below treats like
        ' No.
        Dim Ok As DialogResult                              'Réponse à la boite de message
        Dim Var As clsSemelle = General.Semel               'Variable temporaire d'accès aux données

        '>>>> Dans le cas où l'utilisateur préfère garder définir une valeur d'enrobage
        If ChkbEnrobage.Checked = True Then

            '+Test de validité des enobages de la semelle sur piéu
            With Var
                '- Déclaration et lecture de l'enrobage latéral
                .Enrobage = True
                '- Remise à zéro des classes d'exposition, que l'enrobage imposé remplace
                .XC1 = False : .XC2 = False : .XC3 = False : .XC4 = False
                .XD1 = False : .XD2 = False : .XD3 = False
                .XS1 = False : .XS2 = False : .XS3 = False
                .XF1 = False : .XF2 = False : .XF3 = False : .XF4 = False
                .XA1 = False : .XA2 = False : .XA3 = False
                ' Covers are typed in centimetres and stored in metres: 6.5 becomes 0.065. The
                ' checks below compare in metres, and the messages convert back, times 1000 for mm
                ' and times 100 for cm.
                If General.GestionderreurTextbox(TxtenrLat, EP1) Then .enrLat = CDbl(TxtenrLat.Text) / 100 Else Verif = False
                If General.GestionderreurTextbox(TxtenrInf, EP1) Then .enrInf = CDbl(TxtenrInf.Text) / 100 Else Verif = False
                If General.GestionderreurTextbox(TxtenrSup, EP1) Then .enrSup = CDbl(TxtenrSup.Text) / 100 Else Verif = False

                '- Vérifie que les bétons ne sont pas à l'air libre (cf bulletin CERIB n°12 classe d'exposition)
                Select Case .FaceCoffree
                    ' Faces not formed means concrete cast against the ground, so the lateral
                    ' cover must reach 0.065 m; formed faces need 0.03 m. Example: 5 cm gives
                    ' 0.05, below 0.065, and the message shows 50 mm.
                    Case False
                        ' This assigns rather than appends, so it starts the warning text. The
                        ' following checks append each message after a new line.
                        If .enrLat < 0.065 Then Texte = "Durabilité: suivant l'article 4.4.1.3(4) de l'EN1992-1-1, l'enrobage latéral doit être supérieur ou égal à 65mm et le projet ne prévoit qu'un enrobage de" & (.enrLat * 1000).ToString("#0") & "mm."
                    Case True
                        If .enrLat < 0.03 Then Texte = "Durabilité: suivant l'article 4.4.1.3(4) de l'EN1992-1-1, l'enrobage latéral doit être supérieur ou égal à 30mm et le projet ne prévoit qu'un enrobage de" & (.enrLat * 1000).ToString("#0") & "mm."
                End Select

                '- Vérification des limites hautes des enrobages latéral
                If .enrLat < .enrminLatSup Or .enrLat > 0.1 Then Texte &= Environment.NewLine & "L'enrobage nominal latéral excède la limite haute (10cm) ou basse autorisée par l'EN1992-1-1 :" & Environment.NewLine & " - enrobage nominal latéral = " & (.enrLat * 100).ToString("#.0") & " cm."
                ' Same rule for the bottom cover: 65 mm when cast directly on the ground, 30 mm
                ' when a blinding layer is planned.
                Select Case .BetonProprete
                    Case False
                        If .enrInf < 0.065 Then Texte &= Environment.NewLine & "Durabilité: suivant l'article 4.4.1.3(4) de l'EN1992-1-1, l'enrobage inférieur doit être supérieur ou égal à 65mm et le projet ne prévoit qu'un enrobage de" & (.enrInf * 1000).ToString("#0") & "mm."
                    Case True
                        If .enrInf < 0.03 Then Texte &= Environment.NewLine & "Durabilité: suivant l'article 4.4.1.3(4) de l'EN1992-1-1, l'enrobage inférieur doit être supérieur ou égal à 30mm et le projet ne prévoit qu'un enrobage de" & (.enrInf * 1000).ToString("#0") & "mm."
                End Select
                ' Each cover must also lie between its stored minimum and 0.1 m. Top and lateral
                ' covers share enrminLatSup.
                If .enrInf < .enrminInf Or .enrInf > 0.1 Then Texte &= Environment.NewLine & "L'enrobage nominal inférieur excède la limite haute (10cm) ou basse autorisée par l'EN1992-1-1 :" & Environment.NewLine & " - enrobage nominal inférieur = " & (.enrInf * 100).ToString("#.0") & " cm."
                If .enrSup < .enrminLatSup Or .enrSup > 0.1 Then Texte &= Environment.NewLine & "L'enrobage nominal supérieur excède la limite haute (10cm) ou basse autorisée par l'EN1992-1-1:" & Environment.NewLine & " - enrobage nominal supérieur = " & (.enrSup * 100).ToString("#.0") & " cm."
            End With

            '+Si enrobage non conforme, l'utilisateur a la possibilité de changer ou de continuer
            If Texte <> String.Empty Then Ok = MessageBox.Show(Texte & Environment.NewLine & "Voulez-vous modifier les valeurs?", "Enrobage", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ' In a single-line If, every statement after Else belongs to Else. Answering No, or
            ' getting no warning at all (Ok then stays at its default), clears Texte and the local
            ' Var. Only Yes keeps the dialog open, so the cover warnings are advisory and No
            ' accepts the entered values.
            If Ok = DialogResult.Yes Then Verif = False Else Texte = String.Empty : Var = Nothing

        Else            '>>>> Dans le cas où l'utilisateur choisi une classe d'exposition

            '+ Ajout de l'enrobage défini par cette classe
            With General.Semel
                Dim Temp As Boolean = False                             'Variable temporaire locale
                ' Radio buttons are exclusive only inside one container, and each family has its
                ' own group box. Up to five classes, one per family, can therefore be set
                ' together; Temp records that at least one was chosen.
                .XC1 = RbtnXc1.Checked : If .XC1 Then Temp = True
                .XC2 = RbtnXc2.Checked : If .XC2 Then Temp = True
                .XC3 = RbtnXc3.Checked : If .XC3 Then Temp = True
                .XC4 = RbtnXc4.Checked : If .XC4 Then Temp = True
                .XD1 = RbtnXd1.Checked : If .XD1 Then Temp = True
                .XD2 = RbtnXd2.Checked : If .XD2 Then Temp = True
                .XD3 = RbtnXd3.Checked : If .XD3 Then Temp = True
                .XS1 = RbtnXs1.Checked : If .XS1 Then Temp = True
                .XS2 = RbtnXs2.Checked : If .XS2 Then Temp = True
                .XS3 = RbtnXs3.Checked : If .XS3 Then Temp = True
                .XF1 = RbtnXf1.Checked : If .XF1 Then Temp = True
                .XF2 = RbtnXf2.Checked : If .XF2 Then Temp = True
                .XF3 = RbtnXf3.Checked : If .XF3 Then Temp = True
                .XF4 = RbtnXf4.Checked : If .XF4 Then Temp = True
                .XA1 = RbtnXa1.Checked : If .XA1 Then Temp = True
                .XA2 = RbtnXa2.Checked : If .XA2 Then Temp = True
                .XA3 = RbtnXa3.Checked : If .XA3 Then Temp = True
                .Enrobage = False                                       'Semelle enrobée suivant les classes d'exposition
                ' A missing class fails the check, but the service-life checks below still run, so
                ' several messages can appear for one OK.
                If Temp = False Then                                    'Pas de classe d'exposition définie
                    MessageBox.Show("Aucune classe d'exposition n'a été cochée !", "Module lecture de données", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Verif = False
                End If
            End With

            '- Récupération de Cdèv et de la durée de vie
            General.Aff.Duree = CbDuree.SelectedIndex               'Le code de la durée = 0: 10ans, 1:25ans, 2:50ans, 3:100ans
            ' Duree is assigned before this test, so a missing choice stores -1. The service life
            ' is read only when covers come from exposure classes; forced covers leave Duree
            ' unchanged.
            If CbDuree.SelectedIndex = -1 Then                      'On n'a pas saisie ne durée de projet, le logiciel planter!
                MessageBox.Show("Aucune durée d'utilisation du projet n'a été définie !", "Module lecture de données", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Verif = False
            End If

            ' Indices 0 and 1 are the items "10 ans" and "25 ans". The question is asked even if
            ' earlier checks already failed.
            If CbDuree.SelectedIndex = 0 Or CbDuree.SelectedIndex = 1 Then        'Durée inférieure à 50ans
                If MessageBox.Show("La durée du projet sélectionnée est inférieure à 50 ans." & Environment.NewLine & "Validez-vous cette donnée?", "Module lecture de données", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then Verif = False
            End If

        End If

    End Sub


    ''' --------------------------------------------------------------------------------------------------------------------------
    ''' Affiche les données caractéristiques de la structure
    ''' --------------------------------------------------------------------------------------------------------------------------
    Private Sub Affichage()

        '- Effacement des zones de texte
        For Each sender As Control In Me.Controls
            If TypeOf sender Is TextBox Then sender.Text = ""
        Next

        '- Accès direct aux données caractéristiques
        With General.Semel

            '>>>> Onglet ELU - Calcul Semelle
            Chkb1PieuMethode2Epingle.Visible = False        'Méthode RP pour semelle sur un pieu
            ' These hides must come before the Select below. Checking a method radio there raises
            ' its CheckedChanged handler, which shows the options that method needs, and a later
            ' hide would undo it.
            ChkbGeomSemelPoutre.Visible = False             'Utilisation de la géométrie de l'articleau chapitre 5.3.1(3) de l'Eurocode 0
            GbCalageBT.Visible = False                      'Calage du modèle BT

            '- Récupération de type de semelle
            Select Case .type
                Case 1                                      'SEMELLE SUR UN PIEU
                    GbModelisationSemelle.Text = "Méthode de calcul pour semelle sur un pieu"
                    RbtnMethode1.Text = "Modélisation suivant bielle unique comprimée - EN1992-1-1 Art. 6.5.3"
                    ToolTip1.SetToolTip(RbtnMethode1, "La semelle est considérée comme une bielle unique.")
                    RbtnMethode2.Text = "Modélisation suivant Recommandations Professionnelles - EN1992-1-1 Art. 9.8.4"
                    ToolTip1.SetToolTip(RbtnMethode2, "La semelle est assimilée à une fondation sur rocher. Les aciers anti-éclatements seront légèrement différents de ceux calculés par la méthode au dessus.")
                    RbtnMethode3.Text = "Modélisation sur Ferraillage empirique"
                    ToolTip1.SetToolTip(RbtnMethode3, "La semelle est ferraillée suivant les errements précédents, sans appliquée de modélisation particulière.")
                    RbtnMethode4.Visible = False
                    ' A stored method outside 1 to 3 is replaced by 2 in General.Semel itself, not
                    ' only on screen, so the fallback persists even if the dialog is cancelled.
                    If .Methode_de_Calcul < 1 Or .Methode_de_Calcul > 3 Then .Methode_de_Calcul = 2
                    Select Case .Methode_de_Calcul
                        Case 1 : RbtnMethode1.Checked = True
                        Case 2 : RbtnMethode2.Checked = True
                            Chkb1PieuMethode2Epingle.Visible = True
                            If .CalculRepriseTepingle = True Then Chkb1PieuMethode2Epingle.Checked = True Else Chkb1PieuMethode2Epingle.Checked = False        'Calcul des renforts
                        Case 3 : RbtnMethode3.Checked = True
                    End Select

                Case 2                                      'SEMELLE SUR DEUX PIEUX OU DEUX BARRETTES
                    GbModelisationSemelle.Text = "Méthode de calcul pour semelle sur deux pieux"
                    RbtnMethode1.Text = "Modélisation suivant application de l'article 9.8.1(2) de l'EN1992-1-1 "
                    ToolTip1.SetToolTip(RbtnMethode1, "La semelle est calculée en employant la méthode adéquate: méthode des bielles et tirants ou méthode par flexion.")
                    RbtnMethode2.Text = "Modélisation suivant les Recommandations Professionnelles"
                    ToolTip1.SetToolTip(RbtnMethode2, "La semelle est calculée suivant la Méthode de Blévot et Frémy publiée dans les Annales de l'ITBTP, février 1967.")
                    RbtnMethode3.Visible = True
                    RbtnMethode3.Text = "Modélisation suivant modèle BT de l'Eurocode - Forçage de la Méthode"
                    ToolTip1.SetToolTip(RbtnMethode3, "La semelle est calculée en employant la méthode des bielles et tirants.")
                    ' RbtnMethode4 is hidden but still labelled, and case 4 below can check it, so
                    ' a stored method 4 survives a round trip through Lecture.
                    RbtnMethode4.Visible = False
                    RbtnMethode4.Text = "Modélisation suivant modèle Flexion de l'Eurocode - Forçage de la Méthode"
                    ToolTip1.SetToolTip(RbtnMethode4, "La semelle est calculée suivant la Méthode des moments du CEB adaptée à l'Eurocode.")
                    ' For two piles methods 1 to 4 are accepted and anything else becomes 1,
                    ' written back to General.Semel.
                    If .Methode_de_Calcul < 1 Or .Methode_de_Calcul > 4 Then .Methode_de_Calcul = 1
                    Select Case .Methode_de_Calcul
                        Case 1 : RbtnMethode1.Checked = True
                            ChkbGeomSemelPoutre.Visible = True
                            If .SemelPoutre = True Then ChkbGeomSemelPoutre.Checked = True Else ChkbGeomSemelPoutre.Checked = False                  'Utilisation géométrie de l'article 5.3.1(3) de l'Eurocode 0
                            If .ConfinementNoeud = True Then ChkbConfinementNoeud.Checked = True Else ChkbConfinementNoeud.Checked = False        'Confinement du noeud de BA
                            ' A Traction_659 value outside 1 to 3 leaves RbtnTraction659, checked
                            ' in the designer, selected. Checking another radio here raises its
                            ' handler, which writes the same value back.
                            Select Case .Traction_659
                                Case 1 : RbtnTraction659.Checked = True         'Calcul suivant équation 6.59 originale de l'Eurocode 2
                                Case 2 : RbtnTraction659Modif.Checked = True    'Calcul suivant équation 6.59 modifiée de l'Eurocode 2
                                Case 3 : RbtnTraction659_2024.Checked = True    'Calcul suivant équation 8.103 de la prochaine EN1992-1-1
                            End Select
                        Case 2 : RbtnMethode2.Checked = True
                        Case 3 : RbtnMethode3.Checked = True
                            If .ConfinementNoeud = True Then ChkbConfinementNoeud.Checked = True Else ChkbConfinementNoeud.Checked = False        'Confinement du noeud de BA
                            Select Case .Traction_659
                                Case 1 : RbtnTraction659.Checked = True         'Calcul suivant équation 6.59 originale de l'Eurocode 2
                                Case 2 : RbtnTraction659Modif.Checked = True    'Calcul suivant équation 6.59 modifiée de l'Eurocode 2
                                Case 3 : RbtnTraction659_2024.Checked = True    'Calcul suivant équation 8.103 de la prochaine EN1992-1-1
                            End Select

                        Case 4 : RbtnMethode4.Checked = True
                    End Select

                ' Three and four piles adjust nothing. The method radios keep their designer texts
                ' and none is checked, so Lecture keeps the stored Methode_de_Calcul unless the
                ' user picks one.
                Case 3                                      'SEMELLE SUR TROIS PIEUX - NON IMPLANTE
                Case 4                                      'SEMELLE SUR QUATRE PIEUX - NON IMPLANTE

            End Select
        End With

        '>>>>> Onglet 'Phases d'exécution'
        '- Cas du fluage imposé
        If General.Aff.Fluage = True Then
            ' Checking the radio raises RbtnFluageImposé_CheckedChanged only if it was unchecked,
            ' so the visibility is also set here directly.
            RbtnFluageImposé.Checked = True
            TxtFluageImposé.Visible = True
            ' Two decimals are always shown: 2.5 gives "2.50".
            TxtFluageImposé.Text = General.Aff.φFl.ToString("#0.00")
            txtRH.Visible = False : txtT0.Visible = False : CbTinf.Visible = False
            lblRH.Visible = False : lblRHpourcent.Visible = False : lblt0.Visible = False : lblt0jours.Visible = False
            lbltfinal.Visible = False
        Else
            ' The Annex B radio is not checked here. It relies on its designer default Checked =
            ' True.
            TxtFluageImposé.Visible = False
            txtRH.Visible = True : txtT0.Visible = True : CbTinf.Visible = True
            lblRH.Visible = True : lblRHpourcent.Visible = True : lblt0.Visible = True : lblt0jours.Visible = True
            lbltfinal.Visible = True
            txtRH.Text = General.Aff.RH.ToString("#0")
            txtT0.Text = General.Aff.t0.ToString("#0")
        End If


        '>>>> Pour l'onglet 'Durabilité - Enrobage' 
        Affichage_Onglet_Environnement()

        '>>>> Pour l'onglet 2 - Sismique
        Cbsismique.Text = Cbsismique.Items(0).ToString

    End Sub

    ''' --------------------------------------------------------------------------------------------------------------------------
    ''' Affiche les données
    ''' --------------------------------------------------------------------------------------------------------------------------
    Private Sub Affichage_Onglet_Environnement()

        '- Affichage des données
        If General.Semel.Enrobage = True Then
            ' Checking the box raises ChkbEnrobage_CheckedChanged, which unchecks every exposure
            ' radio, disables GBExposition and enables the three cover boxes. The texts written
            ' just below are kept because that branch of the handler clears nothing.
            ChkbEnrobage.Checked = True
            ' Stored metres are shown in centimetres with one decimal: 0.065 gives 6.5.
            TxtenrLat.Text = (General.Semel.enrLat * 100).ToString("#0.0")
            TxtenrInf.Text = (General.Semel.enrInf * 100).ToString("#0.0")
            TxtenrSup.Text = (General.Semel.enrSup * 100).ToString("#0.0")
            RbtnXc1.Checked = False : RbtnXc2.Checked = False : RbtnXc3.Checked = False : RbtnXc4.Checked = False
            RbtnXd1.Checked = False : RbtnXd2.Checked = False : RbtnXd3.Checked = False
            RbtnXs1.Checked = False : RbtnXs2.Checked = False : RbtnXs3.Checked = False
            RbtnXf1.Checked = False : RbtnXf2.Checked = False : RbtnXf3.Checked = False : RbtnXf4.Checked = False
            RbtnXa1.Checked = False : RbtnXa2.Checked = False : RbtnXa3.Checked = False
            GBExposition.Enabled = False
            ChkbBetondeProprete.Visible = False
            ChkbFacesCoffrees.Visible = False
        Else
            ' ChkbEnrobage stays unchecked here, so its handler does not run and the cover boxes
            ' have to be disabled directly.
            TxtenrLat.Enabled = False
            TxtenrInf.Enabled = False
            TxtenrSup.Enabled = False
            GBExposition.Enabled = True
            With General.Semel
                ' Within one family the group box allows only one checked radio. If several flags
                ' of a family are True, the last one set here stays checked.
                If .XC1 = True Then RbtnXc1.Checked = True
                If .XC2 = True Then RbtnXc2.Checked = True
                If .XC3 = True Then RbtnXc3.Checked = True
                If .XC4 = True Then RbtnXc4.Checked = True
                If .XD1 = True Then RbtnXd1.Checked = True
                If .XD2 = True Then RbtnXd2.Checked = True
                If .XD3 = True Then RbtnXd3.Checked = True
                If .XS1 = True Then RbtnXs1.Checked = True
                If .XS2 = True Then RbtnXs2.Checked = True
                If .XS3 = True Then RbtnXs3.Checked = True
                If .XF1 = True Then RbtnXf1.Checked = True
                If .XF2 = True Then RbtnXf2.Checked = True
                If .XF3 = True Then RbtnXf3.Checked = True
                If .XF4 = True Then RbtnXf4.Checked = True
                If .XA1 = True Then RbtnXa1.Checked = True
                If .XA2 = True Then RbtnXa2.Checked = True
                If .XA3 = True Then RbtnXa3.Checked = True
            End With
            ' Index 0 to 3 selects the matching CbDuree item. Any other value leaves the list
            ' empty, which Lecture reports as a missing service life.
            Select Case General.Aff.Duree
                Case 0 : CbDuree.Text = CbDuree.Items(0).ToString
                Case 1 : CbDuree.Text = CbDuree.Items(1).ToString
                Case 2 : CbDuree.Text = CbDuree.Items(2).ToString
                Case 3 : CbDuree.Text = CbDuree.Items(3).ToString
            End Select
        End If

        ' Both boxes are shown whichever branch ran, since Lecture_Onglet_Environnement reads them
        ' in both modes.
        ChkbBetondeProprete.Visible = True
        If General.Semel.BetonProprete = True Then ChkbBetondeProprete.Checked = True Else ChkbBetondeProprete.Checked = False
        ChkbFacesCoffrees.Visible = True
        If General.Semel.FaceCoffree = True Then ChkbFacesCoffrees.Checked = True Else ChkbFacesCoffrees.Checked = False

    End Sub
#End Region

#Region "Masquage des entrées"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Masquage ou affichage des diférentes zones
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub ChkbEnrobage_CheckedChanged(sender As Object, e As EventArgs) Handles ChkbEnrobage.CheckedChanged
        ' Forced covers replace the exposure classes, so every class radio is cleared. Lecture
        ' then takes the forced-cover branch and needs no class.
        If ChkbEnrobage.Checked = True Then
            '- Masquage des entrées de classe d'exposition
            RbtnXc1.Checked = False : RbtnXc2.Checked = False : RbtnXc3.Checked = False : RbtnXc4.Checked = False
            RbtnXd1.Checked = False : RbtnXd2.Checked = False : RbtnXd3.Checked = False
            RbtnXs1.Checked = False : RbtnXs2.Checked = False : RbtnXs3.Checked = False
            RbtnXf1.Checked = False : RbtnXf2.Checked = False : RbtnXf3.Checked = False : RbtnXf4.Checked = False
            RbtnXa1.Checked = False : RbtnXa2.Checked = False : RbtnXa3.Checked = False
            GBExposition.Enabled = False
            TxtenrInf.Enabled = True
            TxtenrSup.Enabled = True
            TxtenrLat.Enabled = True
            TxtenrLat.Focus()
        Else
            '- Affichage des entrées de classe d'exposition
            TxtenrLat.Text = String.Empty
            ' Unchecking empties the three cover boxes, so switching back to forced covers means
            ' typing them again. General.Semel keeps its stored covers until OK.
            TxtenrLat.Enabled = False
            TxtenrInf.Text = String.Empty
            TxtenrInf.Enabled = False
            TxtenrSup.Text = String.Empty
            TxtenrSup.Enabled = False
            GBExposition.Enabled = True
        End If
    End Sub

#End Region

#Region "Affichage de document"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: Affichage du document CERIB concernant les classes d'exposition
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnCERIB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCERIB.Click

        Try

            '- Lecture de le base de registre
            Dim regKey As Microsoft.Win32.RegistryKey
            ' Only the presence of the acroPDF.PDF class key is tested; without it the document is
            ' not opened.
            regKey = My.Computer.Registry.ClassesRoot.OpenSubKey("acroPDF.PDF")

            'Verifier si Acrobat est présent ou non
            If regKey Is Nothing Then
                MessageBox.Show("Impossible d'accèder à Acrobat Reader!" & Environment.NewLine & "Lecture document CERIB abandonné.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            regKey.Close()

            ' DirectoryPath is the folder of the running executable, so the PDF must be installed
            ' next to it under this exact file name.
            Dim Chemin As String = My.Application.Info.DirectoryPath
            Dim pinfo As New ProcessStartInfo("AcroRd32.exe")
            pinfo.WindowStyle = ProcessWindowStyle.Normal

            'Chemin d'accès au document CERIB
            pinfo.Arguments = Chemin & "\Les Classes d'exposition CERIB FIB.pdf"

            ' Process.Start with a single file path opens it through the shell's file association
            ' for .pdf.
            Process.Start(pinfo.Arguments)

        Catch ex As Exception

            Dim Texte As String = String.Empty
            ' Any failure, including a missing file, ends here. The message shows the exception
            ' text and stack trace.
            Texte = "Impossible d'afficher le document du CERIB" & Environment.NewLine & "Vérifiez que le document se trouve bien dans le répertoire du logiciel!" & Environment.NewLine & "Exception: " & ex.Message & ex.StackTrace
            MessageBox.Show(Texte, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

#End Region

#Region "Réinitialisation"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: réinitialisation de l'entrée de l'environement
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnDurabReinitialiser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDurabReinitialiser.Click

        '- Déselection de tous les boutons radios
        RbtnXc1.Checked = False : RbtnXc2.Checked = False : RbtnXc3.Checked = False : RbtnXc4.Checked = False
        RbtnXd1.Checked = False : RbtnXd2.Checked = False : RbtnXd3.Checked = False
        RbtnXs1.Checked = False : RbtnXs2.Checked = False : RbtnXs3.Checked = False
        RbtnXf1.Checked = False : RbtnXf2.Checked = False : RbtnXf3.Checked = False : RbtnXf4.Checked = False
        RbtnXa1.Checked = False : RbtnXa2.Checked = False : RbtnXa3.Checked = False

    End Sub
#End Region

#Region "Keypress"

    Private Sub TxtFluageImpo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFluageImposé.KeyPress
        General.Gestion_Keypress(e, TxtFluageImposé, True, False)   'Gestion des chiffres après la virgule
    End Sub

    Private Sub txtRH_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRH.KeyPress
        General.Gestion_Keypress(e, txtRH, True, True)   'Gestion des chiffres après la virgule
    End Sub

    Private Sub txtT0_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtT0.KeyPress
        General.Gestion_Keypress(e, txtT0, True, True)   'Gestion des chiffres après la virgule
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCdev.KeyPress
        General.Gestion_Keypress(e, TxtCdev, True, True)   'Gestion des chiffres après la virgule
    End Sub

    ''' <summary>
    ''' The cover boxes use the same Gestion_Keypress flags as TxtFluageImposé, and all four are
    ''' parsed with CDbl in Lecture.
    ''' </summary>
    Private Sub TxtenrLat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtenrLat.KeyPress
        General.Gestion_Keypress(e, TxtenrLat, True, False)   'Gestion des chiffres après la virgule
    End Sub

    Private Sub TxtenrSup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtenrSup.KeyPress
        General.Gestion_Keypress(e, TxtenrSup, True, False)   'Gestion des chiffres après la virgule
    End Sub

    Private Sub TxtenrInf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtenrInf.KeyPress
        General.Gestion_Keypress(e, TxtenrInf, True, False)   'Gestion des chiffres après la virgule
    End Sub



#End Region

#Region "Aide"

#Region "Semelle"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: affichage de l'aide pour le choix de la méthode de calcul de la semelle
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub MethodeCalculSemelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHlpCalculSemelle.Click

        ' Show opens the help window modeless, so this dialog stays usable while it is open.
        Dim Fenetre As New frmAide

        '- Affiche la page adéquate suivant les données
        Select Case General.Semel.type
            ' Other pile types leave FichierAide at whatever the last help button stored.
            Case 2, 3
                General.Aff.FichierAide = 6
        End Select

        '- Affiche la page d'aide
        Fenetre.Show()

    End Sub

#End Region

#Region "Imperfections"

    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: affichage de l'aide pour prise en compte impact des tolérances d'implantation
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnHlpImperfection_Click(sender As Object, e As EventArgs) Handles BtnHlpImperfection.Click

        ' No page number is set here, so the window opens with the last FichierAide stored. The
        ' button is hidden in the designer.
        Dim Fenetre As New frmAide

        '- Affiche la page d'aide
        Fenetre.Show()

    End Sub
#End Region

#Region "Calage BT"

    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: affichage de l'aide pour calage BT de l'Eurocode des semelles à 2 et 3 pieux
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnHlpCalageBT_Click(sender As Object, e As EventArgs) Handles BtnHlpCalageBT.Click

        Dim Fenetre As New frmAide

        '- Affiche la page d'aide
        General.Aff.FichierAide = 7                 'N° de la page d'aide concernant le calage du modèle BT
        Fenetre.Show()

    End Sub

#End Region

#Region "Environnement"
    ''' ----------------------------------------------------------------------------------------------------------------
    ''' Evènement: affichage de l'aide pour l'entrée des classes d'exposition
    ''' ----------------------------------------------------------------------------------------------------------------
    Private Sub BtnHlpEnv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHlpEnv.Click

        '- Déclaration des variables locales
        Dim Fenetre As New frmAide

        '- Affiche la page d'aide
        General.Aff.FichierAide = 2                 'N° de la page d'aide concernant l'environnement
        Fenetre.Show()

    End Sub

#End Region

#Region "ELS - Fluage"

    Private Sub BtnHlpELSContrainteFluage_Click_1(sender As Object, e As EventArgs) Handles BtnHlpELSContrainteFluage.Click

        Dim Fenetre As New frmAide

        '- Affiche la page d'aide
        General.Aff.FichierAide = 12                'N° de la page d'aide concernant le fluage
        Fenetre.Show()

    End Sub
#End Region

#End Region

#End Region

    ''' <summary>
    ''' CheckedChanged fires on uncheck too, hence the Checked test. The options shown per method
    ''' must match what Lecture reads: for two or three piles, method 1 shows calibration and beam
    ''' geometry, method 3 calibration only, methods 2 and 4 neither.
    ''' </summary>
    Private Sub RbtnMethode1_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnMethode1.CheckedChanged

        If RbtnMethode1.Checked = True Then     'Calcul suivant bielles
            Select Case General.Semel.type
                Case 1                                      'SEMELLE SUR UN PIEU 
                    Chkb1PieuMethode2Epingle.Visible = False
                Case 2, 3                                   'SEMELLE SUR DEUX OU TROIS PIEUX 
                    GbCalageBT.Visible = True
                    ChkbGeomSemelPoutre.Visible = True
            End Select
        End If
    End Sub

    Private Sub RbtnMethode2_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnMethode2.CheckedChanged

        If RbtnMethode2.Checked = True Then       'Calcul suivant méthode Recommandations Professionnelles
            Select Case General.Semel.type
                Case 1                                      'SEMELLE SUR UN PIEU 
                    Chkb1PieuMethode2Epingle.Visible = True
                Case 2, 3                                   'SEMELLE SUR DEUX OU TROIS PIEUX 
                    GbCalageBT.Visible = False
                    ChkbGeomSemelPoutre.Visible = False
            End Select
        End If
    End Sub

    Private Sub RbtnMethode3_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnMethode3.CheckedChanged
        If RbtnMethode3.Checked = True Then     'Calcul compression 
            Select Case General.Semel.type
                Case 1                                      'SEMELLE SUR UN PIEU 
                    Chkb1PieuMethode2Epingle.Visible = False
                Case 2, 3                                   'SEMELLE SUR DEUX OU TROIS PIEUX 
                    GbCalageBT.Visible = True
                    ChkbGeomSemelPoutre.Visible = False
            End Select
        End If
    End Sub

    Private Sub RbtnMethode4_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnMethode4.CheckedChanged

        If RbtnMethode4.Checked = True Then       'Calcul compression 
            Select Case General.Semel.type
                Case 1                                      'SEMELLE SUR UN PIEU 
                    Chkb1PieuMethode2Epingle.Visible = False
                Case 2, 3                                   'SEMELLE SUR DEUX OU TROIS PIEUX 
                    GbCalageBT.Visible = False
                    ChkbGeomSemelPoutre.Visible = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Traction_659 is written as soon as the radio is checked, before OK, so Cancel does not
    ''' restore the previous value.
    ''' </summary>
    Private Sub RbtnTraction659_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnTraction659.CheckedChanged
        If RbtnTraction659.Checked = True Then General.Semel.Traction_659 = 1         'Calcul suivant équation 6.59 originale de l'Eurocode 2
    End Sub

    Private Sub RbtnTraction659Modif_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnTraction659Modif.CheckedChanged
        If RbtnTraction659Modif.Checked = True Then General.Semel.Traction_659 = 2    'Calcul suivant équation 6.59 modifiée de l'Eurocode 2
    End Sub

    Private Sub RbtnTraction659_2024_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnTraction659_2024.CheckedChanged
        If RbtnTraction659_2024.Checked = True Then General.Semel.Traction_659 = 3    'Calcul suivant équation 8.103 de la prochaine EN1992-1-1
    End Sub

    ''' <summary>
    ''' Selecting RbtnFluageContAnnexeB unchecks this radio and raises this same event, so one
    ''' handler toggles both layouts. The Checked test tells the two directions apart.
    ''' </summary>
    Private Sub RbtnFluageImposé_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnFluageImposé.CheckedChanged
        If RbtnFluageImposé.Checked = True Then
            '- Affichage des textbox et des labels
            TxtFluageImposé.Visible = True
            txtRH.Visible = False : txtT0.Visible = False : CbTinf.Visible = False
            lblRH.Visible = False : lblRHpourcent.Visible = False : lblt0.Visible = False : lblt0jours.Visible = False
            lbltfinal.Visible = False
        Else
            '- Déselection des textbox et des labels
            TxtFluageImposé.Visible = False
            txtRH.Visible = True : txtT0.Visible = True : CbTinf.Visible = True
            lblRH.Visible = True : lblRHpourcent.Visible = True : lblt0.Visible = True : lblt0jours.Visible = True
            lbltfinal.Visible = True
        End If
    End Sub

End Class
