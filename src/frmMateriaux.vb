' Edits the shared concrete and steel settings held in General.bet and General.aci. On load,
' Affichage fills each drop-down list and turns the stored numbers back into the matching list
' entry or free-text box. On OK, Lecture maps each list position back to a number and parses the
' text boxes, writing straight into the shared objects. BtnOK_Click snapshots both objects with
' Copie first and restores them if any field fails. The lists built in Affichage and the Select
' Case indexes in Lecture rely only on item positions, so their orders must be changed together.
Imports Editeur
Public Class frmMateriaux
    ''' <summary>
    ''' Annuler closes without reading any control, so General.bet and General.aci keep the values
    ''' they held when the form opened.
    ''' </summary>
    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Vérification et validation de la saisie
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim verif As Boolean
        ' The copies are taken before Lecture runs, because Lecture writes into the shared objects
        ' field by field and these copies are the only record of the previous values.
        Dim bet0 As clsBeton = General.bet.Copie(), aci0 As clsAcier = General.aci.Copie()
        ' Lecture can only turn verif to False, so it starts True and stays True only if every
        ' checked field passes.
        verif = True
        Lecture(verif)
        If verif = False Then
            ' Lecture has written the fields checked before the error: the data is put back as
            ' it was, so that Annuler leaves it unchanged.
            General.bet = bet0 : General.aci = aci0
            MessageBox.Show("Erreur d'entrée de données")
        Else
            ' On success nothing is copied back: the new values already sit in General.bet and
            ' General.aci for the rest of the program.
            Me.Dispose()
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Verif is only ever set to False here, so the caller must pass True. Each field is written as
    ''' soon as it passes its check, so when Verif comes back False, General.bet and General.aci may
    ''' already hold some of the new values, and the caller puts back its copies.
    ''' </summary>
    Private Sub Lecture(ByRef Verif As Boolean)
        With General.bet
            '-------------------------------------------------------
            ' Valeur de la résistance caractéristique du béton fck
            '-------------------------------------------------------
            Select Case CbBeton.SelectedIndex
                Case 0
                    .fck = 12
                Case 1
                    .fck = 16
                Case 2
                    .fck = 20
                Case 3
                    .fck = 25
                Case 4
                    .fck = 30
                Case 5
                    .fck = 35
                Case 6
                    .fck = 40
                Case 7
                    .fck = 45
                Case 8
                    .fck = 50
            End Select
            '--------------------------------------
            ' Valeur du diamètre Dg des granulats
            ' Dg en (m)
            '--------------------------------------
            Select Case CbBetonDiam.SelectedIndex
                Case 0
                    .dg = 0.01
                Case 1
                    .dg = 0.014
                Case 2
                    .dg = 0.02
                Case 3
                    .dg = 0.028
                Case 4
                    .dg = 0.032
                Case 5
                    .dg = 0.04
                Case 6
                    .dg = 0.056
            End Select
            '--------------------------------------
            ' Classe du ciment
            '--------------------------------------
            .Classe = CbClasse.SelectedIndex
            '--------------------------------------
            ' Nature du ciment
            '--------------------------------------
            Select Case CbNatureCiment.SelectedIndex
                Case 0
                    .Ciment = 1
                Case 1
                    .Ciment = 2
            End Select
            '-------------------------------------------------------
            ' diamètre de l'aiguille vibrante
            ' valeur en mètre
            '-------------------------------------------------------
            Select Case CbAiguilleVibrante.SelectedIndex
                Case 0
                    .ØAigVibrant = 0.025
                Case 1
                    .ØAigVibrant = 0.03
                Case 2
                    .ØAigVibrant = 0.035
                Case 3
                    .ØAigVibrant = 0.04
                Case 4
                    .ØAigVibrant = 0.045
                Case 5
                    .ØAigVibrant = 0.05
                Case 6
                    .ØAigVibrant = 0.055
                Case 7
                    .ØAigVibrant = 0.06
                Case 8
                    If General.GestionderreurTextbox(TxtDiamAiguille, EP1) = True Then
                        .ØAigVibrant = CDbl(TxtDiamAiguille.Text) / 1000
                    Else
                        Verif = False
                    End If
            End Select
            '-------------------------------------------------------
            ' Espace réservé autour de l'aiguille vibrante
            ' valeur en mètre
            '-------------------------------------------------------
            Select Case CbespAiguille.SelectedIndex
                Case 0
                    .Esp_AigVibrant = 0.005
                Case 1
                    .Esp_AigVibrant = 0.01
                Case Else
                    If General.GestionderreurTextbox(txtespAiguille, EP1) = True Then
                        .Esp_AigVibrant = CDbl(txtespAiguille.Text) / 1000
                    Else
                        Verif = False
                    End If
            End Select
            '--------------------------------------
            ' Coefficient partiel de sécurité du BA
            ' Etat limite ultime durable
            '--------------------------------------
            If General.GestionderreurTextbox(TxtGbd, EP1) = True Then
                General.bet.γcd = CDbl(TxtGbd.Text)
            Else
                Verif = False
            End If
            '----------------------------------------
            ' Coefficient partiel de sécurité du BA
            ' Etat limite ultime accidentel
            '----------------------------------------
            If General.GestionderreurTextbox(TxtGba, EP1) = True Then
                General.bet.γca = CDbl(TxtGba.Text)
            Else
                Verif = False
            End If
        End With

        With General.aci
            '-----------------------------------------
            ' Détail de l'acier
            '-----------------------------------------
            Select Case CbAcier.SelectedIndex
                Case 0
                    .fyk = 500
                    .classe = 1
                Case 1
                    .fyk = 500
                    .classe = 2
                Case 2
                    .fyk = 540
                    .classe = 2
                Case 3
                    .fyk = 540
                    .classe = 3
            End Select
            ' Coefficient partiel de sécurité de l'acier
            ' Etat limite ultime durable
            If General.GestionderreurTextbox(TxtGsd, EP1) = True Then
                General.aci.γsd = CDbl(TxtGsd.Text)
            Else
                Verif = False
            End If
            ' Coefficient partiel de sécurité de l'acier
            ' Etat limite ultime accidentel
            If General.GestionderreurTextbox(TxtGsa, EP1) = True Then
                General.aci.γsa = CDbl(TxtGsa.Text)
            Else
                Verif = False
            End If
        End With

    End Sub

    Private Sub frmMateriaux_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Affichage des valeur
        Affichage()
    End Sub
    ''' <summary>
    ''' Affichage des valeurs lors du lancement du formulaire
    ''' </summary>
    Private Sub Affichage()
        ' etages is reused for the steel list, and ti for both vibrator lists.
        Dim etages(), diametres(), ti() As String
        Dim i As Integer
        '--------------------------------------
        ' Composition de la liste déroulante
        ' Classe de résistance béton
        '-------------------------------------
        etages = New String() {"C12/15", "C16/20", "C20/25", "C25/30", "C30/37", "C35/45", "C40/50", "C45/55", "C50/60"}
        CbBeton.Items.Clear()
        For i = 0 To UBound(etages)
            CbBeton.Items.Add(etages(i))
        Next i
        ' sélection de la bonne classe de béton
        With General.bet
            ' Only the nine fck values that Lecture can write select an entry; any other value
            ' selects nothing here.
            Select Case .fck
                Case 12
                    CbBeton.Text = Me.CbBeton.Items(0).ToString
                Case 16
                    CbBeton.Text = Me.CbBeton.Items(1).ToString
                Case 20
                    CbBeton.Text = Me.CbBeton.Items(2).ToString
                Case 25
                    CbBeton.Text = Me.CbBeton.Items(3).ToString
                Case 30
                    CbBeton.Text = Me.CbBeton.Items(4).ToString
                Case 35
                    CbBeton.Text = Me.CbBeton.Items(5).ToString
                Case 40
                    CbBeton.Text = Me.CbBeton.Items(6).ToString
                Case 45
                    CbBeton.Text = Me.CbBeton.Items(7).ToString
                Case 50
                    CbBeton.Text = Me.CbBeton.Items(8).ToString
            End Select
            '----------------------
            ' Diamètre du granulat
            '-----------------------
            diametres = New String() {"10", "14", "20", "28", "32", "40", "56"}
            CbBetonDiam.Items.Clear()
            For i = 0 To UBound(diametres)
                CbBetonDiam.Items.Add(diametres(i))
            Next i
            ' Select Case compares the Double exactly. The literals match those Lecture writes, so
            ' a value saved by this form finds its entry again, while a dg equal to none of the
            ' seven selects nothing.
            Select Case .dg
                Case 0.01
                    CbBetonDiam.Text = "10"
                Case 0.014
                    CbBetonDiam.Text = "14"
                Case 0.02
                    CbBetonDiam.Text = "20"
                Case 0.028
                    CbBetonDiam.Text = "28"
                Case 0.032
                    CbBetonDiam.Text = "32"
                Case 0.04
                    CbBetonDiam.Text = "40"
                Case 0.056
                    CbBetonDiam.Text = "56"
            End Select
            ' Classe is used directly as an item position, the reverse of Lecture storing the
            ' selected index.
            CbClasse.Text = CbClasse.Items(.Classe).ToString
            ' "#0.00" always shows two decimals, so 1.5 appears as "1.50".
            TxtGbd.Text = General.bet.γcd.ToString("#0.00")
            TxtGba.Text = General.bet.γca.ToString("#0.00")
            '-------------------------------------------------------------
            ' Nature du liant hydraulique
            ' Voir article 8.2.2 de la norme NBN-EN 1536+A1:2010
            ' 1 = CEM I sans cendre volante 
            ' 2 = autres
            '-------------------------------------------------------------
            Select Case .Ciment
                Case 1
                    CbNatureCiment.Text = CbNatureCiment.Items(0).ToString
                Case 2
                    CbNatureCiment.Text = CbNatureCiment.Items(1).ToString
            End Select

            '---------------------------------------------------------------------------
            'Affichage des diamètres de l'aiguille vibrante sous menu déroulant
            ' Valeurs exprimées en mm
            '---------------------------------------------------------------------------
            ti = New String() {"25", "30", "35", "40", "45", "50", "55", "60", "Autre ..."}
            CbAiguilleVibrante.Items.Clear()
            For i = 0 To UBound(ti)
                CbAiguilleVibrante.Items.Add(ti(i))
            Next i
            ' The box is hidden first and shown again only in Case Else, so a diameter from the
            ' list leaves it hidden.
            TxtDiamAiguille.Visible = False
            ' An exact match selects the list entry and keeps the mm label at 366. Any other
            ' diameter selects "Autre ...", shows the box with the value in mm with no decimals
            ' (0.07 shows "70"), and moves the label to 427 beside the box.
            Select Case .ØAigVibrant
                Case 0.025
                    CbAiguilleVibrante.Text = "25"
                    LblDiam_mm.Left = 366
                Case 0.03
                    CbAiguilleVibrante.Text = "30"
                    LblDiam_mm.Left = 366
                Case 0.035
                    CbAiguilleVibrante.Text = "35"
                    LblDiam_mm.Left = 366
                Case 0.04
                    CbAiguilleVibrante.Text = "40"
                    LblDiam_mm.Left = 366
                Case 0.045
                    CbAiguilleVibrante.Text = "45"
                    LblDiam_mm.Left = 366
                Case 0.05
                    CbAiguilleVibrante.Text = "50"
                    LblDiam_mm.Left = 366
                Case 0.055
                    CbAiguilleVibrante.Text = "55"
                    LblDiam_mm.Left = 366
                Case 0.06
                    CbAiguilleVibrante.Text = "60"
                    LblDiam_mm.Left = 366
                Case Else
                    CbAiguilleVibrante.Text = "Autre ..."
                    TxtDiamAiguille.Visible = True
                    TxtDiamAiguille.Text = (.ØAigVibrant * 1000).ToString("#0")
                    LblDiam_mm.Left = 427
            End Select
            '---------------------------------------------------------------------------
            'Affichage des espaces réservés autour de l'aiguille vibrante sous menu déroulant
            ' Valeurs exprimées en mm
            '---------------------------------------------------------------------------
            ti = New String() {"5", "10", "Autre ..."}
            CbespAiguille.Items.Clear()
            For i = 0 To UBound(ti)
                CbespAiguille.Items.Add(ti(i))
            Next i
            txtespAiguille.Visible = False
            ' The same scheme applies to the spacing: 0.005 and 0.01 select list entries, and any
            ' other value shows "Autre ..." with the value in mm, so 0.015 shows "15".
            Select Case .Esp_AigVibrant
                Case 0.005
                    CbespAiguille.Text = "5"
                    LblEsp_mm.Left = 366
                Case 0.01
                    CbespAiguille.Text = "10"
                    LblEsp_mm.Left = 366
                Case Else
                    CbespAiguille.Text = "Autre ..."
                    txtespAiguille.Visible = True
                    txtespAiguille.Text = (.Esp_AigVibrant * 1000).ToString("#0")
                    LblEsp_mm.Left = 427
            End Select
        End With
        'éléments composants le menu déroulant
        Me.CbAcier.Items.Clear()
        ' The order B500A, B500B, B540B, B540C must match the index cases in Lecture.
        etages = New String() {"B500A", "B500B", "B540B", "B540C"}
        For i = 0 To UBound(etages)
            CbAcier.Items.Add(etages(i))
        Next i
        ' sélection de la bonne classe de l'acier
        With General.aci
            ' fyk and classe are matched as a pair, so for example fyk 500 with classe 3 selects
            ' no entry.
            Select Case .fyk
                Case 500
                    Select Case .classe
                        Case 1
                            CbAcier.Text = Me.CbAcier.Items(0).ToString
                        Case 2
                            CbAcier.Text = Me.CbAcier.Items(1).ToString
                    End Select
                Case 540
                    Select Case .classe
                        Case 2
                            CbAcier.Text = Me.CbAcier.Items(2).ToString
                        Case 3
                            CbAcier.Text = Me.CbAcier.Items(3).ToString
                    End Select
            End Select
            ' Affichage des coefficients partiels de sécurité de l'acier
            TxtGsd.Text = .γsd.ToString("#0.00")
            TxtGsa.Text = .γsa.ToString("#0.00")
        End With

    End Sub

    Private Sub CbAiguilleVibrante_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbAiguilleVibrante.SelectedIndexChanged
        ' Index 8 is "Autre ...", the last diameter entry built in Affichage. The box gets focus
        ' so the user can type at once, and the label moves between 366 and 427, the same
        ' positions Affichage uses.
        If CbAiguilleVibrante.SelectedIndex = 8 Then
            TxtDiamAiguille.Visible = True
            TxtDiamAiguille.Focus()
            LblDiam_mm.Left = 427
        Else
            TxtDiamAiguille.Visible = False
            LblDiam_mm.Left = 366
        End If
    End Sub

    Private Sub CbespAiguille_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbespAiguille.SelectedIndexChanged
        ' Index 2 is "Autre ...", the last entry of the spacing list.
        If CbespAiguille.SelectedIndex = 2 Then
            txtespAiguille.Visible = True
            txtespAiguille.Focus()
            LblEsp_mm.Left = 427
        Else
            txtespAiguille.Visible = False
            LblEsp_mm.Left = 366
        End If
    End Sub

    Private Sub BtnHlpFck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHlpMateriaux.Click
        ' The help form is opened modeless, so this dialog stays usable while it is shown.
        ' FichierAide is set on the shared General.Aff object before Show.
        Dim FORM As New frmAide

        General.Aff.FichierAide = 3

        FORM.Show()
    End Sub

    ''' <summary>
    ''' Closing from the title bar also ends here without reading the controls, so the shared data
    ''' stays as it was, just as with Annuler.
    ''' </summary>
    Private Sub frmMateriaux_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Although named TextChanged, this handler is bound to KeyPress. All filtering of keystrokes
    ''' is left to Gestion_Keypress. This box, txtespAiguille, TxtEy and TxtG pass True, True, while
    ''' the four safety-factor boxes pass True, False.
    ''' </summary>
    Private Sub TxtDiamAiguille_TextChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiamAiguille.KeyPress
        Call General.Gestion_Keypress(e, TxtDiamAiguille, True, True)
    End Sub

    Private Sub txtespAiguille_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtespAiguille.KeyPress
        Call General.Gestion_Keypress(e, txtespAiguille, True, True)
    End Sub

    Private Sub TxtEy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEy.KeyPress
        Call General.Gestion_Keypress(e, TxtEy, True, True)
    End Sub

    Private Sub TxtG_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtG.KeyPress
        Call General.Gestion_Keypress(e, TxtG, True, True)
    End Sub

    ''' <summary>
    ''' The safety-factor boxes differ from the mm boxes above only by the last flag, False, passed
    ''' to Gestion_Keypress.
    ''' </summary>
    Private Sub TxtGba_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtGba.KeyPress
        Call General.Gestion_Keypress(e, TxtGba, True, False)
    End Sub

    Private Sub TxtGbd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtGbd.KeyPress
        Call General.Gestion_Keypress(e, TxtGbd, True, False)
    End Sub

    Private Sub TxtGsa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtGsa.KeyPress
        Call General.Gestion_Keypress(e, TxtGsa, True, False)
    End Sub

    Private Sub TxtGsd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtGsd.KeyPress
        Call General.Gestion_Keypress(e, TxtGsd, True, False)
    End Sub
End Class
