' Keeps the whole design state of a reinforced-concrete footing on piles in module-wide objects,
' and provides the routines that fill, check, report and store that state. Text-box handlers
' filter typed digits and decimal separators. A settings reader and a defaults routine load the
' shared objects. The report writer turns those objects into the hypotheses section of an RTF
' calculation note; on the way it calls the durability-cover routine, which rewrites the footing's
' cover values and appends warnings to the project. Saving writes an index file of generated names
' plus one XML file per shared object. Loading reads those names back and replaces each shared
' object with a new instance, the project object last.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports To_Rtf

Module General
    ''' <summary>
    ''' Every routine here reads and writes these instances directly rather than taking them as
    ''' arguments. DeSerializeSysKeys assigns new objects to these variables, so a reference copied
    ''' elsewhere before a load keeps pointing at the old data.
    ''' </summary>
    Public Semel As New clsSemelle
    Public Poto As New clsPoteau
    Public Pieu As New clsPieu
    Public Barrette As New clsBarrette
    Public bet As New clsBeton
    Public aci As New clsAcier
    Public Aff As New clsAffaire
    ''' <summary>
    ''' Each entry ties a combination number (Num) to a load number (Charge, counted from 1 over
    ''' Semel.Chge) with a factor (Pond). The note writer groups entries by Num to print one line
    ''' per combination.
    ''' </summary>
    Public Combinaisons As New List(Of Combinaison)


    ''' <summary>
    ''' Fonction retournant la cotangente d'un angle en radians
    ''' </summary>
    ''' <param name="A">Valeur en radians de l'angle</param>
    ''' <returns>Valeur Double</returns>
    ''' <remarks></remarks>
    Public Function Cotgt(ByVal A As Double) As Double
        ' Set to 0 first so that the Catch path also returns 0.
        Cotgt = 0
        Try
            Dim B, C As Double
            ' B is the remainder of A by π/2 and keeps the sign of A. C is that remainder in
            ' hundredths of a radian, truncated, so the cotangent is computed only when B is at
            ' least 0.02 rad. Example: A = π/4 gives B ≈ 0.785, C = 78 and a result of 1; A = π/2
            ' + 0.01 gives C = 1 and a result of 0; any negative A gives C ≤ 0 and so 0.
            B = A Mod (System.Math.PI / 2)
            C = System.Math.Truncate(B * 100)
            If (C > 1) Then
                Cotgt = 1 / System.Math.Tan(A)
            Else
                Cotgt = 0
            End If
        Catch ex As Exception
            ' Shown only if a step above throws; the function then returns the 0 set at the start.
            MessageBox.Show("erreur sur donnée angle", "Fonction cotangente", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Fonction controlant que le caractere entré par l'utilisateur est bien numerique
    ''' </summary>
    ''' <param name="keyAscii">Integer valeur numerique du caractere saisie</param>
    ''' <returns>Integer retourne la valeur numerique du caractere saisie si elle est numerique, 0 sinon</returns>
    ''' <remarks></remarks>
    Public Function checkAscii(ByVal keyAscii As Integer) As Integer
        ' Works on the absolute value, so a negative code is treated like its positive counterpart
        ' and the result is never negative. Backspace (8), comma (44) and digits 48 to 57 come
        ' back unchanged; every other code gives 0, which Gestion_Keypress reads as "reject the
        ' key". Example: 53 ('5') gives 53, 65 ('A') gives 0, -44 gives 44.
        checkAscii = System.Math.Abs(keyAscii)

        If (keyAscii < 0) Then
            If (System.Math.Abs(keyAscii) = 44) Then GoTo noErr
        End If

        If (System.Math.Abs(keyAscii) = 8) Then GoTo noErr 'backspace
        If (System.Math.Abs(keyAscii) = 44) Then GoTo noErr ' ,

        'Si la valeur numérique du caractere saisie est inferieure à 48(chiffre 0) ou supérieure à 57(chiffre 9)
        If (System.Math.Abs(keyAscii) < 48 Or System.Math.Abs(keyAscii) > 57) Then
            checkAscii = 0
        End If
' Reached by the GoTo jumps, with the return value still holding the absolute code.
noErr:
    End Function

    ''' <summary>
    ''' Decides, for one KeyPress, whether the typed character is kept; setting ee.Handled to True
    ''' stops the TextBox from inserting it. The characters &amp; é " ' ( - è _ ç à, found on the
    ''' digit keys of a French keyboard without Shift, are turned into 1 to 0 by appending the digit
    ''' to the text directly. When positif is True the '-' key yields '6'. When positif is False,
    ''' '-' falls through to checkAscii and is rejected, so this routine never lets a minus sign
    ''' through.
    ''' </summary>
    Public Sub Gestion_Keypress(ByRef ee As KeyPressEventArgs, _
                                ByVal text1 As TextBox, ByVal positif As Boolean, ByVal entier As Boolean)
        Dim KeyAscii As Integer
        Dim Selection_Texte As Boolean = False
        Dim textAComparer As String

        KeyAscii = Asc(ee.KeyChar)

        ' A full selection clears the box before any test, so the old text is lost even when the
        ' key that follows is rejected. An empty box also counts as fully selected (0 = 0), so a
        ' decimal separator can never be the first character typed.
        If text1.SelectionLength = text1.Text.Length Then
            text1.Clear()
            Selection_Texte = True
        End If

        ' A '.' is never inserted as typed. When decimals are allowed, the text was not just
        ' cleared and no separator is present yet, a ',' is appended at the end instead, so the
        ' box only ever holds ',' as separator.
        If KeyAscii = 46 Then 'Si caractère='.'
            If Not Selection_Texte Then
                If Not entier Then
                    textAComparer = text1.Text
                    If textAComparer.Contains(".") Then
                        ee.Handled = True
                        Exit Sub
                    ElseIf textAComparer.Contains(",") Then
                        ee.Handled = True
                        Exit Sub
                    End If
                    ' Writing Text directly does not consume the keystroke; Handled, set just
                    ' after this block, stops the '.' itself from being inserted as well.
                    text1.Text = text1.Text + ","
                    text1.SelectionStart = Len(text1.Text) + 1
                End If
            End If
            ee.Handled = True
        ElseIf KeyAscii = Asc(",") Then
            If Selection_Texte Then
                ee.Handled = True
                Exit Sub
            Else
                If entier Then
                    ee.Handled = True
                    Exit Sub
                Else
                    textAComparer = text1.Text
                    If textAComparer.Contains(".") Then
                        ee.Handled = True
                        Exit Sub
                    ElseIf textAComparer.Contains(",") Then
                        ee.Handled = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Appending with Text + digit always puts the digit at the end, whatever the caret
        ' position; the caret is then moved to the end to match.
        If KeyAscii = 38 Then 'lecture touche '1'
            text1.Text = text1.Text + "1"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = Asc("é") Then 'lecture touche '2'
            text1.Text = text1.Text + "2"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = 34 Then 'lecture touche '3'
            text1.Text = text1.Text + "3"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = 39 Then 'lecture touche '4'
            text1.Text = text1.Text + "4"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = 40 Then 'lecture touche '5'
            text1.Text = text1.Text + "5"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf positif Then 'lecture touche '-'
            If KeyAscii = 45 Then 'Signe moins
                text1.Text = text1.Text + "6"
                text1.SelectionStart = Len(text1.Text) + 1
                ee.Handled = True
                Exit Sub
            End If
        End If

        ' This second chain runs even after a key was handled above. A mapped character such as
        ' '&' then goes through checkAscii, gets 0, and Handled is set to True again, which
        ' changes nothing.
        If KeyAscii = Asc("è") Then 'lecture touche '7'
            text1.Text = text1.Text + "7"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = 95 Then 'lecture touche '8'
            text1.Text = text1.Text + "8"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = Asc("ç") Then 'lecture touche '9'
            text1.Text = text1.Text + "9"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        ElseIf KeyAscii = Asc("à") Then 'lecture touche '0'
            text1.Text = text1.Text + "0"
            text1.SelectionStart = Len(text1.Text) + 1
            ee.Handled = True
        Else
            ' Any other key is kept only when checkAscii returns non-zero, that is digits,
            ' backspace and comma. Example: 'a' (97) gives 0 and is blocked; '7' typed with Shift
            ' (55) passes.
            KeyAscii = checkAscii(KeyAscii)
            If KeyAscii = 0 Then ee.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True and clears the provider's message only when the text is non-empty and CDbl
    ''' converts it under the current culture. Otherwise it sets an error text on the box and
    ''' returns False.
    ''' </summary>
    Public Function GestionderreurTextbox(ByVal e As TextBox, ByRef ep1 As ErrorProvider) As Boolean
        Try
            If e.Text = "" Then
                ep1.SetError(e, "le champ n'a pas été renseigné!!")
                Return False
            ElseIf Not IsNumeric(CDbl(e.Text)) Then
                ep1.SetError(e, "le champ n'est pas une valeur numérique !!")
                Return False
            Else
                ep1.SetError(e, "")
                Return True
            End If
        Catch ex As Exception
            ep1.SetError(e, ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads a settings file with a fixed line layout into Aff, Semel, Poto, Pieu and Barrette.
    ''' Lines are taken by position only, so adding or removing a line in the file shifts every
    ''' later value. Counting the ReadLine calls: the first two lines are skipped; the 3rd to 6th
    ''' are taken whole; the 7th gives two words; the 8th, 10th, 12th and 19th are skipped; and the
    ''' 9th, 11th, 13th to 18th and 20th to 22nd each give their first word. Verif is only ever set
    ''' to False, on an exception, so it reports a failure only if the caller set it to True
    ''' beforehand.
    ''' </summary>
    Public Sub Lecture_fichier_Ini(ByVal filename As String, ByRef Verif As Boolean)

        Dim reader As StreamReader = Nothing
        Dim tempo As String
        ' Shared by every LectureGen call below, so an entry not written by the current line still
        ' holds a word from an earlier line.
        Dim tag(20) As String
        Try
            ' Any exception jumps to the Catch and leaves the values already assigned in place, so
            ' a bad file can load partly. This includes a missing file or a word that cannot be
            ' converted to the type of the property it is assigned to.
            reader = File.OpenText(filename)
            'Lecture fichier INI;Lecture Ligne 1 à 3
            tempo = reader.ReadLine
            tempo = reader.ReadLine
            tempo = reader.ReadLine
            ' Names are taken whole, as the paths, so they keep their case and spaces.
            Aff.Redacteur = tempo

            'lecture ligne 4 à 5
            tempo = reader.ReadLine
            Aff.Chantier = tempo

            'lecture ligne 6 à 7
            tempo = reader.ReadLine
            Aff.msgResult = tempo
            tempo = reader.ReadLine
            Aff.msgData = tempo

            'lecture ligne 8
            tempo = reader.ReadLine
            ' i_result and i_data take the first and second words of the 7th line, already
            ' lowercased and with their first '.' turned into ',' by LectureGen.
            LectureGen(tempo, tag)
            With Aff
                .i_result = tag(1)
                .i_data = tag(2)
            End With

            'lecture ligne 9 à 10
            tempo = reader.ReadLine
            tempo = reader.ReadLine
            LectureGen(tempo, tag)
            With Aff
                .Reco_Fr = tag(1)
            End With

            'lecture ligne 11 à 12
            tempo = reader.ReadLine
            tempo = reader.ReadLine
            LectureGen(tempo, tag)
            With Aff
                .Editeur = tag(1)
            End With

            'lecture ligne 13 à 19
            tempo = reader.ReadLine
            ' The 13th to 18th lines feed debordPieu, debordPoteau, enrminInf, enrminLatSup,
            ' stminConf and stMaxConf, in that order. The note writer overwrites debordPieu when
            ' the EN 1536 option is set.
            With Semel
                tempo = reader.ReadLine
                LectureGen(tempo, tag)
                .debordPieu = tag(1)
                tempo = reader.ReadLine
                LectureGen(tempo, tag)
                .debordPoteau = tag(1)
                tempo = reader.ReadLine
                LectureGen(tempo, tag)
                .enrminInf = tag(1)
                tempo = reader.ReadLine
                LectureGen(tempo, tag)
                .enrminLatSup = tag(1)
                tempo = reader.ReadLine
                LectureGen(tempo, tag)
                .stminConf = tag(1)
                tempo = reader.ReadLine
                LectureGen(tempo, tag)
                .stMaxConf = tag(1)
            End With

            'lecture ligne 20 à 23
            tempo = reader.ReadLine
            tempo = reader.ReadLine
            LectureGen(tempo, tag)
            ' The three amorce values read here are added into the drawing size when the note
            ' writer draws the geometry.
            Poto.amorce = tag(1)
            tempo = reader.ReadLine
            LectureGen(tempo, tag)
            Pieu.amorce = tag(1)
            tempo = reader.ReadLine
            LectureGen(tempo, tag)
            Barrette.amorce = tag(1)

        Catch ex As Exception
            MessageBox.Show("Erreur lors de la lecture du fichier: " + Environment.NewLine +
                            "Exception: " + ex.Message + ex.StackTrace, "General: Module lecture fichier ini", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Verif = False
        Finally
            ' The reader is closed on both paths; it is still Nothing when OpenText itself failed.
            If reader IsNot Nothing Then
                reader.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Splits ligne, lowercased and trimmed, into words in mots(1), mots(2) and so on; a run of
    ''' spaces counts as one. Entries past the last word keep their old values, and mots(0) is not
    ''' written. At most 15 words fit in w. Example: "  Ab  1.5 2 " gives "ab", "1,5", "2".
    ''' </summary>
    Private Sub LectureGen(ByVal ligne As String, ByRef mots() As String)

        Dim w(15) As Integer
        Dim Lligne, wpos, j As Integer
        Dim str As String

        ligne = LCase(ligne)
        ligne = Trim(ligne)

        mots(1) = Left(ligne, 1)

        Lligne = Len(ligne)

        wpos = 0
        w(1) = 1
        mots(1) = ligne

        ' Each pass cuts mots(wpos) at its first space, leaving the head in mots(wpos) and the
        ' trimmed tail in mots(wpos + 1) for the next pass. The loop stops on the first piece with
        ' no space, so wpos ends as the number of words. Example: "ab 1.5 2" gives "ab" | "1.5 2"
        ' on pass 1, "1.5" | "2" on pass 2, then no space on pass 3, with wpos = 3.
        Do
            wpos = wpos + 1
            j = InStr(1, mots(wpos), " ")
            ' w only records each word's space position for the loop's stop test; its values are
            ' not read after the loop.
            w(wpos) = j
            str = mots(wpos)
            If j <> 0 Then
                mots(wpos) = Left(str, j - 1)
                ' Lligne is the length of the text still to split, so Right takes everything after
                ' the first space.
                mots(wpos + 1) = Right(str, Lligne - j)
                mots(wpos + 1) = Trim(mots(wpos + 1))
                Lligne = Len(mots(wpos + 1))
            End If
        Loop Until w(wpos) = 0

        'Echange des "."
        For Lligne = 0 To wpos
            ' Only the first '.' of each word becomes ','; "1.2.3" gives "1,2.3". The loop stops
            ' at wpos, so stale entries above it are left as they were.
            j = InStr(1, mots(Lligne), ".")
            If j <> 0 Then
                Mid(mots(Lligne), j) = ","
            End If
        Next
        w = Nothing
    End Sub

    ''' <summary>
    ''' Procédure permettant de définir quelques paramètres utilisés par défaut lors du démarrage du logiciel
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Variables_generales()

        'initialisation des variables de l'affaire
        With Aff
            ' The data and result folders default to subfolders of the current working directory,
            ' without a trailing backslash. DeSerializeData compares Racine plus "\" against
            ' msgData.
            .msgData = IO.Directory.GetCurrentDirectory.ToString + "\Data"
            .msgResult = IO.Directory.GetCurrentDirectory.ToString + "\Note_de_calcul"
            .i_data = 1
            .i_result = 1
            .Redacteur = "Bureau_Etudes"
            .Chantier = "A_définir"
            .Reco_Fr = False
            .Editeur = 1
        End With

        'initialisation des variables du béton
        With bet
            ' With Classe = 1 the note prints the cement class as "N" (0 gives S, 1 N, 2 R).
            ' Ciment = 2 means Determination_Enrobage does not apply its Ciment = 1 reduction with
            ' these defaults.
            .fck = 25
            .γcd = 1.5
            .γca = 1.2
            .Classe = 1
            .Ciment = 2
        End With

        'initialisation des variables de l'acier
        With aci
            ' classe = 2 prints as ductility "B" in the note (1 A, 2 B, 3 C).
            .γsd = 1.15
            .γsa = 1.0
            .fyk = 500
            .classe = 2
            'initialisation des variables des armatures
            If .Ha_Lg.Count = 0 Then
                ' The lists are filled only when empty, so calling this routine again keeps any
                ' bar selection already made. The entries carry no labels, so each flag's position
                ' alone ties it to the bar size noted beside it. Ha_Lg gets ten flags, with the
                ' first and last set to False.
                .Ha_Lg.Clear()
                .Ha_Lg.Add(False)
                .Ha_Lg.Add(True) 'Ha 10   
                .Ha_Lg.Add(True) 'Ha 12   
                .Ha_Lg.Add(True) 'Ha 14   
                .Ha_Lg.Add(True) 'Ha 16   
                .Ha_Lg.Add(True) 'Ha 20   
                .Ha_Lg.Add(True) 'Ha 25   
                .Ha_Lg.Add(True) 'Ha 32   
                .Ha_Lg.Add(True) 'Ha 40  
                .Ha_Lg.Add(False)   'Ha 50
            End If

            If .Ha_Tr.Count = 0 Then
                ' Same fill-once rule. Ha_Tr gets eight positions, sizes 6 to 25, with the first
                ' four set to True.
                .Ha_Tr.Clear()
                .Ha_Tr.Add(True) 'Ha 6  
                .Ha_Tr.Add(True) 'Ha 8
                .Ha_Tr.Add(True) 'Ha 10
                .Ha_Tr.Add(True) 'Ha 12
                .Ha_Tr.Add(False) 'Ha 14
                .Ha_Tr.Add(False) 'Ha 16
                .Ha_Tr.Add(False) 'Ha 20
                .Ha_Tr.Add(False) 'Ha 25
            End If

        End With

        'mise à faux du calcul
        With Semel
            .Defini = False
        End With

        'initialisationd de la durée de vie de la structure
        With Aff
            ' Duree codes: 0, 1, 2 and 3 print as 10, 25, 50 and 100 years in the note. With code
            ' 2, Initialisation_Struct keeps structural class 4 unchanged.
            .Duree = 2 '50 ans
        End With
    End Sub

    ''' <summary>
    ''' Procédure générale d'écriture des hypothèses utilisées pour le dimensionnement de la semelle
    ''' </summary>
    ''' <param name="rtf">Espace de travail pour note de calcul</param>
    ''' <remarks></remarks>
    Public Sub Ecriture_Hypothese_Note_de_calcul(ByRef rtf As RtfAnsiTextWriter)
        ' Writes section 1 of the calculation note from the shared objects in a fixed order: title
        ' and header, codes, geometry with a drawing, materials, environment and cover, the load
        ' table, and the combination lists. It also changes shared state. With the EN 1536 option
        ' it overwrites Semel.debordPieu. With computed cover it runs Determination_Enrobage,
        ' which rewrites enrLat, enrSup and enrInf. It appends warnings to Aff.msg_Avertiss, which
        ' nothing here clears, so a second run adds them again.
        Dim fa As Boolean = True
        ' titre_rdm is reused as scratch text throughout. Wherever a Select Case below matches no
        ' value, the string from its previous use is written again.
        Dim titre_rdm As String
        Dim signe As String

        ' The hypotheses text and the load table form one RTF group, closed by WriteEndGroup
        ' before the combinations open a second one; these calls must stay paired.
        rtf.WriteStartGroup()

        'écriture titre note de calcul
        rtf.NewParagraph(RtfAnsiTextWriter.Align.Center)
        rtf.Bold = True
        rtf.FontSize = 18
        rtf.Underline = True
        With Semel
            ' Only types 1 to 4 give a title; any other value leaves the centred title line empty.
            Select Case .type
                Case 1
                    rtf.WriteString("Dimensionnement d'une semelle en béton armé sur un pieu suivant " &
                                    "l'Eurocode 2")
                Case 2
                    rtf.WriteString("Dimensionnement d'une semelle en béton armé sur deux pieux suivant " &
                                    "l'Eurocode 2")
                Case 3
                    rtf.WriteString("Dimensionnement d'une semelle en béton armé sur deux barrettes suivant " &
                                    "l'Eurocode 2")
                Case 4
                    rtf.WriteString("Dimensionnement d'une semelle en béton armé sur quatre pieux suivant " &
                                    "l'Eurocode 2")
            End Select

        End With
        rtf.NewLine()
        ' Bold, size and underline stay in effect until changed, so each heading sets them and
        ' resets them right after its text.
        rtf.Bold = False
        rtf.FontSize = 9
        rtf.Underline = False
        rtf.NewParagraph(RtfAnsiTextWriter.Align.Left)
        rtf.WriteString("Note de calcul du : ")
        ' Now is converted to a string in the current culture, and its '/', ' ' and ':' become
        ' '_', so the printed date depends on the machine's regional settings.
        titre_rdm = Mise_en_Forme_date(DateTime.Now)
        rtf.WriteString(titre_rdm)
        rtf.NewLine()
        rtf.WriteString("Rédacteur : " + Aff.Redacteur)
        rtf.NewLine()
        rtf.WriteString("Chantier : " + Aff.Chantier)
        rtf.NewLine()
        rtf.WriteString("Logiciel : Semelle BA sur pieux -  version " &
                        My.Application.Info.Version.ToString + "   2004 - " + DateTime.Now.Year.ToString)
        rtf.NewLine()
        rtf.NewLine()

        'écriture titre 1 - Rappel des hypothèses
        rtf.FontSize = 12
        rtf.Bold = True
        rtf.Underline = True
        rtf.WriteString("1 - Rappel des hypothèses")
        rtf.Bold = False
        rtf.Underline = False
        rtf.NewLine()
        rtf.FontSize = 9
        rtf.NewLine()

        'écriture texte titre 1-1 Codes de calcul
        rtf.FontSize = 10
        rtf.Underline = True
        rtf.WriteString("1 - 1 Codes de calcul")
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.WriteString("-  EN 1992-1-1 d'octobre 2005 et annexe nationale ")
        rtf.NewLine()
        With Semel
            ' Only types 1 and 2 add a method line, and for type 2 method 1 writes nothing. Types
            ' 3 and 4 get only the EN 1992-1-1 line above.
            Select Case .type
                Case 1
                    Select Case .Methode_de_Calcul
                        Case 1
                            rtf.WriteString("-  Modélisation en bielle comprimée suivant article " &
                                            "6.5 de l'EN 1992-1-1.")
                            rtf.NewLine()
                        Case 2
                            rtf.WriteString("-  Recommandations professionnelles françaises.")
                            rtf.NewLine()
                        Case 3
                            rtf.WriteString("-  Calcul suivant ferraillage type.")
                            rtf.NewLine()
                    End Select
                Case 2
                    Select Case .Methode_de_Calcul
                        Case 1

                        Case 2
                            rtf.WriteString("-  Recommandations professionnelles françaises")
                            rtf.NewLine()
                    End Select
            End Select
        End With
        rtf.NewLine()
        'écriture texte titre 1-2 Géométrie
        rtf.FontSize = 10
        rtf.Underline = True
        rtf.WriteString("1 - 2 Caractéristiques géométriques de la semelle")
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        With Semel
            Select Case .type
                Case 1
                    titre_rdm = "Semelle sur 1 pieu"
                Case 2
                    titre_rdm = "Semelle sur 2 pieux"
                Case 3
                    titre_rdm = "Semelle sur 2 barettes"
                Case 4
                    titre_rdm = "Semelle sur 4 pieux"
            End Select
            ' If type is outside 1 to 4, titre_rdm still holds the formatted date from the header,
            ' and that is what is written here.
            rtf.WriteString(titre_rdm)
            rtf.NewLine()
            With Poto
                ' Dimensions are stored in metres and printed in centimetres. A CoffragePoteau
                ' value other than 1 to 3 writes no column line.
                Select Case .CoffragePoteau
                    Case 1
                        rtf.WriteString(" - poteau centré carré de coté  = " + (.px * 100).ToString("#,##0.0") + " cm ")
                        rtf.NewLine()
                    Case 2
                        rtf.WriteString(" - poteau centré rectangulaire de coté X = " + (.px * 100).ToString("#,##0.0") +
                                        " cm et côté Y = " + (.py * 100).ToString("#,##0.0") + " cm ")
                        rtf.NewLine()
                    Case 3
                        rtf.WriteString(" - poteau centré circulaire de diamètre Ø = " + (.px * 100).ToString("#,##0.0") + " cm")
                        rtf.NewLine()
                End Select
            End With
            rtf.WriteString(" - semelle de dimension de coté X = " + (.bx * 100).ToString("#,##0.0") +
                            " cm et côté Y = " + (.by * 100).ToString("#,##0.0") +
                            " cm - hauteur = " + (.h * 100).ToString("#,##0.0") + " cm.")
            rtf.NewLine()

            Select Case .type
                Case 1
                    ' The "#0" format rounds the pile diameter to whole centimetres; spacings are
                    ' printed in metres with two decimals.
                    titre_rdm = " - pieu de diamètre " + (Pieu.Øpieu * 100).ToString("#0") + " cm."
                Case 2
                    titre_rdm = " - pieux de diamètre " + (Pieu.Øpieu * 100).ToString("#0") +
                                " cm - Entraxe entre pieux: " + Pieu.pieuLx.ToString("#0.00") + " m."
                Case 3
                    titre_rdm = " - barrette de dimension de coté X = " + (Barrette.Bar_x * 100).ToString("#,##0.0") +
                                " cm et côté Y = " + (Barrette.Bar_y * 100).ToString("#,##0.0") +
                               " cm - Entraxe entre barettes : " + Barrette.Bar_L.ToString("#0.00") + " m."
                Case 4
                    titre_rdm = " - pieux de diamètre " + (Pieu.Øpieu * 100).ToString("#0") +
                                " cm - Entraxe entre pieux suivant X: " + Pieu.pieuLx.ToString("#0.00") +
                                " m et suivant Y: " + Pieu.pieuLy.ToString("#0.00") + " m."
            End Select
            rtf.WriteString(titre_rdm)
            rtf.NewLine()

            ' With the option set, debordPieu is recomputed from the pile diameter and stored back
            ' into Semel, replacing the value from the settings file. A diameter up to 1 m gives
            ' 0.10 m, up to 1.5 m gives 10 % of the diameter (Ø 1.2 m gives 0.12 m, printed as 12
            ' cm), and above that gives 0.15 m. Pieu.Øpieu is used for every type, barrettes
            ' included.
            If .Tolerance_implantationEN1536 Then
                'calcul du débord semelle/pieu suivant EN 1536
                Select Case Pieu.Øpieu
                    Case Is <= 1
                        .debordPieu = 0.1
                    Case Is <= 1.5
                        .debordPieu = 0.1 * Pieu.Øpieu
                    Case Is > 1.5
                        .debordPieu = 0.15
                End Select
                titre_rdm = "Suivant EN1536 et la NF P94262, la tolérance d'implantation est égale à " +
                            (.debordPieu * 100).ToString("#0") + " cm."
            Else

                titre_rdm = "Débord imposé par le projeteur: égal à " + (.debordPieu * 100).ToString("#0") +
                            " cm."
            End If

            rtf.WriteString(titre_rdm)
            rtf.NewLine()

            'écriture de la géométrie EN FR
            'chargement des données relatives au dessin de la semelle
            Dim Geometry As System.Drawing.Image
            Dim rectGraph As Graphics
            Dim width, height As Integer
            Dim zoomY As Double
            Dim Largeur_Dessin As Double
            Try
                ' Draws on the resource image. The form's routine draws through rectGraph with a
                ' vertical scale of zoomY pixels per metre. The image is then saved to test2.bmp
                ' in the working folder, inserted into the RTF from the in-memory bitmap, and the
                ' file is deleted.
                Geometry = My.Resources.Test815x315
                rectGraph = Graphics.FromImage(Geometry)

                height = 315
                width = 815

                'Determination des limites du dessin
                With Semel
                    ' Largeur_Dessin sums, in metres, a 0.3 m margin at each end, the column
                    ' amorce, the footing height and the pile or barrette amorce. Example: amorces
                    ' of 0.5 m and 0.4 m with h = 0.8 m give 2.3 m, and zoomY = 315 × 0.75 / 2.3 ≈
                    ' 102.7 px/m, so the drawing fills three quarters of the image height. A type
                    ' outside 1 to 4 leaves the sum at 0, and the Double division then gives
                    ' infinity rather than throwing.
                    Select Case .type
                        Case 1, 2, 4
                            Largeur_Dessin = 0.3 + Poto.amorce + .h + Pieu.amorce + 0.3
                        Case 3
                            Largeur_Dessin = 0.3 + Poto.amorce + .h + Barrette.amorce + 0.3
                    End Select
                End With
                zoomY = (height * 0.75) / Largeur_Dessin

                frmDonnees.Affichage_Dessin_Geometrie(rectGraph, 2, width, height, zoomY, Largeur_Dessin)
                Geometry.Save(IO.Path.Combine(IO.Directory.GetCurrentDirectory.ToString, "test2.bmp")) ' GDI+ ne suit pas MONO_IOMAP
                rectGraph.Dispose()

                rtf.InsertImage(Geometry)
                Geometry.Dispose()
                My.Computer.FileSystem.DeleteFile(IO.Directory.GetCurrentDirectory.ToString + "\test2.bmp")
            Catch exd As Exception
                titre_rdm = "Le logiciel n'a pas pu charger l'image de la géométrie." + Environment.NewLine +
                            "Erreur: " + exd.Message + exd.StackTrace + Environment.NewLine +
                            "Note de calcul sans image"
                ' The button the user picks is not read; in every case writing continues and the
                ' note has no drawing.
                MessageBox.Show(titre_rdm, "Calcul Semelle Sur Pieux Suivant EC2", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning)
            End Try

        End With
        rtf.NewLine()

        'écriture texte titre 1-3 Matériaux
        rtf.FontSize = 10
        rtf.Underline = True
        rtf.WriteString("1 - 3 Données sur les matériaux")
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.WriteString("-  Béton :")
        rtf.NewLine()
        rtf.WriteString("   ● fck : " + bet.fck.ToString + " MPa")
        rtf.NewLine()
        ' dg is stored in metres and printed in millimetres; fck and fyk are printed as stored, in
        ' MPa.
        rtf.WriteString("   ● Ø granulat :  " + (bet.dg * 1000).ToString + " mm")
        rtf.NewLine()
        ' Classe 0, 1 and 2 print as S, N and R; any other value reprints the previous titre_rdm.
        Select Case bet.Classe
            Case 0
                titre_rdm = "S"
            Case 1
                titre_rdm = "N"
            Case 2
                titre_rdm = "R"
        End Select
        rtf.WriteString("   ● Classe ciment : " + titre_rdm)
        rtf.NewLine()
        rtf.WriteString("-  Armatures à haute adhérence conforme EN 10080 :")
        rtf.NewLine()
        rtf.WriteString("   ● fyk : " + aci.fyk.ToString + " MPa ")
        rtf.NewLine()
        rtf.WriteString("   ● classe ductilité : ")
        Select Case aci.classe
            Case 1
                titre_rdm = "A"
            Case 2
                titre_rdm = "B"
            Case 3
                titre_rdm = "C"
        End Select
        rtf.WriteString(titre_rdm)
        rtf.NewLine()
        rtf.NewLine()

        'écriture texte titre 1-4 Autres données
        rtf.FontSize = 10
        rtf.Underline = True
        rtf.WriteString("1 - 4 Autres données")
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()

        With Semel
            ' Enrobage False means the cover is derived from the exposure classes and the service
            ' life. True means the user's enrInf, enrSup and enrLat are printed as given and only
            ' checked.
            If Not .Enrobage Then
                rtf.WriteString("-  Environnement : ")
                rtf.NewLine()
                rtf.WriteString("   ● Durée d'utilisation : ")
                ' Duree codes 0 to 3 print 10, 25, 50 and 100 years. Any other code writes neither
                ' a value nor a line break, so the classification label follows on the same line.
                Select Case Aff.Duree
                    Case 0
                        rtf.WriteString("10 ans")
                        rtf.NewLine()
                    Case 1
                        rtf.WriteString("25 ans")
                        rtf.NewLine()
                    Case 2
                        rtf.WriteString("50 ans")
                        rtf.NewLine()
                    Case 3
                        rtf.WriteString("100 ans")
                        rtf.NewLine()
                End Select
                titre_rdm = ""

                rtf.WriteString("   ● Classement : ")

                ' Each selected class adds a space and its code, so several can be listed; XC2
                ' with XF1 gives " XC2 XF1". No selected class gives "Sans Objet".
                If .XD1 Then
                    titre_rdm = " XD1"
                End If

                If .XD2 Then
                    titre_rdm = titre_rdm + " XD2"
                End If
                If .XD3 Then
                    titre_rdm = titre_rdm + " XD3"
                End If

                If .XS1 Then
                    titre_rdm = titre_rdm + " XS1"
                End If

                If .XS2 Then
                    titre_rdm = titre_rdm + " XS2"
                End If

                If .XS3 Then
                    titre_rdm = titre_rdm + " XS3"
                End If

                If .XC1 Then
                    titre_rdm = titre_rdm + " XC1"
                End If

                If .XC2 Then
                    titre_rdm = titre_rdm + " XC2"
                End If

                If .XC3 Then
                    titre_rdm = titre_rdm + " XC3"
                End If

                If .XC4 Then
                    titre_rdm = titre_rdm + " XC4"
                End If

                If .XF1 Then
                    titre_rdm = titre_rdm + " XF1"
                End If
                If .XF2 Then
                    titre_rdm = titre_rdm + " XF2"
                End If
                If .XF3 Then
                    titre_rdm = titre_rdm + " XF3"
                End If
                If .XF4 Then
                    titre_rdm = titre_rdm + " XF4"
                End If

                If .XA1 Then
                    titre_rdm = titre_rdm + " XA1"
                End If
                If .XA2 Then
                    titre_rdm = titre_rdm + " XA2"
                End If
                If .XA3 Then
                    titre_rdm = titre_rdm + " XA3"
                End If

                If titre_rdm = "" Then
                    titre_rdm = "Sans Objet"
                End If

                rtf.WriteString(titre_rdm)
                rtf.NewLine()

                ' Called between printing the classes and printing the cover, so the value written
                ' just below is the one just computed. It also appends any concrete-strength
                ' warnings to Aff.msg_Avertiss.
                Determination_Enrobage()
                rtf.WriteString("-  Enrobage nominal durabilité (sans prise en compte de l'adhérence) : " +
                                (.enrLat * 100).ToString("0.0") + " cm.")
                rtf.NewLine()
                rtf.WriteString("   Ces valeurs d'enrobage sont théoriques et seront confirmées une fois les diamètres des barres HA validés.")
                rtf.NewLine()
            Else
                rtf.WriteString("-  Environnement : aucune classe d'exposition n'a été renseignée. Enrobage forcé.")
                rtf.NewLine()
                rtf.WriteString("   Enrobage inférieur : " + (.enrInf * 100).ToString("0.0") +
                                " cm -  Enrobage supérieur : " + (.enrSup * 100).ToString("0.0") +
                                " cm - Enrobage latéral : " + (.enrLat * 100).ToString("0.0") + " cm.")
                rtf.NewLine()
                ' Forced cover is only checked, never raised. Without blinding concrete an enrInf
                ' under 0.065 m adds a warning; with it the limit is 0.03 m. fa is True, so the
                ' ElseIf amounts to BetonProprete being True. Example: enrInf = 0.05 without
                ' blinding adds a warning quoting 50mm.
                If Not .BetonProprete Then
                    If .enrInf < 0.065 Then
                        titre_rdm = "Durabilité: suivant l'article 4.4.1.3(4) de l'EN1992-1-1, l'enrobage inférieur doit être supérieur ou égal à 65mm et le projet ne prévoit qu'un enrobage de" +
                                    (.enrInf * 1000).ToString("#0") + "mm."
                        Aff.msg_Avertiss.Add(titre_rdm)
                    End If

                ElseIf .BetonProprete = fa Then
                    If .enrInf < 0.03 Then
                        titre_rdm = "Durabilité: suivant l'article 4.4.1.3(4) de l'EN1992-1-1, l'enrobage inférieur doit être supérieur ou égal à 30mm et le projet ne prévoit qu'un enrobage de" +
                                    (.enrInf * 1000).ToString("#0") + "mm."
                        Aff.msg_Avertiss.Add(titre_rdm)
                    End If
                End If
            End If
            ' This sentence is written in both cover modes.
            If .BetonProprete Then
                rtf.WriteString("   Mise en oeuvre d'un béton de propreté sous la semelle de fondation.")
                rtf.NewLine()
            Else
                rtf.WriteString("   Pas de béton de propreté sous la semelle de fondation, le béton est coulé à même le sol.")
                rtf.NewLine()
            End If
        End With
        rtf.NewLine()

        'écriture texte titre 1-5 chargement

        rtf.FontSize = 10
        rtf.Underline = True
        rtf.WriteString("1 - 5 Chargement")
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.NewLine()

        rtf.Italic = True
        rtf.Underline = True
        rtf.WriteString("-  Cas de charge appliqué à la semelle de fondation :")
        rtf.Italic = False
        rtf.Underline = False
        rtf.NewLine()

        ' Header row of eight cells: case, nature, then N, Mx, My, Mz, Vx and Vy. Each column's
        ' DeclareCell arguments are repeated identically in the data rows below so that the
        ' columns line up.
        rtf.NewParagraph()
        rtf.BeginRow(70, 70, 70, 70, 70)

        rtf.DeclareCell(600, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Cas")
        rtf.EndCell()
        rtf.DeclareCell(1600, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Nature")
        rtf.EndCell()
        rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("N  " + Environment.NewLine + "(kN)")
        rtf.EndCell()
        rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Mx  " + Environment.NewLine + "(kN.m)")
        rtf.EndCell()
        rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("My  " + Environment.NewLine + "(kN.m)")
        rtf.EndCell()
        rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Mz  " + Environment.NewLine + "(kN.m)")
        rtf.EndCell()
        rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Vx  " + Environment.NewLine + "(kN)")
        rtf.EndCell()
        rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Vy  " + Environment.NewLine + "(kN)")
        rtf.EndCell()
        rtf.EndRow()

        With Semel
            ' One row per load in Semel.Chge, in list order; Item(i - 1) turns the 1-based counter
            ' into the list index.
            For i As Integer = 1 To .Chge.Count
                With .Chge
                    rtf.BeginRow(70, 70, 70, 70, 70)

                    rtf.DeclareCell(600, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString(.Item(i - 1).Num.ToString)
                    rtf.EndCell()
                    ' Nature codes 1 to 11 map to permanent, the "Exploit. Cat." labels A to H,
                    ' snow and wind. An unknown code repeats the previous titre_rdm.
                    Select Case .Item(i - 1).Nature
                        Case 1
                            titre_rdm = "Permanente"
                        Case 2
                            titre_rdm = "Exploit. Cat. A"
                        Case 3
                            titre_rdm = "Exploit. Cat. B"
                        Case 4
                            titre_rdm = "Exploit. Cat. C"
                        Case 5
                            titre_rdm = "Exploit. Cat. D"
                        Case 6
                            titre_rdm = "Exploit. Cat. E"
                        Case 7
                            titre_rdm = "Exploit. Cat. F"
                        Case 8
                            titre_rdm = "Exploit. Cat. G"
                        Case 9
                            titre_rdm = "Exploit. Cat. H"
                        Case 10
                            titre_rdm = "Neige"
                        Case 11
                            titre_rdm = "Vent"
                    End Select
                    rtf.DeclareCell(1600, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString(titre_rdm)
                    rtf.EndCell()
                    rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    ' Forces and moments are multiplied by 1000 to match the kN and kN.m headers,
                    ' so they are stored in units 1000 times larger; N = 0.25 prints as 250.0,
                    ' with the culture's decimal sign. Hx and Hy fill the Vx and Vy columns.
                    rtf.WriteString((.Item(i - 1).N * 1000).ToString("#,##0.0"))
                    rtf.EndCell()
                    rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString((.Item(i - 1).Mx * 1000).ToString("#,##0.0"))
                    rtf.EndCell()
                    rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString((.Item(i - 1).My * 1000).ToString("#,##0.0"))
                    rtf.EndCell()
                    rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString((.Item(i - 1).Mz * 1000).ToString("#,##0.0"))
                    rtf.EndCell()
                    rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString((.Item(i - 1).Hx * 1000).ToString("#,##0.0"))
                    rtf.EndCell()
                    rtf.DeclareCell(900, -16777216, RtfAnsiTextWriter.VerticalAlign.Top, 10, 10, 10, 10)
                    rtf.BeginCell(True)
                    rtf.WriteString((.Item(i - 1).Hy * 1000).ToString("#,##0.0"))
                    rtf.EndCell()
                    rtf.EndRow()
                End With
            Next
        End With

        rtf.WriteEndGroup()

        'écriture des combinaisons
        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.Italic = True
        rtf.Underline = True
        rtf.WriteString("-  Combinaisons :")
        rtf.Italic = False
        rtf.Underline = False
        rtf.NewLine()
        rtf.NewLine()

        'écriture des combinaisons ELU STR
        Dim tableauCombi() As Integer
        ' One flag per combination number, indexed from 1. It is 0 until the first term of that
        ' combination is written and 1 afterwards, so every later term is prefixed with "+".
        ReDim tableauCombi(Aff.ELU)
        For i1 As Integer = 1 To Aff.ELU
            tableauCombi(i1) = 0
            titre_rdm = String.Empty
            ' A term is printed for each Combinaison whose Num is the current number and whose
            ' Charge matches a load's 1-based position in Semel.Chge; terms pointing past the end
            ' of the load list are not printed. Terms appear in Combinaisons order. Example:
            ' entries (Num 1, load 1, 1.35) and (Num 1, load 2, 1.50) print "* 1  -  ELU STR:
            ' 1.35.[1]+1.50.[2]", with the decimal sign of the current culture.
            For Each combi As Combinaison In Combinaisons
                For Each ch As Charge In Semel.Chge
                    Dim j1 As Integer = Semel.Chge.IndexOf(ch)
                    If combi.Charge = j1 + 1 And combi.Num = i1 Then
                        If tableauCombi(i1) = 0 Then
                            signe = String.Empty
                        Else
                            signe = "+"
                        End If
                        titre_rdm = titre_rdm + signe + combi.Pond.ToString("0.00") +
                                        ".[" + combi.Charge.ToString("#") + "]"
                        tableauCombi(i1) = 1
                    End If
                Next
            Next
            rtf.WriteString("* " + i1.ToString + "  -  ELU STR: " + titre_rdm)
            rtf.NewLine()
        Next

        'écriture des combinaisons ELS
        ReDim tableauCombi(Aff.ELScar)
        For i2 As Integer = Aff.ELU + 1 To Aff.ELScar
            tableauCombi(i2) = 0
            titre_rdm = String.Empty
            For Each combi As Combinaison In Combinaisons
                For Each ch As Charge In Semel.Chge
                    Dim j1 As Integer = Semel.Chge.IndexOf(ch)
                    If combi.Charge = j1 + 1 And combi.Num = i2 Then
                        If tableauCombi(i2) = 0 Then
                            signe = String.Empty
                        Else
                            signe = "+"
                        End If
                        titre_rdm = titre_rdm + signe + combi.Pond.ToString("0.00") +
                                        ".[" + combi.Charge.ToString("#") + "]"
                        tableauCombi(i2) = 1
                    End If
                Next
            Next
            rtf.WriteString("* " + i2.ToString + "  -  ELS Caractéristique: " + titre_rdm)
            rtf.NewLine()
        Next

        rtf.NewLine()

        rtf.WriteEndGroup()

    End Sub

    ''' <summary>
    ''' Procédure permettant de déterminer les enrobages durabilité
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Determination_Enrobage()
        ' Computes the durability cover. For each exposure class selected on Semel it derives a
        ' structural class and looks up a minimum cover in metres. It keeps the largest of these,
        ' adds ΔCdev and applies floors. Example with the defaults (fck 25, Ciment 2, Duree 2),
        ' XC2 only and ΔCdev = 0.01: struc = 4 with no reduction, the table gives 0.025 and the
        ' sum is 0.035. enrSup is then 0.035. enrLat stays 0.035 on a formed face and is raised to
        ' 0.065 otherwise. enrInf stays 0.035 with blinding concrete and is raised to 0.065
        ' otherwise.
        Dim Cmindur As Double
        Dim i, struc As Integer
        Dim msg As String
        Dim Tcmindur(18) As Double
        Dim Compact_Champs_Enrobage As Boolean = False


        ' 2.0 marks a class as not selected; it is above the 0.1 limit used when taking the
        ' maximum below, so unselected classes never count. Index i matches the position of the
        ' flag in Tableau_Enrobage44's parameter list.
        For i = 1 To 18
            Tcmindur(i) = 2.0
        Next i


        With Semel
            If .XC1 Then
                ' Each class block starts again from Initialisation_Struct, so reductions do not
                ' carry over from one class to the next. Compact_Champs_Enrobage is always False
                ' in these calls.
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                ' Case order matters. Select Case takes the first match, so the higher threshold
                ' is tested first, and fck 50 lowers struc by 2, not 1. A concrete below the class
                ' minimum only adds a warning and gets no reduction. Example for XC1 with Duree 3,
                ' fck 35 and Ciment 1: 6 − 1 − 1 = 4.
                Select Case bet.fck
                    Case Is <= 20
                        msg = "La résistance minimale à la compression pour une classe d'exposition XC1 est C20/25."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 50
                        struc -= 2
                    Case Is >= 30
                        struc -= 1
                End Select
                ' Only the XC blocks apply this extra step for Ciment = 1.
                If bet.Ciment = 1 And bet.fck >= 35 Then
                    struc -= 1
                End If
                ' Clamped at 1 because Tableau_Enrobage44 has no row below 1 and would leave the
                ' entry at the 2.0 marker.
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, True, False, False, False, False, False, False, False, False,
                                   False, False, False, False, False, False, False, False, struc, Tcmindur(2))
            End If

            If .XC2 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 25
                        msg = "La résistance minimale à la compression pour une classe d'exposition XC2 est C25/30."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 55
                        struc -= 2
                    Case Is >= 30
                        struc -= 1
                End Select
                If bet.Ciment = 1 And bet.fck >= 35 Then
                    struc -= 1
                End If
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, True, False, False, False, False, False, False, False,
                                   False, False, False, False, False, False, False, False, struc, Tcmindur(3))
            End If

            If .XC3 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition XC3 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 55
                        struc -= 2
                    Case Is >= 30
                        struc -= 1
                End Select
                If bet.Ciment = 1 And bet.fck >= 35 Then
                    struc -= 1
                End If
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, True, False, False, False, False, False, False, False,
                                   False, False, False, False, False, False, False, struc, Tcmindur(4))
            End If

            If .XC4 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XC4/XF1/XF3 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 35
                        struc -= 1
                End Select
                If bet.Ciment = 1 And bet.fck >= 35 Then
                    struc -= 1
                End If
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, True, False, False, False, False, False,
                                   False, False, False, False, False, False, False, False, struc, Tcmindur(5))
            End If

            If .XD1 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD1/XD2/XS1/XA1/XA2 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 40
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, True, False, False, False, False, False,
                                   False, False, False, False, False, False, False, struc, Tcmindur(6))
            End If

            If .XD2 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD1/XD2/XS1/XA1/XA2 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 40
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, True, False, False, False, False,
                                   False, False, False, False, False, False, False, struc, Tcmindur(7))
            End If

            If .XD3 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 35
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD3/XS3/XF2/XF4/XA3 est C35/45."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 70
                        struc -= 2
                    Case Is >= 45
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, True, False, False, False, False, False, False, False, False, False, False, struc, Tcmindur(8))
            End If

            If .XS1 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD1/XD2/XS1/XA1/XA2 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 40
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False, True, False, False, False, False, False, False, False, False, False, struc, Tcmindur(9))
            End If

            If .XS2 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 35
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XS2 est C35/45."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 40
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False, False, True,
                                   False, False, False, False, False, False, False, False, struc, Tcmindur(10))
            End If

            If .XS3 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 35
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD3/XS3/XF2/XF4/XA3 est C35/45."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 70
                        struc -= 2
                    Case Is >= 45
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False, False, False, True, False, False, False, False, False, False, False, struc, Tcmindur(11))
            End If

            If .XF1 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XC4/XF1/XF3 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 35
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False,
                                   False, False, False, True, False, False, False, False, False, False, struc, Tcmindur(12))
            End If

            If .XF2 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 35
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD3/XS3/XF2/XF4/XA3 est C35/45."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 70
                        struc -= 2
                    Case Is >= 45
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False, False, False,
                                   False, False, True, False, False, False, False, False, struc, Tcmindur(13))
            End If

            If .XF3 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XC4/XF1/XF3 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 35
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False,
                                   False, False, False, False, False, True, False, False, False, False, struc, Tcmindur(14))
            End If

            If .XF4 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 35
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD3/XS3/XF2/XF4/XA3 est C35/45."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 70
                        struc -= 2
                    Case Is >= 45
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False, False, False,
                                   False, False, False, False, True, False, False, False, struc, Tcmindur(15))
            End If

            If .XA1 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD1/XD2/XS1/XA1/XA2 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 40
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False,
                                   False, False, False, False, False, False, False, True, False, False, struc, Tcmindur(16))
            End If

            If .XA2 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 30
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD1/XD2/XS1/XA1/XA2 est C30/37."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 60
                        struc -= 2
                    Case Is >= 40
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False,
                                   False, False, False, False, False, False, False, False, True, False, struc, Tcmindur(17))
            End If

            If .XA3 Then
                Initialisation_Struct(Compact_Champs_Enrobage, struc)
                Select Case bet.fck
                    Case Is < 35
                        msg = "La résistance minimale à la compression pour une classe d'exposition " +
                              "XD3/XS3/XF2/XF4/XA3 est C35/45."
                        Aff.msg_Avertiss.Add(msg)
                    Case Is >= 70
                        struc -= 2
                    Case Is >= 45
                        struc -= 1
                End Select
                If struc < 1 Then struc = 1
                Tableau_Enrobage44(False, False, False, False, False, False, False, False,
                                   False, False, False, False, False, False, False, False, False, True, struc, Tcmindur(18))
            End If

            ' Maximum over the selected classes, starting from 0.01 m; with no class selected the
            ' result stays 0.01.
            Cmindur = 0.01
            For i = 1 To 18
                If Tcmindur(i) < 0.1 Then
                    If Cmindur < Tcmindur(i) Then
                        Cmindur = Tcmindur(i)
                    End If
                End If
            Next i

            ' ΔCdev is added before the floors, so the floors apply to the sum.
            .enrLat = Cmindur + .ΔCdev

            ' Floor for enrLat: 0.03 m on a formed face, 0.065 m otherwise.
            If .FaceCoffree Then
                If .enrLat < 0.03 Then .enrLat = 0.03
            Else
                If .enrLat < 0.065 Then .enrLat = 0.065
            End If

            'détermination de l'enrobage longitudinal en fonction de la mise en place d'un béton de propreté
            .enrSup = Cmindur + .ΔCdev
            ' enrSup, set just above, gets no floor. enrInf is floored at 0.03 m with blinding
            ' concrete and at 0.065 m when cast on the ground.
            .enrInf = Cmindur + .ΔCdev
            If .BetonProprete Then
                If .enrInf < 0.03 Then .enrInf = 0.03
            Else
                If .enrInf < 0.065 Then .enrInf = 0.065
            End If
        End With
    End Sub

    ''' <summary>
    ''' Procédure d'initialisation de la classe structurale
    ''' </summary>
    ''' <param name="Compact_Enrobage"></param>
    ''' <param name="struct"></param>
    ''' <remarks></remarks>
    Private Sub Initialisation_Struct(ByVal Compact_Enrobage As Boolean, ByRef struct As Integer)
        ' Starts from structural class 4 and adjusts it by Aff.Duree: codes 0 and 1 give 3, code 2
        ' keeps 4, code 3 gives 6, and any other value keeps 4. A True Compact_Enrobage lowers the
        ' result by 1 more.
        struct = 4
        With Aff
            Select Case .Duree
                Case 0 '10ans
                    struct -= 1
                Case 1 '25 ans
                    struct -= 1
                Case 2 '50 ans
                    struct = struct
                Case 3 '100 ans
                    struct += 2
            End Select
        End With
        If Compact_Enrobage Then
            struct -= 1
        End If
    End Sub

    ''' <summary>
    ''' Procédure au nom assez barbare permettant de déterminer l'enrobage durabilité en fonction de la classe structurale
    ''' et de la classe d'exposition donnée
    ''' </summary>
    ''' <param name="X0"></param>
    ''' <param name="XC1"></param>
    ''' <param name="XC2"></param>
    ''' <param name="XC3"></param>
    ''' <param name="XC4"></param>
    ''' <param name="XD1"></param>
    ''' <param name="XD2"></param>
    ''' <param name="XD3"></param>
    ''' <param name="XS1"></param>
    ''' <param name="XS2"></param>
    ''' <param name="XS3"></param>
    ''' <param name="XF1"></param>
    ''' <param name="XF2"></param>
    ''' <param name="XF3"></param>
    ''' <param name="XF4"></param>
    ''' <param name="XA1"></param>
    ''' <param name="XA2"></param>
    ''' <param name="XA3"></param>
    ''' <param name="struc"></param>
    ''' <param name="Cmindur"></param>
    ''' <remarks></remarks>
    Private Sub Tableau_Enrobage44(ByVal X0 As Boolean, ByVal XC1 As Boolean, ByVal XC2 As Boolean,
                                   ByVal XC3 As Boolean, ByVal XC4 As Boolean, ByVal XD1 As Boolean,
                                   ByVal XD2 As Boolean, ByVal XD3 As Boolean, ByVal XS1 As Boolean,
                                   ByVal XS2 As Boolean, ByVal XS3 As Boolean, ByVal XF1 As Boolean,
                                   ByVal XF2 As Boolean, ByVal XF3 As Boolean, ByVal XF4 As Boolean,
                                   ByVal XA1 As Boolean, ByVal XA2 As Boolean, ByVal XA3 As Boolean,
                                   ByVal struc As Integer, ByRef Cmindur As Double)
        ' Looks up Cmindur, in metres, for one structural class, with rows 1 to 5 and one row for
        ' 6 and above. The Ifs are not exclusive: later groups overwrite earlier ones, so if
        ' several flags were set the last group listed would win; each caller sets exactly one.
        ' With struc below 1, or no flag set, Cmindur keeps the value passed in. Example: struc 3
        ' with XD1 gives 0.03; struc 4 with XC1 gives 0.015.
        If struc = 1 Then
            If X0 Or XC1 Then
                Cmindur = 0.01
            End If

            If XC2 Or XC3 Then
                Cmindur = 0.01
            End If

            If XC4 Or XF1 Or XF3 Then
                Cmindur = 0.015
            End If

            If XD1 Or XS1 Or XA1 Then
                Cmindur = 0.02
            End If

            If XD2 Or XS2 Or XA2 Then
                Cmindur = 0.025
            End If

            If XD3 Or XS3 Or XF2 Or XF4 Or XA3 Then
                Cmindur = 0.03
            End If
        ElseIf struc = 2 Then
            If X0 Or XC1 Then
                Cmindur = 0.01
            End If

            If XC2 Or XC3 Then
                Cmindur = 0.015
            End If

            If XC4 Or XF1 Or XF3 Then
                Cmindur = 0.02
            End If

            If XD1 Or XS1 Or XA1 Then
                Cmindur = 0.025
            End If

            If XD2 Or XS2 Or XA2 Then
                Cmindur = 0.03
            End If

            If XD3 Or XS3 Or XF2 Or XF4 Or XA3 Then
                Cmindur = 0.035
            End If
        ElseIf struc = 3 Then
            If X0 Or XC1 Then
                Cmindur = 0.01
            End If

            If XC2 Or XC3 Then
                Cmindur = 0.02
            End If

            If XC4 Or XF1 Or XF3 Then
                Cmindur = 0.025
            End If

            If XD1 Or XS1 Or XA1 Then
                Cmindur = 0.03
            End If

            If XD2 Or XS2 Or XA2 Then
                Cmindur = 0.035
            End If

            If XD3 Or XS3 Or XF2 Or XF4 Or XA3 Then
                Cmindur = 0.04
            End If
        ElseIf struc = 4 Then
            If X0 Then
                Cmindur = 0.01
            End If

            If XC1 Then
                Cmindur = 0.015
            End If

            If XC2 Or XC3 Then
                Cmindur = 0.025
            End If

            If XC4 Or XF1 Or XF3 Then
                Cmindur = 0.03
            End If

            If XD1 Or XS1 Or XA1 Then
                Cmindur = 0.035
            End If

            If XD2 Or XS2 Or XA2 Then
                Cmindur = 0.04
            End If

            If XD3 Or XS3 Or XF2 Or XF4 Or XA3 Then
                Cmindur = 0.045
            End If
        ElseIf struc = 5 Then
            If X0 Then
                Cmindur = 0.015
            End If

            If XC1 Then
                Cmindur = 0.02
            End If

            If XC2 Or XC3 Then
                Cmindur = 0.03
            End If

            If XC4 Or XF1 Or XF3 Then
                Cmindur = 0.035
            End If

            If XD1 Or XS1 Or XA1 Then
                Cmindur = 0.04
            End If

            If XD2 Or XS2 Or XA2 Then
                Cmindur = 0.045
            End If

            If XD3 Or XS3 Or XF2 Or XF4 Or XA3 Then
                Cmindur = 0.05
            End If
        ElseIf struc >= 6 Then
            If X0 Then
                Cmindur = 0.02
            End If

            If XC1 Then
                Cmindur = 0.025
            End If

            If XC2 Or XC3 Then
                Cmindur = 0.035
            End If

            If XC4 Or XF1 Or XF3 Then
                Cmindur = 0.04
            End If

            If XD1 Or XS1 Or XA1 Then
                Cmindur = 0.045
            End If

            If XD2 Or XS2 Or XA2 Then
                Cmindur = 0.05
            End If

            If XD3 Or XS3 Or XF2 Or XF4 Or XA3 Then
                Cmindur = 0.055
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces '/', ' ' and ':' with '_' so that the text can be used in a file name; "a/b c:d"
    ''' gives "a_b_c_d". Callers pass DateTime.Now, which VB converts to a string in the current
    ''' culture.
    ''' </summary>
    Public Function Mise_en_Forme_date(ByVal Toto As String) As String
        Dim msg As String
        msg = Replace(Toto, "/", "_")
        Toto = Replace(msg, " ", "_")
        msg = Replace(Toto, ":", "_")
        Mise_en_Forme_date = msg
    End Function

    ''' <summary>
    ''' Procédure de sérialisation des données xml de l'affaire
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SerializeData()
        'creation des noms des fichiers à sauvegarder
        Dim fichier_Semel_msg As String = String.Empty
        ' Saving has two steps: an index file at Aff.FileName that lists one generated name per
        ' object, then one XML file per shared object under those names. The names carry the
        ' current time. DateTime.Now is read separately for each name, so two names may differ by
        ' a second; this does not matter because the exact names are stored in the index.
        Dim fichier_Poto_msg As String = String.Empty
        Dim fichier_Pieu_msg As String = String.Empty
        Dim fichier_Barrette_msg As String = String.Empty
        Dim fichier_Acier_msg As String = String.Empty
        Dim fichier_Beton_msg As String = String.Empty
        Dim fichier_CombELU_Str_msg As String = String.Empty
        Dim fichier_Affaire_msg As String = String.Empty
        Dim writer As StreamWriter = Nothing
        Try
            ' Aff.FileName receives only the list of XML names; the data itself goes to separate
            ' files in the same folder. CreateText replaces any existing index file.
            writer = File.CreateText(Aff.FileName)
            ' This order is what DeSerializeData expects: a header line, then Semel, Poto, Pieu,
            ' Barrette, steel, concrete, combinations and Aff.
            writer.WriteLine("Semelle BA sur pieux - Fichiers de sauvegarde de l'affaire")
            fichier_Semel_msg = "Fichier_Semel_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Semel_msg)
            fichier_Poto_msg = "Fichier_Poto_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Poto_msg)
            fichier_Pieu_msg = "Fichier_Pieu_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Pieu_msg)
            fichier_Barrette_msg = "Fichier_Barrette_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Barrette_msg)
            fichier_Acier_msg = "Fichier_Acier_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Acier_msg)
            fichier_Beton_msg = "Fichier_Beton_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Beton_msg)
            fichier_CombELU_Str_msg = "Fichier_CombELU_Str_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_CombELU_Str_msg)
            fichier_Affaire_msg = "Fichier_Affaire_" + Mise_en_Forme_date(DateTime.Now)
            writer.WriteLine(fichier_Affaire_msg)
            writer.Flush()
        Catch ex As Exception
            ' The XML writing below still runs after this message, using whatever names were set
            ' before the failure.
            MessageBox.Show("Le fichier de sauvegarde ne peut être crée." + Environment.NewLine +
                            "SVP, verifiez que le nom du fichier est correct, et que vouz avez " +
                            "la permission de lire ou d'écrire dans le répertoire indiqué." + Environment.NewLine +
                            Environment.NewLine + "Erreur: " + ex.Message, "Sauvegarde des données", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try

        ' Every object is written beside the index file, where DeSerializeData reads it.
        Dim Fichier As String = Aff.FileName
        Dim Racine As String = String.Empty
        frmSemelle.Lecture_chaine(Fichier, Racine, True)
        ' Each object is saved through its own SerializeSysKeys call, so a file that fails shows
        ' its message and the remaining files are still written.
        SerializeSysKeys(Racine + "\" + fichier_Semel_msg + ".xml", Semel)
        SerializeSysKeys(Racine + "\" + fichier_Poto_msg + ".xml", Poto)
        SerializeSysKeys(Racine + "\" + fichier_Pieu_msg + ".xml", Pieu)
        SerializeSysKeys(Racine + "\" + fichier_Barrette_msg + ".xml", Barrette)
        SerializeSysKeys(Racine + "\" + fichier_Acier_msg + ".xml", aci)
        SerializeSysKeys(Racine + "\" + fichier_Beton_msg + ".xml", bet)
        SerializeSysKeys(Racine + "\" + fichier_CombELU_Str_msg + ".xml", Combinaisons)
        SerializeSysKeys(Racine + "\" + fichier_Affaire_msg + ".xml", Aff)
    End Sub

    ''' <summary>
    ''' Procédure de sérialisation des données xml 
    ''' </summary>
    ''' <param name="Path"></param>
    ''' <param name="Objet"></param>
    ''' <remarks></remarks>
    Private Sub SerializeSysKeys(ByVal Path As String, ByVal Objet As Object)
        Try
            SaveXmlData(Path, Objet)
        Catch ex As Exception
            MessageBox.Show("Problème de sérialisation!" + Environment.NewLine + "Erreur: " + ex.Message,
                            "Sauvegarde des données", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Procédure d'écriture d'une liste d'un objet dans un fichier XML
    ''' </summary>
    ''' <param name="Path">Path defines the physical path to the file</param>
    ''' <param name="Objet">Les données à sériliaser</param>
    ''' <remarks></remarks>
    Private Sub SaveXmlData(ByVal Path As String, ByVal Objet As Object)
        ' The serializer is built from the runtime type, so the combination list and each class
        ' are written in their own layout. Reading back needs the same type, which LoadXmlData
        ' takes from the shared object it is given.
        Dim oType As Type = Objet.GetType()
        Dim oSerializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(oType)
        Dim oFile As System.IO.FileInfo = New System.IO.FileInfo(Path)

        If Not oFile.Directory.Exists Then
            System.IO.Directory.CreateDirectory(oFile.DirectoryName)
        End If

        ' FileMode.Create replaces any existing file of the same name.
        Using oStream As System.IO.FileStream = New System.IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
            oSerializer.Serialize(oStream, Objet)
            oStream.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reads the index file at Aff.FileName, not at the Racine argument, for the eight XML names,
    ''' then loads each file into the shared objects. Verif must be True on entry: it is only ever
    ''' set to False, and a False value stops the method before any object is loaded.
    ''' </summary>
    Public Sub DeSerializeData(ByVal Racine As String, ByRef Verif As Boolean)
        Dim tempo As String
        Dim tag(20) As String
        Dim fichier_Semel_msg As String = String.Empty
        Dim fichier_Poto_msg As String = String.Empty
        Dim fichier_Pieu_msg As String = String.Empty
        Dim fichier_Barrette_msg As String = String.Empty
        Dim fichier_Acier_msg As String = String.Empty
        Dim fichier_Beton_msg As String = String.Empty
        Dim fichier_CombELU_Str_msg As String = String.Empty
        Dim fichier_Affaire_msg As String = String.Empty
        Dim reader As StreamReader = Nothing

        'lecture du fichier principal donnant le nom des fichiers de sauvegarde
        Try
            reader = File.OpenText(Aff.FileName)
            'Lecture fichier INI;Lecture Ligne 1 à 2
            tempo = reader.ReadLine
            ' The header line is skipped; the next eight lines give the names in the order
            ' SerializeData wrote them. Lecture_chaine lowercases each name and turns its first
            ' '.' into ','.
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Semel_msg = tag(1)
            'lecture ligne 3
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Poto_msg = tag(1)
            'lecture ligne 4
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Pieu_msg = tag(1)
            'lecture ligne 5
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Barrette_msg = tag(1)
            'lecture ligne 6
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Acier_msg = tag(1)
            'lecture ligne 7
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Beton_msg = tag(1)
            'lecture ligne 8
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_CombELU_Str_msg = tag(1)
            'lecture ligne 9
            tempo = reader.ReadLine
            Lecture_chaine(tempo, tag)
            fichier_Affaire_msg = tag(1)

        Catch ex As Exception
            MessageBox.Show("Le fichier de sauvegarde ne peut être lu." + Environment.NewLine +
                            "SVP, verifiez que le nom du fichier est correct, et que vouz avez " +
                            "la permission de lire ou d'écrire dans le répertoire indiqué." + Environment.NewLine +
                            Environment.NewLine + "Erreur: " + ex.Message, "Lecture des données", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Verif = False
        Finally
            If reader IsNot Nothing Then
                reader.Close()
            End If
        End Try
        If Verif = False Then Exit Sub
        'vérification que le répertoire indiqué contient les fichiers à charger
        'et le cas échéant, trouver quel répertoire doit contenir les fichiers à charger

        If Racine + "\" <> Aff.msgData Then
            ' Files come from Racine unless Aff.msgData equals Racine followed by "\", in which
            ' case msgData is used. Aff is loaded last, so every path here is built from the Aff
            ' that was current before loading. No Try wraps these calls: a missing or unreadable
            ' file throws out of this method, with the objects before it already replaced.
            DeSerializeSysKeys(Racine + "\" + fichier_Semel_msg + ".xml", Semel, 1)
            DeSerializeSysKeys(Racine + "\" + fichier_Poto_msg + ".xml", Poto, 2)
            DeSerializeSysKeys(Racine + "\" + fichier_Pieu_msg + ".xml", Pieu, 3)
            DeSerializeSysKeys(Racine + "\" + fichier_Barrette_msg + ".xml", Barrette, 4)
            DeSerializeSysKeys(Racine + "\" + fichier_Acier_msg + ".xml", aci, 5)
            DeSerializeSysKeys(Racine + "\" + fichier_Beton_msg + ".xml", bet, 6)
            DeSerializeSysKeys(Racine + "\" + fichier_CombELU_Str_msg + ".xml", Combinaisons, 7)
            DeSerializeSysKeys(Racine + "\" + fichier_Affaire_msg + ".xml", Aff, 8)
        Else
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Semel_msg + ".xml", Semel, 1)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Poto_msg + ".xml", Poto, 2)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Pieu_msg + ".xml", Pieu, 3)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Barrette_msg + ".xml", Barrette, 4)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Acier_msg + ".xml", aci, 5)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Beton_msg + ".xml", bet, 6)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_CombELU_Str_msg + ".xml", Combinaisons, 7)
            DeSerializeSysKeys(Aff.msgData + "\" + fichier_Affaire_msg + ".xml", Aff, 8)
        End If

    End Sub

    ''' <summary>
    ''' Procédure de désérialisation des données xml
    ''' </summary>
    ''' <param name="Path"></param>
    ''' <param name="Objet"></param>
    ''' <remarks></remarks>
    Private Sub DeSerializeSysKeys(ByVal Path As String, ByVal Objet As Object, ByVal i As Integer)
        ' The object passed in only supplies the type. LoadXmlData returns a new instance through
        ' its ByRef parameter, and the Select then stores it into the shared variable chosen by i
        ' (1 for Semel up to 8 for Aff). The old instance is not modified.
        LoadXmlData(Path, Objet)

        Select Case i
            Case 1
                Semel = Objet
            Case 2
                Poto = Objet
            Case 3
                Pieu = Objet
            Case 4
                Barrette = Objet
            Case 5
                aci = Objet
            Case 6
                bet = Objet
            Case 7
                Combinaisons = Objet
            Case 8
                Aff = Objet
        End Select
    End Sub

    ''' <summary>
    ''' Procédure de chargement d'une liste d'un objet depuis un fichier XML
    ''' </summary>
    ''' <param name="Path">Path defines the physical path to the file</param>
    ''' <param name="Objet">Les données à désériliaser</param>
    ''' <remarks></remarks>
    Private Sub LoadXmlData(ByVal Path As String, ByRef Objet As Object)
        ' The type is taken from the object currently held, so the shared variable must not be
        ' Nothing here. FileMode.Open throws if the file does not exist, even after its folder has
        ' been created.
        Dim oType As Type = Objet.GetType()
        Dim oSerializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(oType)
        Dim oFile As System.IO.FileInfo = New System.IO.FileInfo(Path)

        If Not oFile.Directory.Exists Then
            System.IO.Directory.CreateDirectory(oFile.DirectoryName)
        End If

        Using oStream As System.IO.FileStream = New System.IO.FileStream(Path, FileMode.Open, FileAccess.Read)
            Objet = oSerializer.Deserialize(oStream)
            oStream.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Same split as LectureGen, plus comment handling. A line starting with "'" is skipped and
    ''' mots(1) is left as "'". Text after the first "'" is dropped. Up to 20 words fit in w.
    ''' </summary>
    Private Sub Lecture_chaine(ByVal ligne As String, ByRef mots() As String)

        Dim w(20) As Integer
        Dim Lligne, wpos, j As Integer
        Dim str As String

        ligne = LCase(ligne)
        ligne = Trim(ligne)

        mots(1) = Left(ligne, 1)

        'comment
        If mots(1) = "'" Then GoTo noErr
        'traitement des commentaires
        str = ligne
        ' wpos is reused here for the quote position before being reset for the split. Cutting at
        ' the quote and trimming turns "abc 'note" into the single word "abc".
        wpos = InStr(1, str, "'")
        If wpos <> 0 Then
            str = Left(str, wpos - 1)
            ligne = Trim(str)
        End If
        '
        Lligne = Len(ligne)

        wpos = 0
        w(1) = 1
        mots(1) = ligne

        Do
            wpos = wpos + 1
            j = InStr(1, mots(wpos), " ")
            w(wpos) = j
            str = mots(wpos)
            If j <> 0 Then
                mots(wpos) = Left(str, j - 1)
                mots(wpos + 1) = Right(str, Lligne - j)
                mots(wpos + 1) = Trim(mots(wpos + 1))
                Lligne = Len(mots(wpos + 1))
            End If
        Loop Until w(wpos) = 0

        'Echange des "."
        For Lligne = 0 To wpos
            j = InStr(1, mots(Lligne), ".")
            If j <> 0 Then
                Mid(mots(Lligne), j) = ","
            End If
        Next
' The comment path jumps here, skipping both the split and the '.' replacement.
noErr:
        w = Nothing
    End Sub

    ''' <summary>
    ''' Procédure de lecture des cellules de type double
    ''' </summary>
    ''' <param name="texte">String: n° du nœud</param>
    ''' <remarks></remarks>
    Public Sub Gestion_CelluleDbl(ByRef texte As String, ByRef Verif As Boolean)
        ' Only checks that the cell text parses as a Double; the value is not kept. texte is ByRef,
        ' so the caller's text comes back lowercased and trimmed, with '.' turned into ',' and
        ' every '-' removed: "-1.5" becomes "1,5". Verif is only ever set to False.
        Dim i As Integer = 0
        Dim valeur As Double

        texte = LCase(texte)
        texte = Trim(texte)

        'traitement des "."
        texte = Replace(texte, ".", ",")
        'traitement des "-"
        texte = Replace(texte, "-", "")

        ' TryParse uses the current culture. Where ',' is not the decimal sign it is read as a
        ' group separator, so "1,5" still passes, as the value 15.
        If Not Double.TryParse(texte, valeur) Then
            Verif = False
        End If

    End Sub

End Module
