''' <summary>
''' Edits the load cases held in Semel.Chge and the load combinations held in Combinaisons through
''' two grids on the tabs of TC1: DgvCharge holds the loads, and DgvComb holds the weights of one
''' combination at a time. Cell values are checked as each cell is left. Lecture_Charge and
''' Lecture_Combinaison copy the grids into the lists by appending the rows they read and then
''' merging rows whose number already exists into the older entries. OK reads the loads, then the
''' combination on display, then runs Verification_Coherence, and disposes the form only when all
''' three pass. LblComb tells which combination the grid holds, and the plus, minus and add buttons
''' save the grid under that number before the view moves. Generateur_Comb_Semel can instead rebuild
''' every combination from the natures of the loads.
''' </summary>
Public Class frmCharge

    ''' <summary>
    ''' Holds the larger of Aff.ELU and Aff.ELScar as an Integer, read just after
    ''' Aff.Combinaison_ELU_ELS. Affichage_Comb, Lecture_Combinaison, BtnCombAjouter_Click,
    ''' Generateur_Comb_Semel and the combination tab refresh it that way, while btnEffaceComb_Click
    ''' takes Aff.ELU alone. The plus and minus buttons compare the displayed combination number
    ''' with it.
    ''' </summary>
    Private Total_Combinaison As Integer = 0

    '-------------------------------------------------------------------------------
#Region "Routines Boutons Ok ou Annuler"
    '-------------------------------------------------------------------------------

    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click

        ' Verif starts True, and each step can only turn it False. The handler stops at the first
        ' step that fails, so the form stays open with the grids as typed. Loads are read before
        ' combinations because Verification_Coherence examines both lists once they hold what the
        ' grids show.
        Dim Verif As Boolean = True
        Dim Comb As Integer

        'Lecture des charges renseignées
        Lecture_Charge(Verif)
        If Not Verif Then Exit Sub

        'Lecture des combinaisons renseignées
        Comb = CInt(LblComb.Text)
        ' Only the combination numbered in LblComb sits in DgvComb. The others were stored when
        ' the view left them, so this read saves the one on screen under its own number.
        Lecture_Combinaison(Comb, Verif)
        If Not Verif Then Exit Sub

        Verification_Coherence(Verif)
        If Not Verif Then Exit Sub

        ' The form is disposed only once the three checks have passed, and the lists keep what the
        ' reads stored.
        Me.Dispose()
        Me.Finalize()

    End Sub

    ''' <summary>
    ''' The checks run in order: Combinaisons must not be empty, it must hold a Type 1 row,
    ''' Semel.Chge must hold a Nature 1 load, and then the limits of the footing type apply. The
    ''' first two checks return at once after their message. The third sets Verif False but carries
    ''' on, so a footing-type message may follow it.
    ''' </summary>
    Private Sub Verification_Coherence(ByRef Verif As Boolean)
        Dim Msg As String = String.Empty
        Dim i As Integer

        If Combinaisons.Count = 0 Then
            MessageBox.Show("Aucune combinaison n'a été renseignée !" & Environment.NewLine &
            "Aucun calcul ne sera entrepris. ", "Verification charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Verif = False
            Exit Sub
        End If

        'Comptage du nombre de combinaisons Eluu
        i = 0
        ' Each Combinaison is one weighted load inside a combination, so this counts rows, not
        ' combinations; only whether the count is zero matters. Type 1 is what Lecture_Combinaison
        ' gives the first choice of CbCombinaison and what the generator gives its ELU STR rows.
        For Each [Tp] In Combinaisons
            If [Tp].Type = 1 Then i += 1
        Next

        If i = 0 Then
            MessageBox.Show("Aucune combinaison à l'ELU n'a été renseignée !" & Environment.NewLine &
            "Aucun calcul ne sera entrepris. ", "Verification charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Verif = False
            Exit Sub
        End If

        'Vérification existence charges permanentes
        i = 0
        ' i is set to 1 rather than incremented, because only the presence of a Nature 1 load
        ' counts.
        For Each C As Charge In Semel.Chge
            If C.Nature = 1 Then i = 1
        Next

        If i = 0 Then
            MessageBox.Show("Aucune charge permanente n'a été renseignée !" & Environment.NewLine &
            "Aucun calcul ne sera entrepris. ", "Verification charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Verif = False
        End If

        ' For Semel.type 1, three scans refuse uplift, any moment and any horizontal force. Each
        ' scan stops at its first offending load and adds its text to Msg, and a single box shows
        ' all of them. The 0.001 bound applies to stored values, which are grid values divided by
        ' 1000. A moment typed as 1.5 is stored as 0.0015 and refused, while one typed as 1 is
        ' stored as 0.001 and passes.
        Select Case Semel.type
            Case 1
                For Each a As Charge In Semel.Chge
                    If a.N < 0 Then
                        Msg += "Dans cette version logicielle, une semelle sur pieu unique ne peut pas reprendre d'effort de soulèvement."
                        Verif = False
                        Exit For
                    End If
                Next

                For Each a As Charge In Semel.Chge
                    If (Math.Abs(a.Mx) > 0.001) OrElse (Math.Abs(a.My) > 0.001) OrElse (Math.Abs(a.Mz) > 0.001) Then
                        Msg += "Dans cette version logicielle, une semelle sur pieu unique ne peut pas reprendre de moments"
                        Verif = False
                        Exit For
                    End If
                Next

                For Each a As Charge In Semel.Chge
                    If (Math.Abs(a.Hx) > 0.001) OrElse (Math.Abs(a.Hy) > 0.001) Then
                        Msg += "Dans cette version logicielle, une semelle sur pieu unique ne peut pas reprendre d'effort horizontal."

                        Verif = False
                        Exit For
                    End If
                Next
                If Verif = False Then
                    MessageBox.Show(Msg & Environment.NewLine &
                    "Aucun calcul ne sera entrepris. ", "Verification charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            ' Every other footing type only refuses a negative N; moments and horizontal forces
            ' are allowed.
            Case Else
                With Semel
                    For Each a As Charge In .Chge
                        If a.N < 0 Then
                            Msg += "Dans cette version logicielle, une semelle sur pieu ne peut pas reprendre d'effort de soulèvement."
                            Verif = False
                            Exit For
                        End If
                    Next
                End With
                If Verif = False Then

                    MessageBox.Show(Msg & Environment.NewLine &
                    "Aucun calcul ne sera entrepris. ", "Verification charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Cancel reads nothing. What the lists hold comes from earlier reads, made when the charge tab
    ''' was left or when the view moved between combinations; grid edits made since then go with the
    ''' form.
    ''' </summary>
    Private Sub BtnAnnuler_Click(sender As System.Object, e As System.EventArgs) Handles BtnAnnuler.Click
        Me.Dispose()
        Me.Finalize()
    End Sub

    ''' <summary>
    ''' An empty load list gets one starting row, and otherwise the grid shows the stored loads. The
    ''' combination tab opens on combination 1 in the same way.
    ''' </summary>
    Private Sub frmCharge_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        'Affichage des charges renseignées

        If Semel.Chge.Count = 0 Then InitialisationCharge() Else Affichage_Charge()

        'Affichage des combinaisons renseignées
        If Combinaisons.Count = 0 Then
            InitialisationComb()
        Else
            Affichage_Comb(1)
        End If

        ' Posé ici et non dans le designer: sous Mono, l'édition ouverte à la création du tableau
        ' (cellule vide refusée par CellValidating) faisait échouer l'ouverture du formulaire.
        ' DgvComb le reçoit à l'ouverture de son onglet, une fois son handle créé.
        DgvCharge.EditMode = DataGridViewEditMode.EditOnEnter

    End Sub
#End Region
    '-------------------------------------------------------------------------------
#Region "Routines chage.vb - onglet charge"
    '-------------------------------------------------------------------------------
    Private Sub InitialisationCharge()

        'initialisation tableau de charge
        DgvCharge.Rows.Clear()
        ' Keeps a single row. Lecture_Charge reads rows 0 to Rows.Count - 2, so it leaves this
        ' last row out.
        DgvCharge.RowCount = 1

        ' Load case 1 is preset because Lecture_Charge requires the first row read to be case 1.
        DgvCharge.Item(0, 0).Value = 1

        ' The self-weight check box mirrors Semel.PoidsPropre, and Lecture_Charge copies it back.
        If Semel.PoidsPropre Then
            ChkbPoidsPropreSemelle.Checked = True
        Else
            ChkbPoidsPropreSemelle.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Sets the combination view to a single combination 1, with one row naming load case 1 and the
    ''' first combination type.
    ''' </summary>
    Private Sub InitialisationComb()
        'nombre de combinaisons effectivement utilisées
        lblCombNb.Text = "1"

        ' combinaison en cours à afficher
        LblComb.Text = "1"

        'initialisation des boutons
        BtnMoinsComb.Visible = False
        ' Both navigation buttons are hidden because combination 1 is the only one.
        BtnPlusComb.Visible = False

        'initialisation tableau pondération combinaison
        DgvComb.Rows.Clear()
        DgvComb.RowCount = 1

        DgvComb.Item(0, 0).Value = 1
        ' Item 0 is the choice that Lecture_Combinaison turns into Type 1 and that Affichage_Comb
        ' selects for Type 1.
        CbCombinaison.Text = CbCombinaison.Items(0).ToString
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub DgvCharge_DoubleClick(sender As Object, e As EventArgs) Handles DgvCharge.DoubleClick
        'suppression ligne

        Dim r As Integer

        Try
            ' SelectedRows(0) throws when the double click selected no whole row, and the Catch
            ' then shows the message. Grid row r is taken to be Semel.Chge entry r, since
            ' Affichage_Charge writes them in list order. A row typed after the last read has no
            ' entry yet, hence the count test.
            r = DgvCharge.SelectedRows(0).Index
            If Semel.Chge.Count >= r + 1 Then
                Semel.Chge.RemoveAt(r)
            End If
            DgvCharge.Rows.RemoveAt(DgvCharge.SelectedRows(0).Index)

        Catch ex As Exception
            MessageBox.Show("Pb lors de la suppression de la charge" & Environment.NewLine &
                            "Exception: " & ex.Message & Environment.NewLine &
                               ex.StackTrace, "Module DgvCharge_DoubleClick",
                           MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Writes one row per stored load in list order, plus an empty last row. Comb is the row index
    ''' and starts at -1, so the first load lands on row 0. Nature codes become the texts that
    ''' Lecture_Charge maps back; codes 11 and 12 both show Vent, which reads back as 11. An
    ''' exception ends the display with no message and leaves the rows already written.
    ''' </summary>
    Private Sub Affichage_Charge()
        Dim Comb As Integer

        Comb = -1
        Dim i As Integer = 0

        If Semel.PoidsPropre Then
            ChkbPoidsPropreSemelle.Checked = True
        Else
            ChkbPoidsPropreSemelle.Checked = False
        End If

        Try

            With Semel.Chge
                ' Count + 1 rows, so the last row, which Lecture_Charge leaves out, stays free.
                DgvCharge.RowCount = .Count + 1
                For C = 1 To .Count
                    Comb += 1
                    DgvCharge.Item(0, Comb).Value = .Item(C - 1).Num
                    Select Case .Item(C - 1).Nature
                        Case 1
                            DgvCharge.Item(1, Comb).Value = "Permanente"
                        Case 2
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie A"
                        Case 3
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie B"
                        Case 4
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie C"
                        Case 5
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie D"
                        Case 6
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie E"
                        Case 7
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie F"
                        Case 8
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie G"
                        Case 9
                            DgvCharge.Item(1, Comb).Value = "Exploitation Catégorie H"
                        Case 10
                            DgvCharge.Item(1, Comb).Value = "Neige"
                        Case 11
                            DgvCharge.Item(1, Comb).Value = "Vent"
                        Case 12
                            DgvCharge.Item(1, Comb).Value = "Vent"

                    End Select

                    ' Stored values are a thousandth of the shown ones, so an N stored as 0.25
                    ' shows as 250.
                    DgvCharge.Item(2, Comb).Value = .Item(C - 1).N * 1000
                    DgvCharge.Item(3, Comb).Value = .Item(C - 1).Mx * 1000
                    DgvCharge.Item(4, Comb).Value = .Item(C - 1).My * 1000
                    DgvCharge.Item(5, Comb).Value = .Item(C - 1).Mz * 1000
                    DgvCharge.Item(6, Comb).Value = .Item(C - 1).Hx * 1000
                    DgvCharge.Item(7, Comb).Value = .Item(C - 1).Hy * 1000
                Next
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs as a cell is left. e.Cancel keeps the focus in the cell until its text passes, and the
    ''' row error text tells why. Clearing the error text first lets a corrected value remove an
    ''' older error.
    ''' </summary>
    Private Sub DgvCharge_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DgvCharge.CellValidating

        Dim i As Integer = e.RowIndex
        Dim j As Integer = e.ColumnIndex
        Dim value As Integer
        Dim res As Double

        DgvCharge.Rows(e.RowIndex).ErrorText = ""

        Select Case j
            'Gestion valeur du n° de cas de charge - keypress
            Case 0
                ' An empty cell, 0, a negative number or a number with decimals is refused.
                If Not Integer.TryParse(e.FormattedValue.ToString, value) OrElse value <= 0 Then
                    e.Cancel = True
                    DgvCharge.Rows(e.RowIndex).ErrorText = "La valeur doit être entière et supérieure à 0 !"
                End If

            'Gestion valeur nature de charge - par sélection dans combobox pour imposer la charge 1
            Case 1
                ' Only the first row is forced to Permanente. Other rows may take any nature or
                ' none, and Lecture_Charge reports an empty one.
                If i = 0 Then
                    If e.FormattedValue.ToString <> "Permanente" Then
                        e.Cancel = True
                        DgvCharge.Rows(e.RowIndex).ErrorText = "La nature du cas de charge n°1 est toujours de type Permanent  !"
                    End If
                End If

            'Gestion valeur de la Force normale
            Case 2
                ' Text that does not parse goes to Gestion_CelluleDbl, which may rewrite it and
                ' reports through Verif; on success the cell takes the converted Double. Text that
                ' parses is refused only when it is negative. 0 passes here, although
                ' Lecture_Charge refuses any N below 0.1.
                If Not Double.TryParse(e.FormattedValue.ToString, res) Then

                    'Réécriture chaîne character
                    Try
                        Dim Verif As Boolean = True
                        Dim strdbl As String = e.FormattedValue.ToString

                        Gestion_CelluleDbl(strdbl, Verif)

                        If Verif = False Then
                            e.Cancel = True
                            DgvCharge.Rows(e.RowIndex).ErrorText = "La valeur n'est pas numérique"
                        Else
                            DgvCharge(e.ColumnIndex, e.RowIndex).Value = CDbl(strdbl)
                        End If
                    Catch Ex As Exception
                        e.Cancel = True
                        DgvCharge.Rows(e.RowIndex).ErrorText = "La valeur doit être numérique et positive !"
                    End Try

                ElseIf res < 0 Then
                    e.Cancel = True
                    DgvCharge.Rows(e.RowIndex).ErrorText = "La valeur de l'effort normal doit être positif. Pas de soulèvement de semelle !"
                End If

            'Test pour les valeurs des différents moments et efforts (Double).
            '-----------------------------------------------------------------
            Case 3, 4, 5, 6, 7
                ' Moments and horizontal forces follow the same rewrite path but may have either
                ' sign.
                If Not Double.TryParse(e.FormattedValue.ToString, res) Then

                    'Réécriture chaîne character
                    Try
                        Dim Verif As Boolean = True
                        Dim strdbl As String = e.FormattedValue.ToString

                        Gestion_CelluleDbl(strdbl, Verif)

                        If Verif = False Then
                            e.Cancel = True
                            DgvCharge.Rows(e.RowIndex).ErrorText = "La valeur n'est pas numérique"
                        Else
                            DgvCharge(e.ColumnIndex, e.RowIndex).Value = CDbl(strdbl)
                        End If
                    Catch Ex As Exception
                        e.Cancel = True
                        DgvCharge.Rows(e.RowIndex).ErrorText = "La valeur doit être numérique et positive !"
                    End Try
                End If


        End Select

    End Sub

    ''' <summary>
    ''' Appends one new Charge per grid row to the end of Semel.Chge and then merges: each entry
    ''' that was there before takes the values of the first new entry with the same Num, and that
    ''' new entry is removed. For example, a list holding cases 1 and 2 receives grid rows 1, 2, 3
    ''' at indices 2, 3, 4. Case 1 takes index 2's values and index 2 goes, then case 2 takes the
    ''' new index 2, which leaves 1, 2, 3.
    ''' </summary>
    Private Sub Lecture_Charge(ByRef Verif As Boolean)
        Dim l As Integer
        Dim lig, col As Integer
        Dim li1, li2 As Integer
        Dim p, i As Integer
        Dim Msg As String = String.Empty

        Try

            If ChkbPoidsPropreSemelle.Checked Then
                Semel.PoidsPropre = True
            Else
                Semel.PoidsPropre = False
            End If

            i = 0
            lig = 0
            col = 0
            ' The last grid row is left out, matching the extra row the display code adds.
            For lig = 0 To DgvCharge.Rows.Count - 2
                ' A fresh Charge is made for each row, so fields the row does not set keep their
                ' initial values.
                Dim Tmp As New Charge

                col = 0
                ' Columns 0 to 7 are visited in order, and col is also what the Catch reports.
                Do
                    With DgvCharge
                        Select Case col
                                'n° de charge
                            Case 0
                                ' CInt of an empty cell gives 0. The first row must be case 1; its
                                ' message replaces Msg, while later problems are appended to it.
                                Tmp.Num = CInt(.Item(col, lig).Value)
                                If lig = 0 And Tmp.Num <> 1 Then
                                    Msg = "La 1ère ligne renseignée pour le tableau de charge doit impérativement commencer par le cas n°1."
                                    Verif = False
                                End If

                                'nature de la charge
                            Case 1
                                ' These texts are the inverse of Affichage_Charge's. Any other
                                ' text, or none, leaves Nature as the new Charge had it, and the
                                ' range test below reports the row when that value lies outside 1
                                ' to 11.
                                Select Case CStr(.Item(col, lig).Value)
                                    Case "Permanente"
                                        Tmp.Nature = 1
                                    Case "Exploitation Catégorie A"
                                        Tmp.Nature = 2
                                    Case "Exploitation Catégorie B"
                                        Tmp.Nature = 3
                                    Case "Exploitation Catégorie C"
                                        Tmp.Nature = 4
                                    Case "Exploitation Catégorie D"
                                        Tmp.Nature = 5
                                    Case "Exploitation Catégorie E"
                                        Tmp.Nature = 6
                                    Case "Exploitation Catégorie F"
                                        Tmp.Nature = 7
                                    Case "Exploitation Catégorie G"
                                        Tmp.Nature = 8
                                    Case "Exploitation Catégorie H"
                                        Tmp.Nature = 9
                                    Case "Neige"
                                        Tmp.Nature = 10
                                    Case "Vent"
                                        Tmp.Nature = 11
                                End Select

                                If Tmp.Nature < 1 OrElse Tmp.Nature > 11 Then
                                    Msg &= Environment.NewLine & "Ligne n°" & (lig + 1).ToString & ": la nature de la charge n'a pas été renseignée."
                                    Verif = False
                                End If


                                'Lecture charge N
                            Case 2
                                ' The test works on the typed value, before the division by 1000.
                                ' 250 passes, while 0.05, 0 or a negative value is refused with
                                ' its row number.
                                Lecture_Cellule(DgvCharge, col, lig, Tmp.N, Verif)
                                Tmp.N = Tmp.N / 1000
                                If Tmp.N * 1000 < 0.1 Then
                                    Msg &= Environment.NewLine & "Ligne n°" & (lig + 1).ToString & ": La charge N ne peut pas être nulle ou négative dans cette version logicielle."
                                    Verif = False
                                End If

                                'lecture charge Mx
                            Case 3
                                Lecture_Cellule(DgvCharge, col, lig, Tmp.Mx, Verif)
                                Tmp.Mx = Tmp.Mx / 1000

                                'lecture charge My
                            Case 4
                                Lecture_Cellule(DgvCharge, col, lig, Tmp.My, Verif)
                                Tmp.My = Tmp.My / 1000

                                'lecture charge Mz
                            Case 5
                                Lecture_Cellule(DgvCharge, col, lig, Tmp.Mz, Verif)
                                Tmp.Mz = Tmp.Mz / 1000

                                'lecture charge Hx
                            Case 6
                                Lecture_Cellule(DgvCharge, col, lig, Tmp.Hx, Verif)
                                Tmp.Hx = Tmp.Hx / 1000

                                'lecture charge Hy
                            Case 7
                                Lecture_Cellule(DgvCharge, col, lig, Tmp.Hy, Verif)
                                Tmp.Hy = Tmp.Hy / 1000
                        End Select
                    End With
                    col += 1
                Loop Until col > 7

                ' Rows are added even when a check failed, and the caller stops on Verif False.
                Semel.Chge.Add(Tmp)

                ' li1 and li2 are the first and last indices of the rows appended by this read,
                ' and i counts them.
                If i = 0 Then
                    li1 = Semel.Chge.LastIndexOf(Tmp)
                    li2 = li1
                Else
                    li2 = Semel.Chge.LastIndexOf(Tmp)
                End If
                i += 1
            Next

            'Gestion modification valeur demandée par l'utilisateur dans le tableau

            p = 0

            ' li1 is 0 only when the list was empty before the read or no row was read, so there
            ' is nothing older to merge into.
            If li1 = 0 Then
                If Verif = False Then
                    MessageBox.Show(Msg, "Module Lecture Charge", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            End If

            With Semel.Chge
                ' Only the entries that existed before the read are visited, hence Count - i. Each
                ' removal shifts the new entries down one place, so the range ends at li2 - p.
                ' Exit For merges at most one new entry into each older one.
                For l = 1 To .Count - i
                    For c = li1 To (li2 - p)
                        If .Item(l - 1).Num = .Item(c).Num Then
                            .Item(l - 1).Nature = .Item(c).Nature
                            .Item(l - 1).N = .Item(c).N
                            .Item(l - 1).Mx = .Item(c).Mx
                            .Item(l - 1).My = .Item(c).My
                            .Item(l - 1).Mz = .Item(c).Mz
                            .Item(l - 1).Hx = .Item(c).Hx
                            .Item(l - 1).Hy = .Item(c).Hy

                            .RemoveAt(c)
                            p += 1
                            Exit For
                        End If
                    Next
                Next
            End With
            If Verif = False Then
                MessageBox.Show(Msg, "Module Lecture Charge", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            ' col and lig locate the cell being read when the exception came, and Verif False
            ' keeps the form open.
            MessageBox.Show("Erreur lors de la lecture des charges renseignées - cellule colonne " & col.ToString & " ligne " & lig.ToString & Environment.NewLine &
                            "Exception: " & ex.Message & Environment.NewLine &
                               ex.StackTrace, "Module Lecture Charge",
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Verif = False
        End Try

    End Sub

    ''' <summary>
    ''' Reads cell (k, j) of Dg1 into X. An empty cell is first written as 0, so it reads as 0. Text
    ''' that does not parse goes through Gestion_CelluleDbl, and the row gets an error text when
    ''' that fails. In that case TryParse has left X at 0.
    ''' </summary>
    Private Sub Lecture_Cellule(Dg1 As DataGridView, k As Integer, j As Integer, ByRef X As Double, ByRef Verif As Boolean)

        With Dg1
            'Valeur nulle non inscrite dans Dtgv: passe valeur de la cellule à 0.
            If .Item(k, j).Value Is Nothing Then
                .Item(k, j).Value = 0
            End If

            If Not Double.TryParse(.Item(k, j).Value.ToString, X) Then
                Try
                    Dim strdbl As String = .Item(k, j).Value.ToString
                    Gestion_CelluleDbl(strdbl, Verif)
                    If Verif = False Then
                        DgvCharge.Rows(j).ErrorText = "La valeur n'est pas numérique"
                    Else
                        X = CDbl(strdbl)
                    End If
                Catch Ex As Exception
                    DgvCharge.Rows(j).ErrorText = "La valeur doit être numérique."
                End Try
            Else
                X = CDbl(.Item(k, j).Value)
            End If

        End With

    End Sub


    ''' <summary>
    ''' Reads the current cell's column and row into locals only, and changes no state.
    ''' </summary>
    Private Sub dgvCharge_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DgvCharge.KeyPress
        Dim colAct, ligAct As Integer

        colAct = DgvCharge.CurrentCellAddress.X
        ligAct = DgvCharge.CurrentCellAddress.Y
    End Sub
    '------------------------------------------------------------------------------------

#End Region
    '-------------------------------------------------------------------------------
#Region "Routines charge.vb - onglet combinaisons"
    '-------------------------------------------------------------------------------

    Private Sub Affichage_Comb(ByVal i As Integer)

        ' Shows combination i in two passes over Combinaisons. The first counts its rows (M) and
        ' sets CbCombinaison from their Type. The second writes each row's Charge and Pond in list
        ' order. A combination with no rows gets a single empty row and keeps the current type
        ' choice. The count label and the navigation buttons are refreshed afterwards.
        Dim Comb As Integer

        Comb = -1
        Dim M As Integer

        M = 0
        Dim Tmp1 As New Combinaison

        ' Sélection pondération et combinaison ELU_STR / ELS CAR / ELS_FREQ
        For Each Tmp1 In Combinaisons
            ' Every row of the combination sets the choice, so the last one wins. A Type other
            ' than 1 or 3 leaves the choice as it was.
            If Tmp1.Num = i Then
                M += 1
                Select Case Tmp1.Type
                    Case 1
                        CbCombinaison.Text = CbCombinaison.Items(0).ToString
                    Case 3
                        CbCombinaison.Text = CbCombinaison.Items(1).ToString

                End Select
            End If
        Next

        'Affichage des coéfficients 
        With DgvComb
            ' M + 1 rows keep an empty last row, which Lecture_Combinaison leaves out.
            .RowCount = M + 1
            For Each Tmp1 In Combinaisons
                If Tmp1.Num = i Then
                    Comb += 1
                    .Item(0, Comb).Value = Tmp1.Charge
                    .Item(1, Comb).Value = Tmp1.Pond
                End If

            Next
        End With

        'Actualisation du nombre de combinaisons
        With Aff
            .Combinaison_ELU_ELS()
            Total_Combinaison = CInt(Math.Max(.ELU, .ELScar))
            lblCombNb.Text = Total_Combinaison.ToString
        End With

        ' Minus shows on every combination but the first, and Plus whenever a higher number
        ' exists. For example, with Total_Combinaison at 3, combination 1 shows Plus only, 2 shows
        ' both, and 3 shows Minus only.
        Select Case i

            Case 1
                BtnMoinsComb.Visible = False
                If Total_Combinaison > 1 Then
                    BtnPlusComb.Visible = True
                Else
                    BtnPlusComb.Visible = False
                End If

            Case Else
                BtnMoinsComb.Visible = True
                If Total_Combinaison = i Then
                    BtnPlusComb.Visible = False
                Else
                    BtnPlusComb.Visible = True
                End If
        End Select

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub DgvComb_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DgvComb.CellValidating
        ' Column 0 takes a load case from 1 to the number of stored loads, and column 1 takes a
        ' weight from 0.90 to 1.50. As in the load grid, e.Cancel holds the focus until the value
        ' passes, and each check hides the warning label.
        Dim Msg As String = String.Empty
        Dim i, j As Integer
        Dim res As Double

        Try
            i = e.RowIndex
            j = e.ColumnIndex
            DgvComb.Rows(e.RowIndex).ErrorText = ""
            lblAvertissementComb.Visible = False

            Select Case j
                'Gestion valeur du n° de cas de charge / charge renseignée avant combinaision
                Case 0
                    Dim value As Integer
                    If Not Integer.TryParse(e.FormattedValue.ToString, value) OrElse value <= 0 Then
                        e.Cancel = True
                        DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": La valeur du n° de cas de charge doit être entière et supérieure à 0 !"
                    ElseIf value > Semel.Chge.Count Then
                        e.Cancel = True
                        DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": Le numéro de cas de charge est supérieur au nombre total de cas de charges renseignés !"
                    End If

                Case 1
                    'Gestion valeur de la pondération
                    If Not Double.TryParse(e.FormattedValue.ToString, res) Then
                        If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                            DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": La cellule ne doit pas être vide!"
                            e.Cancel = True

                        Else
                            'Réécriture chaîne character
                            Try
                                Dim Verif As Boolean = True
                                Dim strdbl As String = e.FormattedValue.ToString

                                Gestion_CelluleDbl(strdbl, Verif)

                                If Verif = False Then
                                    e.Cancel = True
                                    DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": La valeur n'est pas numérique"
                                Else
                                    DgvComb(e.ColumnIndex, e.RowIndex).Value = CDbl(strdbl)
                                End If
                            Catch Ex As Exception
                                e.Cancel = True
                                DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": La valeur doit être numérique et positive !"

                            End Try
                        End If
                    ElseIf res < 0.9 Then
                        e.Cancel = True
                        DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": La valeur de combinaison doit être supérieure ou égale à 0,90 !"
                    ElseIf res > 1.5 Then
                        e.Cancel = True
                        DgvComb.Rows(e.RowIndex).ErrorText = "Colonne n°" & (j + 1).ToString & ": La valeur de combinaison ne peut être supérieure à 1,50 !"
                    End If

            End Select

        Catch Ex As Exception
            MessageBox.Show("Module DgvComb_CellValidating" & Environment.NewLine &
                            "Erreur: " & Environment.NewLine &
                            Ex.Message, "Formulaire Charge - Onglet Combinaison",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    Private Sub Lecture_Combinaison(ByVal i As Integer, ByRef Verif As Boolean)
        ' Saves the grid as combination i, using Lecture_Charge's append-then-merge scheme keyed
        ' on the combination number. Each row becomes a Combinaison with Num i, the type chosen in
        ' CbCombinaison, a load case and a weight. Since every new entry has Num i, each older row
        ' of combination i takes the next new entry in order. For example, if combination 2 held
        ' two rows and the grid now has three, the first two overwrite them and the third stays
        ' appended.
        Dim j, col, lig As Integer
        Dim li1, li2 As Integer
        Dim p, M As Integer

        Try
            j = 0
            For lig = 0 To DgvComb.Rows.Count - 2
                Try
                    Dim Tmp As New Combinaison
                    Tmp.Num = i
                    ' Choice 0 gives Type 1 and choice 1 gives Type 3. With no choice, Type keeps
                    ' its initial value.
                    Select Case CbCombinaison.SelectedIndex
                        Case 0
                            Tmp.Type = 1
                        Case 1
                            Tmp.Type = 3
                    End Select
                    col = 0

                    Do
                        With DgvComb
                            Select Case col
                                Case 0
                                    ' An empty load-case cell reads as 0 through CInt, and
                                    ' Lecture_Cellule writes an empty weight as 0.
                                    Tmp.Charge = CInt(.Item(col, lig).Value)
                                Case 1
                                    Lecture_Cellule(DgvComb, col, lig, Tmp.Pond, Verif)

                            End Select
                        End With
                        col += 1
                    Loop Until col > 1

                    Combinaisons.Add(Tmp)

                    If j = 0 Then
                        li1 = Combinaisons.LastIndexOf(Tmp)
                        li2 = li1
                    Else
                        li2 = Combinaisons.LastIndexOf(Tmp)
                    End If

                    j += 1

                Catch ex As Exception
                    ' A row that throws is reported and skipped, Verif is left as it was, and the
                    ' other rows are still read.
                    MessageBox.Show("Erreur lors de la lecture des combinaisons renseignées - cellule colonne " & col.ToString & " ligne " & lig.ToString & Environment.NewLine &
                                    "Exception: " & ex.Message & Environment.NewLine &
                                    ex.StackTrace, "Module Lecture_Combinaison",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Next

            'Gestion modification valeur demandée par l'utilisateur dans le tableau
            p = 0

            ' As in Lecture_Charge, li1 of 0 means the list was empty before the read or no row
            ' was read. With nothing to merge, the count in lblCombNb is checked against a fresh
            ' Total_Combinaison. After BtnCombAjouter_Click the label holds Total + 1, so leaving
            ' a new, empty combination is refused until it gets rows or is deleted.
            If li1 = 0 Then
                With Aff

                    .Combinaison_ELU_ELS()
                    Total_Combinaison = CInt(Math.Max(.ELU, .ELScar))

                End With

                M = CInt(lblCombNb.Text)

                If M > Total_Combinaison Then
                    Verif = False

                    MessageBox.Show("Vérification lecture combinaison:" & Environment.NewLine &
                                    "Erreur: " & Environment.NewLine &
                                    "Vous devez renseigner les caractéristiques de la combinaison ou la supprimer avant de passer à la combinaison précédente.", "Formulaire Charge - Onglet Combinaison",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                End If

                Exit Sub
            End If

            With Combinaisons

                ' Only the entries that existed before the read are visited, and only those of
                ' combination i are overwritten.
                For l = 1 To .Count - j
                    If .Item(l - 1).Num = i Then
                        For c = li1 To (li2 - p)
                            If .Item(l - 1).Num = .Item(c).Num Then
                                .Item(l - 1).Charge = .Item(c).Charge
                                .Item(l - 1).Pond = .Item(c).Pond
                                .Item(l - 1).Type = .Item(c).Type

                                .RemoveAt(c)
                                p += 1
                                Exit For
                            End If
                        Next
                    End If
                Next
            End With

        Catch ex As Exception
            Verif = False

            MessageBox.Show("Module Lecture_Combinaison" & Environment.NewLine &
                            "Erreur: " & Environment.NewLine &
                            ex.Message, "Formulaire Charge - Onglet Combinaison",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        End Try


    End Sub

    '------------------------------------------------------------------------------------
    Private Sub BtnMoinsComb_Click(sender As Object, e As EventArgs) Handles BtnMoinsComb.Click
        Dim i, j As Integer
        Dim Verif As Boolean = True

        ' j is the combination count shown in lblCombNb, and i is the combination on display.
        j = CInt(lblCombNb.Text)

        i = CInt(LblComb.Text)

        If i = 1 Then Exit Sub

        ' The grid is saved under i before the view moves, and a failed read keeps the view where
        ' it is.
        Lecture_Combinaison(i, Verif)
        If Not Verif Then Exit Sub

        i -= 1
        LblComb.Text = i.ToString

        If i = 1 Then BtnMoinsComb.Visible = False

        Affichage_Comb(i)

        ' Plus comes back whenever a higher combination exists.
        If i < j Then BtnPlusComb.Visible = True

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub BtnPlusComb_Click(sender As Object, e As EventArgs) Handles BtnPlusComb.Click
        Dim p As Integer
        Dim Verif As Boolean = True

        ' p is the combination on display, and its grid is saved before the view moves.
        p = CInt(LblComb.Text)
        Lecture_Combinaison(p, Verif)
        If Not Verif Then Exit Sub

        p += 1

        ' Reaching Total_Combinaison hides Plus, and going past it returns with the label and grid
        ' unchanged. For example, with a total of 3 and combination 2 on display, p becomes 3,
        ' Plus hides and combination 3 is shown.
        If p = Total_Combinaison Then
            BtnPlusComb.Visible = False
        End If

        If p > Total_Combinaison Then
            Exit Sub
        End If

        LblComb.Text = p.ToString

        Affichage_Comb(p)

        If p > 1 Then BtnMoinsComb.Visible = True

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub DgvComb_DoubleClick(sender As Object, e As EventArgs) Handles DgvComb.DoubleClick
        'suppression ligne

        Dim r As Integer

        ' A double click on a cell selects no whole row: there is nothing to delete.
        If DgvComb.SelectedRows.Count = 0 Then Exit Sub
        r = DgvComb.SelectedRows(0).Index

        'suppression de la combinaison dans le tableau de combinaison
        Try
            Dim i, Comb, Charge As Integer
            Dim Pond As Double

            ' The stored row to remove is found by current combination number, load case and
            ' weight, with the weight compared exactly as a Double, and only the first match goes.
            ' Conversion failures are passed over, and the grid row is still removed afterwards.
            Comb = CInt(LblComb.Text)
            Charge = CInt(DgvComb(0, r).Value)
            Pond = CDbl(DgvComb(1, r).Value)

            For i = 1 To Combinaisons.Count
                If Combinaisons.Item(i - 1).Num = Comb AndAlso Combinaisons.Item(i - 1).Charge = Charge _
                    AndAlso Combinaisons.Item(i - 1).Pond = Pond Then
                    Combinaisons.RemoveAt(i - 1)
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try

        Try
            ' Any failure to remove the grid row is reported with the message below.
            DgvComb.Rows.RemoveAt(DgvComb.SelectedRows(0).Index)
        Catch ex As Exception
            MessageBox.Show("Suppression d'une ligne de combinaison" & Environment.NewLine _
                            & "Erreur: " & Environment.NewLine &
                            "Vous devez supprimer la combinaison.", "Formulaire Charge - Onglet Combinaison",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        End Try


    End Sub

    '------------------------------------------------------------------------------------
    Private Sub BtnCombAjouter_Click(sender As Object, e As EventArgs) Handles BtnCombAjouter.Click
        Dim i As Integer
        Dim Verif As Boolean = True

        i = CInt(LblComb.Text)
        ' The grid is saved under the number of the combination shown before the view switches.
        Lecture_Combinaison(i, Verif)

        If Not Verif Then Exit Sub

        ' The total is refreshed after the save, so the new number counts the grid just stored.
        With Aff
            Aff.Combinaison_ELU_ELS()
            Total_Combinaison = CInt(Math.Max(.ELU, .ELScar))
        End With

        ' The new number is one past the highest ELU or ELS number. It has no stored rows until
        ' Lecture_Combinaison reads it.
        i = Total_Combinaison + 1
        ' Both labels take the new number, so lblCombNb counts it, and Plus hides because this
        ' combination is the last. CbCombinaison keeps its choice, which becomes the new
        ' combination's type when it is read.
        LblComb.Text = i.ToString
        lblCombNb.Text = i.ToString
        BtnMoinsComb.Visible = True
        BtnPlusComb.Visible = False

        'initialisation tableau pondération combinaison
        DgvComb.Rows.Clear()
        DgvComb.RowCount = 1

        DgvComb.Item(0, 0).Value = 1

    End Sub

    '------------------------------------------------------------------------------------
    Private Sub BtnCombSupprimer_Click(sender As Object, e As EventArgs) Handles BtnCombSupprimer.Click
        Dim i, j As Integer

        Dim Verif As Boolean = True

        j = CInt(lblCombNb.Text)

        i = CInt(LblComb.Text)

        Dim l As Integer

        l = Combinaisons.RemoveAll(Function(Tmp) Tmp.Num = i)

        ' RemoveAll returns 0 only for a combination with no stored rows. The view steps back only
        ' when that combination is also the last, as after Ajouter. When rows were removed, the
        ' grid is emptied, so that no later reading stores them again.
        If l = 0 And i = j Then
            ' For example, with three combinations, Ajouter shows 4 with no stored rows, and
            ' deleting it brings both the view and the count back to 3.
            i = i - 1
            LblComb.Text = i.ToString
            lblCombNb.Text = i.ToString
            If i = 1 Then BtnMoinsComb.Visible = False

            Affichage_Comb(i)

            BtnPlusComb.Visible = False
        ElseIf l > 0 Then
            ' Leaving the current cell first takes the grid out of editing before its rows are
            ' cleared. Other combinations keep their numbers.
            DgvComb.CurrentCell = Nothing
            DgvComb.Rows.Clear()
            DgvComb.RowCount = 1
        End If

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub btnEffaceComb_Click(sender As Object, e As EventArgs) Handles btnEffaceComb.Click
        ' Drops every combination, takes the count from Aff.ELU alone, and resets the view to a
        ' single combination 1 with load case 1.
        Combinaisons.Clear()

        With Aff
            Aff.Combinaison_ELU_ELS()
            Total_Combinaison = .ELU
        End With

        BtnMoinsComb.Visible = False
        BtnPlusComb.Visible = False

        lblCombNb.Text = "1"
        LblComb.Text = "1"

        'Initialisation tableau réactionde combinaison
        DgvComb.Rows.Clear()
        DgvComb.RowCount = 1

        DgvComb.Item(0, 0).Value = 1

    End Sub


    '------------------------------------------------------------------------------------
    Private Sub btnCombinaisons_Click(sender As Object, e As EventArgs) Handles btnCombinaisons.Click

        ' Rebuilds every combination, shows combination 1, and puts the count the generator left
        ' in Total_Combinaison into lblCombNb.
        Generateur_Comb_Semel()

        LblComb.Text = "1"

        Affichage_Comb(1)

        ' nombre de combinaisons effectivement utilisées

        lblCombNb.Text = Total_Combinaison.ToString
    End Sub

    ''' <summary>
    ''' Rebuilds Combinaisons from the natures in Semel.Chge: 1 is permanent, 2 to 9 are
    ''' exploitation categories A to H, and 10 and 11 are climatic. Combination 1 is ELU (Type 1),
    ''' with G at 1.35, exploitation at 1.5, and climatic at 1.5, or at 1.5 times its _Neige factor
    ''' when exploitation exists. When both kinds exist, a second ELU combination lets the climatic
    ''' load lead. Characteristic ELS combinations (Type 3) follow the same pattern at 1.0.
    ''' </summary>
    Private Sub Generateur_Comb_Semel()

        'Génération automatique des combinaisons en fonction de la norme EC2-EC7 ou EC2-EC0

        Dim G_Exploit, G_Neige As Boolean
        G_Exploit = False
        G_Neige = False
        ' Indexed by Nature - 2, one ψ0 per category A to H (Nature 2 to 9): category E (Nature
        ' 6) uses 1.0, category H (Nature 9) uses 0.
        Dim _Exploit() As Double = {0.7, 0.7, 0.7, 0.7, 1.0, 0.7, 0.7, 0}
        ' Indexed by Nature - 10: 0.5 for Nature 10 and 0.7 for Nature 11.
        Dim _Neige() As Double = {0.5, 0.7}
        Dim Comb As Integer

        ' Generation starts from an empty list, so earlier entries and hand edits do not survive
        ' it.
        Combinaisons.Clear()

        'Existence d'une charge d'exploitation
        For Each Ch In Semel.Chge
            If Ch.Nature >= 2 And Ch.Nature <= 9 Then
                G_Exploit = True
                Exit For
            End If
        Next

        'Existence d'une charge climatique neige
        For Each Ch In Semel.Chge
            ' G_Neige is set by Nature 11 as well as by Nature 10.
            If Ch.Nature >= 10 And Ch.Nature <= 11 Then
                G_Neige = True
                Exit For
            End If
        Next

        'ELU STR - Charges permanentes
        Comb = 1
        ' Every permanent load enters combination 1 at 1.35.
        For Each Ch In Semel.Chge
            If Ch.Nature = 1 Then
                Dim Tmp As New Combinaison
                Tmp.Num = Comb
                Tmp.Charge = Ch.Num
                Tmp.Pond = 1.35

                Tmp.Type = 1
                Combinaisons.Add(Tmp)
                Tmp = Nothing
            End If
        Next


        'ELU STR - Charges d'exploitation

        For Each Ch In Semel.Chge
            ' Détermination des charges d'exploitation
            If Ch.Nature >= 2 And Ch.Nature <= 9 Then

                Dim Tmp As New Combinaison
                Tmp.Num = Comb
                Tmp.Charge = Ch.Num
                Tmp.Pond = 1.5

                Tmp.Type = 1
                Combinaisons.Add(Tmp)

                Tmp = Nothing

                G_Exploit = True
            End If
        Next

        ' Détermination des charges de type climatique
        If G_Neige = True Then

            ' For example, snow with an exploitation load present enters combination 1 at 1.5 ×
            ' 0.5 = 0.75, and at 1.5 without one.
            For Each Ch In Semel.Chge
                If Ch.Nature >= 10 And Ch.Nature <= 11 Then
                    Dim Tmp As New Combinaison
                    Tmp.Num = Comb
                    Tmp.Charge = Ch.Num
                    Tmp.Type = 1
                    Select Case Ch.Nature
                        Case 10
                            If G_Exploit Then
                                Tmp.Pond = 1.5 * _Neige(Ch.Nature - 10)
                            Else
                                Tmp.Pond = 1.5
                            End If

                        Case 11
                            If G_Exploit Then
                                Tmp.Pond = 1.5 * _Neige(Ch.Nature - 10)
                            Else
                                Tmp.Pond = 1.5
                            End If
                    End Select
                    Combinaisons.Add(Tmp)
                    Tmp = Nothing
                End If
            Next

        End If


        'ELU STR -Combinaison climatique Principale - Neige
        If G_Neige = True AndAlso
            G_Exploit = True Then

            ' Combination 2 repeats G at 1.35, with the climatic load leading at 1.5 and
            ' exploitation loads at 1.5 × ψ0.
            Comb += 1
            'Charges permanentes
            For Each Ch In Semel.Chge

                If Ch.Nature = 1 Then
                    Dim Tmp As New Combinaison
                    Tmp.Num = Comb
                    Tmp.Charge = Ch.Num
                    Tmp.Type = 1
                    Tmp.Pond = 1.35
                    Combinaisons.Add(Tmp)
                    Tmp = Nothing
                End If
            Next

            For Each Ch In Semel.Chge

                'total charge d'exploitation
                If Ch.Nature >= 2 AndAlso Ch.Nature <= 11 Then
                    Dim Tmp As New Combinaison
                    Tmp.Num = Comb
                    Tmp.Charge = Ch.Num
                    Tmp.Type = 1

                    If Ch.Nature <= 9 Then
                        ' Example: category A gives 1.5 × 0.7 = 1.05, and category E gives 1.5 ×
                        ' 1.0 = 1.5.
                        Tmp.Pond = 1.5 * _Exploit(Ch.Nature - 2)
                    Else
                        ' Climatic loads lead here at the full 1.5.
                        Tmp.Pond = 1.5
                    End If

                    Combinaisons.Add(Tmp)

                    Tmp = Nothing
                    G_Exploit = True

                End If
            Next
        End If

        ' Combinaision ELS Caracteristique - Charges permanentes
        Comb += 1
        ' The characteristic ELS combination takes the next number: 2 without the climatic-leading
        ' ELU combination, and 3 with it. Permanent and exploitation loads enter it at 1.0.
        For Each Ch In Semel.Chge
            If Ch.Nature = 1 Then
                Dim Tmp As New Combinaison
                Tmp.Num = Comb
                Tmp.Charge = Ch.Num
                Tmp.Pond = 1.0
                Tmp.Type = 3
                Combinaisons.Add(Tmp)

                Tmp = Nothing
            End If
        Next

        'ELS Caracteristique - charges d'exploitation

        For Each Ch In Semel.Chge
            If Ch.Nature >= 2 And Ch.Nature <= 9 Then
                Dim Tmp As New Combinaison
                Tmp.Num = Comb
                Tmp.Charge = Ch.Num
                Tmp.Pond = 1.0
                Tmp.Type = 3
                Combinaisons.Add(Tmp)

                Tmp = Nothing
            End If

        Next

        ' Détermination des charges de type climatique
        If G_Neige = True Then

            ' Climatic loads take their _Neige factor when exploitation exists and 1.0 otherwise,
            ' so snow enters at 0.5 alongside exploitation.
            For Each Ch In Semel.Chge
                ' Détermination des charges de type climatique
                If Ch.Nature >= 10 And Ch.Nature <= 11 Then
                    Dim Tmp As New Combinaison
                    Tmp.Num = Comb
                    Tmp.Charge = Ch.Num
                    Tmp.Type = 3
                    Select Case Ch.Nature
                        Case 10
                            If G_Exploit Then
                                Tmp.Pond = 1.0 * _Neige(Ch.Nature - 10)
                            Else
                                Tmp.Pond = 1.0
                            End If
                        Case 11
                            If G_Exploit Then
                                Tmp.Pond = 1.0 * _Neige(Ch.Nature - 10)
                            Else
                                Tmp.Pond = 1.0
                            End If
                    End Select
                    Combinaisons.Add(Tmp)

                    Tmp = Nothing
                End If
            Next

        End If
        'Combinaison ELS caracteristique - Neige principale
        If G_Neige = True AndAlso
            G_Exploit = True Then
            ' Builds the last combination, ELS with the climatic load leading: G and climatic
            ' loads at 1.0, and exploitation at its ψ0. Category A therefore enters at 0.7, and
            ' category H at 0 is still added as a row.
            Comb += 1
            'Charges permanentes
            For Each Ch In Semel.Chge
                If Ch.Nature = 1 Then
                    Dim Tmp As New Combinaison
                    Tmp.Num = Comb
                    Tmp.Charge = Ch.Num
                    Tmp.Type = 3
                    Tmp.Pond = 1.0
                    Combinaisons.Add(Tmp)
                    Tmp = Nothing
                End If

            Next

            For Each Ch In Semel.Chge
                ' Assignement de la charge Principale
                If Ch.Nature >= 2 AndAlso Ch.Nature <= 11 Then

                    Dim Tmp As New Combinaison
                    Tmp.Num = Comb
                    Tmp.Charge = Ch.Num
                    Tmp.Type = 3
                    If Ch.Nature <= 9 Then
                        Tmp.Pond = _Exploit(Ch.Nature - 2)
                    Else
                        Tmp.Pond = 1.0
                    End If
                    Combinaisons.Add(Tmp)

                    Tmp = Nothing

                    G_Exploit = True

                End If
            Next
        End If

        ' Total_Combinaison is refreshed so that btnCombinaisons_Click can show the count. The
        ' generator itself uses combination numbers 1 to 4 when both exploitation and climatic
        ' loads exist, and 1 and 2 otherwise.
        With Aff
            .Combinaison_ELU_ELS()
            Total_Combinaison = CInt(Math.Max(.ELU, .ELScar))
        End With

    End Sub

#End Region


#Region "Règles concernant la gestion du formulaire Charge"
    '------------------------------------------------------------------------------------
    Private Sub Tc1_Enter(sender As Object, e As EventArgs) Handles TC1.SelectedIndexChanged

        ' Handles SelectedIndexChanged. Opening the combination tab refreshes Total_Combinaison
        ' and shows it in lblCombNb when it is above 0; at 0 the label keeps its text.
        Select Case TC1.SelectedIndex

            'TC1 onglet charge
            Case 0

            Case 1

                DgvComb.EditMode = DataGridViewEditMode.EditOnEnter
                With Aff
                    .Combinaison_ELU_ELS()
                    Total_Combinaison = CInt(Math.Max(.ELU, .ELScar))

                End With
                If Total_Combinaison > 0 Then
                    lblCombNb.Visible = True
                    lblCombNb.Text = Total_Combinaison.ToString
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Leaving the charge tab reads DgvCharge into Semel.Chge, so the load-case bound of the
    ''' combination grid and the generator work on the loads as typed. The merge in Lecture_Charge
    ''' stops repeated reads from adding entries for case numbers already stored.
    ''' </summary>
    Private Sub Tc1_Deselecting(sender As Object, e As TabControlCancelEventArgs) Handles TC1.Deselecting
        Dim Msg As String = String.Empty
        Dim Verif As Boolean = True

        Select Case e.TabPageIndex
            'TC1 onglet charge
            Case 0
                Lecture_Charge(Verif)
                If Not Verif Then Exit Sub
        End Select
    End Sub
#End Region


End Class
