' Produces the calculation note for a reinforced-concrete pile cap as RTF. The entry routine first
' resets the shared state in General.Semel and in the bet and aci engines, and builds the load
' combinations. It then picks the reinforcement routine from the cap type, and after that adds the
' pile-stress, quantity, warnings and drawing chapters. Two helpers combine the loads in
' General.Semel.Chge with the weighting of each ULS combination to give maximum forces. The
' reinforcement routines write their bar choices back into General.Semel (CadreHA, LitInf,
' LitInf_Y) for the quantity and drawing steps that follow, and add problems to
' General.Aff.msg_Avertiss, which the warnings chapter prints.
Imports To_Rtf

Partial Module Calcul_Semelle_Pieux_EC2

#Region "Calcul Semelle Calcul Suivant EC2"
    ''' <summary>
    ''' i_chap is passed by value, so the chapter numbers built here do not go back to the caller.
    ''' Verif comes back False when initialisation is refused or a reinforcement routine fails, and
    ''' the routine then exits before any later chapter is written.
    ''' </summary>
    Sub Calcul_Semelle_Sur_Pieux_Suivant_EC2(ByVal i_chap As Integer, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)
        Dim msg As String = String.Empty 'chaîne de caractères utilisé pour remplir les message à envoyer dans les Message Box.
        Dim Chasses(2), Chasse_ELU(2) As Integer 'Indices de combinaison.
        Dim i_Chasse As Integer 'Compteur des chasses.
        Dim i_msg As Integer

        ' Must run before anything else, because it empties the lists and bar records that the
        ' routines below fill again.
        Initialisation(Verif)
        If Verif = False Then Exit Sub

        ' Runs before ELU and ELScar are read on the next lines, and before the ELU-sized arrays
        ' in the force helpers are dimensioned.
        Call General.Aff.Combinaison_ELU_ELS()
        ' Each block of combinations gets a start index and a bound. The ELS block starts just
        ' after the ELU one: with ELU = 4 and ELScar = 3, Chasses(2) = 5 and Chasse_ELU(2) = 3.
        Chasses(1) = 1 : Chasse_ELU(1) = General.Aff.ELU
        i_Chasse = General.Aff.ELU
        If General.Aff.ELScar > 0 Then
            Chasses(2) = i_Chasse + 1 : Chasse_ELU(2) = General.Aff.ELScar
            i_Chasse = General.Aff.ELScar
        End If

        With General.Semel
            ' Only types 1 and 2 write a reinforcement chapter. Types 3 and 4, and FlexionX values
            ' outside 0–2, fall through with i_chap unchanged.
            Select Case .type
                Case 1
                    ' Sets i_chap to 2 by reference. The chapters below are then numbered 3 (pile
                    ' stress), 4 (quantities), 5 (warnings) and 6 (plans).
                    Call Calcul_semelle_1_pieu(i_chap, Verif, rtf)
                    If Verif = False Then Exit Sub


                Case 2
                    ' FlexionX 0 or 1 goes to the model without column bending, and 2 goes to the
                    ' model with bending.
                    Select Case General.Poto.FlexionX
                        Case 0, 1
                            Call Calcul_semelle_2_pieux_SansFlexion(i_chap, Verif, rtf)
                            If Verif = False Then Exit Sub
                        Case 2
                            Call Calcul_semelle_2_pieux_PoteauAvecFlexion(i_chap, Verif, rtf)
                            If Verif = False Then Exit Sub
                    End Select

                Case 3

                Case 4


            End Select
        End With
        i_chap += 1

        ' The pile-stress chapter takes the number just after the reinforcement chapter.
        Call Contrainte_Sur_Pieu(rtf, 0, i_chap)

        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.Bold = True
        i_chap += 1
        rtf.Underline = True
        rtf.WriteString(i_chap.ToString("#") + " - Métré")
        rtf.Bold = False
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.WriteEndGroup()

        'appel de la fonction de calcul de métré
        Call Metre_Semelle(rtf)

        rtf.WriteStartGroup()
        rtf.NewParagraph()
        rtf.FontSize = 12
        rtf.Bold = True
        i_chap += 1
        rtf.Underline = True
        rtf.WriteString(i_chap.ToString("#") + " - Avertissements")
        rtf.Bold = False
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.NewLine()
        ' The list holds only warnings raised since Initialisation cleared it, so it covers this
        ' run alone.
        If General.Aff.msg_Avertiss.Count > 0 Then
            For i_msg = 0 To General.Aff.msg_Avertiss.Count - 1
                rtf.WriteString(General.Aff.msg_Avertiss.Item(i_msg).ToString)
                rtf.NewLine()
            Next
        Else
            rtf.WriteString("Aucun avertissement.")
            rtf.NewLine()
        End If

        rtf.NewParagraph()
        rtf.FontSize = 12
        rtf.Bold = True
        i_chap += 1
        rtf.Underline = True
        rtf.WriteString(i_chap.ToString("#") + " - Plans")
        rtf.Bold = False
        rtf.Underline = False
        rtf.FontSize = 9
        rtf.NewLine()
        rtf.NewLine()
        rtf.WriteString("Vous trouverez ci-après le plan d'exécution de la semelle établi suivant la note de calcul.")
        rtf.NewLine()
        rtf.WriteString("Attention: ce plan n'est pas à l'échelle. Il sert simplement à illustrer la note de calcul.")
        rtf.NewLine()
        rtf.WriteString("Le plan à l'échelle doit être tiré directement depuis le logiciel via la commande imprimer.")
        rtf.NewLine()
        rtf.NewLine()
        Try

            ' The drawing is made only when every step above succeeded.
            If Verif = True Then
                ' The drawing routine paints the formwork and bar layout onto a 1250 × 890
                ' resource bitmap through a Graphics object on that bitmap.
                Dim img As Image = My.Resources.Test1250_890
                Dim g As Graphics = Graphics.FromImage(img)
                Affichage_Coffrage_Ferraillage.Affichage_Coffrage_Ferraillage_Semelle(g, 2, 1250, 890, True) 'g, TypeAffichage, LargeurImage, HauteurImage,fontion_note
                ' The bitmap is written to test1.bmp in the current directory and deleted again at
                ' the end of this block, once it is in the RTF.
                img.Save(IO.Path.Combine(IO.Directory.GetCurrentDirectory.ToString, "test1.bmp")) ' GDI+ ne suit pas MONO_IOMAP
                g.Dispose()
                ' The rotation comes after drawing, so the 1250 × 890 landscape drawing goes into
                ' the note as an 890 × 1250 portrait image.
                img.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
                rtf.InsertImage(img)
                ' Disposed only after InsertImage has written the image into the RTF stream.
                img.Dispose()
                My.Computer.FileSystem.DeleteFile(IO.Directory.GetCurrentDirectory.ToString & "\test1.bmp")
            End If
        Catch ex As Exception
            ' If drawing, saving or deleting throws, the message is shown and the note is finished
            ' without the plan. The group opened before the Métré chapter is still closed below.
            msg = "Le logiciel n'a pas pu charger l'image du plan." & Environment.NewLine & "Erreur: " & ex.Message & ex.StackTrace & Environment.NewLine &
                  "Note de calcul sans image"
            MessageBox.Show(msg, "Calcul Semelle BA sur Pieux Suivant EC2", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Exclamation)
        End Try

        ' Closes the group opened for the warnings and plans chapters.
        rtf.WriteEndGroup()

    End Sub
    ''' <summary>
    ''' Verif is set only to False and never to True. If the user answers Yes after an error, Verif
    ''' keeps the value it came in with.
    ''' </summary>
    Private Sub Initialisation(ByRef Verif As Boolean)
        Dim rep As Integer
        Try
            '---Initialisation des avertissements
            General.Aff.msg_Avertiss.Clear()
            With General.Semel
                ' The bar layers are emptied here. Each reinforcement routine must add its own
                ' entries before anything reads Item(0).
                .LitInf.Clear()
                .LitSup.Clear()
                'reinitisalisation des dimensions des déverminant 
                With .CadreHA
                    .ØHA = 0
                    .nAt = 0
                    .nepingleX = 0
                    .nepingleY = 0
                    .st.Clear()
                    .LtCadre = 0
                    .LtEpingleX = 0
                    .LtEpingleY = 0
                End With
                'reinitisalisation des dimensions des cadres supérieurs hors massifs
                With .CadreHA_H
                    .ØHA = 0
                    .nAt = 0
                    .nepingleX = 0
                    .nepingleY = 0
                    .st.Clear()
                    .LtCadre = 0
                    .LtEpingleX = 0
                    .LtEpingleY = 0
                End With
                'reinitisalisation des dimensions du ferraillageffaux tranchant sur chaque face
                With .SecondaireTransHA
                    .ØHA = 0
                    .nAt = 0
                    .nepingleX = 0
                    .nepingleY = 0
                    .st.Clear()
                    .LtCadre = 0
                    .LtEpingleX = 0
                    .LtEpingleY = 0
                End With
                ' Bar count, lengths and positions of the construction bars go back to zero, so
                ' quantities from an earlier cap are not carried over.
                With .Ha_Construct
                    .ØHA = 0
                    .nbar = 0
                    .Lacier1 = 0
                    .Lacier2 = 0
                    .L11acier = 0
                    .L12acier = 0
                    .L13acier = 0
                    .L21acier = 0
                    .L22acier = 0
                    .L23acier = 0
                    .X1acier = 0
                    .X1acierLS = 0
                    .X2acier = 0
                    .X2acierLS = 0
                End With
            End With
            '--- Initialisation du moteur de calcul de béton armé.
            bet.Initialisation()
            aci.Initialisation()
        Catch ex As Exception
            Dim msg As String = String.Empty
            msg = "Erreur lors de l'initialisation des données de calcul " & Environment.NewLine & ex.Message & Environment.NewLine &
                  ex.StackTrace & Environment.NewLine & "Souhaitez-vous continuer le calcul (Oui/Non) ?"
            rep = MessageBox.Show(msg, "Moteur de calcul - module d'initialisation", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' Only a No answer stops the calculation.
            If rep = vbNo Then Verif = False
        End Try
    End Sub
    ''' <summary>
    ''' Picks the single-pile model from Methode_de_Calcul (1 strut-and-tie, 2 rock-socket head, 3
    ''' minimum bars). Each of these sets i_chap to 2. Any other value writes only the heading and
    ''' leaves i_chap unchanged.
    ''' </summary>
    Private Sub Calcul_semelle_1_pieu(ByRef i_chap As Integer, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)
        ' Design steel strength. With fyk = 500 and γsd = 1.15, fyd = 434.78. Forces are in MN, so
        ' dividing by fyd gives areas in m², which the note multiplies by 10000 to show cm².
        Dim fyd As Double = aci.fyk / aci.γsd
        Dim F_max, M_max As Double

        ' F_max is the largest ULS normal force, in MN, and all three methods below use it.
        With General.Semel

            'Verification de la position des cadre anti-spliting et leur choix
            'les vérifications seront faites en supposant le poteau entré comme celui qui passe le plus grand effort 
            Effort_Normal_Max_ELU(F_max)

            '***************************
            ' Rédaction de la note de calcul.

            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.NewLine()
            rtf.Bold = True
            rtf.Underline = True
            rtf.WriteString("2 - Détermination des armatures")
            rtf.Bold = False
            rtf.FontSize = 10
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteString("2 - 1  Modélisation")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()

            ' Dimensionnement de la bielle de transfert.
            Select Case .Methode_de_Calcul
                ' Worked case: F = 2 MN, bx = by = 1.2 m, h = 1.5 m, px = py = 0.5 m. Then b = 1.2
                ' > 0.75, so the second formula applies.
                Case 1 ' Modèle Bielle-Tirant : suivant EN1992-1-1 Article 6.5.3 voir aussi EN1992-1-1 Annexe F
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12

                    rtf.FontSize = 9
                    rtf.WriteString("Les calculs sont réalisés par modélisation de la semelle comme bielle unique comprimée en application de la méthode Bielle-Tirant, suivant les dispositions de l'article du §6.5.3 de l'EN1992-1-1 .")
                    rtf.NewLine()
                    rtf.WriteString("  - Largeur d'épanouissement de la bielle b = " & (Math.Min(.bx, .by)).ToString("#0.00") & " m.")
                    rtf.NewLine()
                    rtf.WriteString("  - Hauteur de la semelle H = " & .h.ToString("#0.00") & " m.")
                    rtf.NewLine()
                    Dim H_Bielle As Double
                    ' Compares the smaller plan dimension of the cap with half its height to
                    ' choose between the two tie-force formulas.
                    If Math.Min(.bx, .by) <= .h / 2 Then
                        rtf.WriteString("b < H/2 → Région à discontinuité partielle - application de l'équation (6.58)")
                        rtf.NewLine()
                        ' The tie force uses the larger of the two column-to-cap width reductions
                        ' in X and Y.
                        H_Bielle = 0.25 * F_max * Math.Max(1 - Poto.px / .bx, 1 - Poto.py / .by)
                    Else
                        rtf.WriteString("b > H/2 → Région à discontinuité totale - application de l'équation (6.59) corrigée")
                        rtf.NewLine()
                        ' For the worked case: (1 − 0.7 × 0.5 / 1.5)² = 0.5878, so T = 0.25 × 2 ×
                        ' 0.5878 = 0.294 MN, shown as 293.9 kN.
                        H_Bielle = 0.25 * F_max * (1 - 0.7 * Math.Min(Poto.px, Poto.py) / .h) ^ 2
                    End If
                    rtf.WriteString("Effort normal Maximal de compression F : " & (F_max * 1000).ToString("#0.00") & " kN.")
                    rtf.NewLine()
                    rtf.WriteString("Effort de traction dans le tirant comprimé T : " & (H_Bielle * 1000).ToString("#0.00") & " kN.")
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.Underline = True
                    rtf.FontSize = 10
                    rtf.WriteString("2 - 2  Dimensionnement")
                    rtf.Underline = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    ' 0.294 / 434.78 × 10000 gives As ≈ 6.76 cm² on each face.
                    rtf.WriteString("Section d'armatures nécessaire à la reprise de T: As = " & (H_Bielle / fyd * 10000).ToString("#0.00") & " cm², sur chaque face.")
                    rtf.NewLine()
                    rtf.WriteEndGroup()
                    ' Chooses the hoops for this area and sets the single entries of CadreHA,
                    ' LitInf and LitInf_Y that the quantity and drawing steps read.
                    Call Calcul_cadre_Reprise_T(H_Bielle / fyd, rtf)
                    i_chap = 2

                Case 2 ' Modèle semelle sur pieux rocher : suivant EN1992-1-1 Article 6.5.3
                    ' Dimensionnement de la bielle de transfert.
                    Dim bp_as, Np_bp_as, Fs, As_reparti As Double
                    ' With bx = by = 1.2 m and px = py = 0.5 m, bp_as = 1 − 0.417 = 0.583.
                    bp_as = Math.Max(1 - Poto.px / .bx, 1 - Poto.py / .by)
                    ' The pile term is 1 − Øpieu / max(bx, by). With Øpieu = 0.8 it is 0.333, so
                    ' the column term governs and Fs = 0.25 × 2 × 0.583 = 0.292 MN.
                    Fs = 0.25 * F_max * Math.Max(bp_as, 1 - Pieu.Øpieu / Math.Max(.bx, .by))
                    Np_bp_as = Math.Max(.bx, .by)
                    Dim h_hp_as As Double
                    ' The hoops are spread over the larger plan dimension, capped at the cap
                    ' height: min(1.2, 1.5) = 1.2 m.
                    h_hp_as = Math.Min(Np_bp_as, .h)
                    As_reparti = Fs / fyd

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.FontSize = 9
                    rtf.WriteString("Les calculs assimilent la tête de pieu à une semelle sur rocher suivant les dispositions de l'article du §9.8.4 de l'EN1992-1-1 " &
                                    "et les compléments du cours de Mr THONIER.")
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.Underline = True
                    rtf.FontSize = 10
                    rtf.WriteString("2 - 2  Calcul des cadres anti-éclatement")
                    rtf.Underline = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteString("Effort d'éclatement suivant Eq. 9.14:")
                    rtf.NewLine()
                    rtf.WriteString("  - Effort normal maximal N = " & F_max.ToString("#,##0.000") & " MN.")
                    rtf.NewLine()
                    rtf.WriteString("  - Effort d'éclatement Fs = " & Fs.ToString("#,##0.000") & " MN.")
                    rtf.NewLine()
                    rtf.WriteString("Section d'armatures nécessaire à la reprise de T: As = " & (As_reparti * 10000).ToString("#0.00") &
                                    " cm², à répartir sur une hauteur de " & (h_hp_as * 100).ToString("#0.0") & " cm.")
                    rtf.NewLine()
                    rtf.WriteString("Modèle de ferraillage de type cage anti-éclatement avec :")
                    rtf.NewLine()
                    rtf.WriteEndGroup()
                    ' The anti-bursting cage is sized first, then the vertical bars for a
                    ' rock-socketed cap are added.
                    Call Determination_cadre_Anti_Eclatement(As_reparti, h_hp_as, rtf)
                    Call Semelle_sur_Rocher_Aciers_Verticaux(rtf)
                    i_chap = 2

                Case 3 ' Ferraillage suivant CPT : Ferraillage minimum semelle sur un seul pieu.

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.FontSize = 9
                    rtf.WriteString("Les calculs sont réalisés suivant un ferraillage minimal sur la base suivante:")
                    rtf.NewLine()
                    rtf.WriteString("  ● 5 cadres verticaux HA8 / ml par face de massif, les cadres d'angles sont placés dans le sens X.")
                    rtf.NewLine()
                    rtf.WriteString("  ● 1 cadre horizontal HA8 tous les 20 à 30 cm de hauteur de massif")
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.Underline = True
                    rtf.FontSize = 10
                    rtf.WriteString("2 - 2  Dimensionnement")
                    rtf.Underline = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    ' Expects Ferraillage_minimal_1pieu to leave at least one entry in LitInf and
                    ' in LitInf_Y and to set CadreHA. The lines below read Item(0) of both lists.
                    Call Ferraillage_minimal_1pieu()
                    Dim ss As String
                    rtf.WriteString("Soit:")
                    rtf.NewLine()
                    ' Diameters are held in metres and shown in millimetres, so 0.008 prints as
                    ' HA8.
                    rtf.WriteString("  ● " & .LitInf.Item(0).nbar.ToString & "cadres verticaux HA" & (.LitInf.Item(0).ØHA * 1000).ToString & " // à' la face X.")
                    rtf.NewLine()
                    ' Picks the singular wording when the count is 1, and the plural otherwise.
                    If .LitInf_Y.Item(0).nbar = 1 Then ss = "cadre vertical HA" Else ss = "cadres verticaux HA"
                    rtf.WriteString("  ● " & .LitInf_Y.Item(0).nbar.ToString & ss & (.LitInf_Y.Item(0).ØHA * 1000).ToString & " // à' la face Y.")
                    rtf.NewLine()
                    If .CadreHA.nAt = 1 Then ss = "cadre horizontal HA" Else ss = "cadres horizontaux HA"
                    rtf.WriteString("  ● " & .CadreHA.nAt.ToString & ss & (.CadreHA.ØHA * 1000).ToString)
                    rtf.NewLine()
                    rtf.WriteEndGroup()
                    i_chap = 2

            End Select

        End With
    End Sub
    ''' <summary>
    ''' Returns the largest algebraic ULS normal force, not the largest absolute value. Each
    ''' combination's Num indexes an array sized 0..ELU, so Num must fall in that range, and ELU
    ''' must be at least 1 for N(1) to exist.
    ''' </summary>
    Private Sub Effort_Normal_Max_ELU(ByRef N_max As Double)

        'Calculs des combinaisons moments normaux et efforts tranchants maximauxCombinaison_ELU
        Dim N(General.Aff.ELU) As Double

        Dim i As Integer
        ' Each type-1 combination adds Pond × N of the load case whose number matches its Charge.
        ' Several combination rows with the same Num add up into one total.
        For Each ComDes As Combinaison In General.Combinaisons
            i = ComDes.Num
            For Each [Char] As Charge In General.Semel.Chge
                'ELU
                If ComDes.Charge = [Char].Num And ComDes.Type = 1 Then
                    N(i) += [Char].N * ComDes.Pond
                End If
            Next
        Next
        'Déterminer les différents efforts max ELU

        N_max = N(1)

        ' Index 0 is never compared. Example: totals 1.95 and 1.60 MN for combinations 1 and 2
        ' give N_max = 1.95.
        For i = 2 To UBound(N)
            If N(i) > N_max Then N_max = N(i)
        Next

    End Sub
    ''' <summary>
    ''' Returns the largest absolute ULS moments and horizontal forces over combinations 1..ELU.
    ''' Vx_max and Vy_max are optional ByRef outputs.
    ''' </summary>
    Sub Moments_Max_ELU(ByRef Mx_max As Double, ByRef My_max As Double, ByRef Mz_max As Double, Optional ByRef Vx_max As Double = 0, Optional ByRef Vy_max As Double = 0)

        'Calculs des combinaisons moments normaux et efforts tranchants maximauxCombinaison_ELU
        Dim Mx(General.Aff.ELU) As Double
        Dim My(General.Aff.ELU) As Double
        Dim Mz(General.Aff.ELU) As Double
        Dim Vx(General.Aff.ELU) As Double
        Dim Vy(General.Aff.ELU) As Double

        ' The characteristic-SLS totals are indexed by the same Num, so a type-3 combination's Num
        ' must fit within 0..ELScar.
        Dim Mx_ELS_CAR(General.Aff.ELScar) As Double
        Dim My_ELS_CAR(General.Aff.ELScar) As Double
        Dim Mz_ELS_CAR(General.Aff.ELScar) As Double
        Dim Vx_ELS_CAR(General.Aff.ELScar) As Double
        Dim Vy_ELS_CAR(General.Aff.ELScar) As Double

        Dim i As Integer
        For Each comb As Combinaison In General.Combinaisons
            i = comb.Num
            For Each [Char] As Charge In General.Semel.Chge
                'ELU
                If comb.Charge = [Char].Num And comb.Type = 1 Then

                    Mx(i) += [Char].Mx * comb.Pond
                    My(i) += [Char].My * comb.Pond
                    Mz(i) += [Char].Mz * comb.Pond
                    Vx(i) += [Char].Hx * comb.Pond
                    Vy(i) += [Char].Hy * comb.Pond
                End If
                'ELS caracteristiques
                If comb.Charge = [Char].Num And comb.Type = 3 Then
                    Mx_ELS_CAR(i) += [Char].Mx * comb.Pond
                    My_ELS_CAR(i) += [Char].My * comb.Pond
                    Mz_ELS_CAR(i) += [Char].Mz * comb.Pond
                    Vx_ELS_CAR(i) += [Char].Hx * comb.Pond
                    Vy_ELS_CAR(i) += [Char].Hy * comb.Pond
                End If
            Next
        Next

        'ELU
        'Déterminer les différents efforts max ELU
        Mx_max = Math.Abs(Mx(1))
        My_max = Math.Abs(My(1))
        Mz_max = Math.Abs(Mz(1))
        Vx_max = Math.Abs(Vx(1))
        Vy_max = Math.Abs(Vy(1))
        ' The maximum is taken on magnitudes, so totals of −0.30 and 0.20 give Mx_max = 0.30.
        For i = 2 To General.Aff.ELU
            If Math.Abs(Mx(i)) > Mx_max Then Mx_max = Math.Abs(Mx(i))
            If Math.Abs(My(i)) > My_max Then My_max = Math.Abs(My(i))
            If Math.Abs(Mz(i)) > Mz_max Then Mz_max = Math.Abs(Mz(i))
            If Math.Abs(Vx(i)) > Vx_max Then Vx_max = Math.Abs(Vx(i))
            If Math.Abs(Vy(i)) > Vy_max Then Vy_max = Math.Abs(Vy(i))
        Next

    End Sub
    ''' <summary>
    ''' As_reparti is the required area in m². Each hoop has two legs, so it gives 2 × Aire. The
    ''' result is written into CadreHA, and LitInf and LitInf_Y are each replaced by a single
    ''' two-bar vertical hoop.
    ''' </summary>
    Private Sub Calcul_cadre_Reprise_T(ByVal As_reparti As Double, ByRef rtf As RtfAnsiTextWriter)
        Dim Arm_crit, epr_av As Double
        Dim k As Integer
        Dim msg As String = String.Empty
        With General.Semel

            With .CadreHA

                ' Recherche des diamètres minimaux pour les cadres verticaux de reprise

                If General.Semel.CadreHA_ØProj > 0.001 Then
                    'Cas où le ferraillage est imposé
                    .ØHA = General.Semel.CadreHA_ØProj
                    ' With an imposed diameter, the count starts at 2 and rises one at a time. For
                    ' HA10 (0.785 cm² per leg) and 6.76 cm², the trials are 3.14, 4.71, 6.28 and
                    ' 7.85, so nAt = 5.
                    .nAt = 2
                    Arm_crit = 2 * .nAt * .Aire
                    Do Until Arm_crit >= As_reparti
                        .nAt += 1
                        Arm_crit = 2 * .nAt * .Aire
                    Loop

                Else
                    ' Without an imposed diameter, the count is fixed by the cap height and only
                    ' the diameter grows.
                    .ØHA = General.aci.Ø_Norm(1)
                    ' About one hoop per 30 cm. Math.Round rounds halves to even, so h = 1.5 gives
                    ' 5, h = 0.75 gives 2.5 → 2, and h = 0.45 gives 1.5 → 2.
                    .nAt = CInt(Math.Round(General.Semel.h / 0.3))
                    If .nAt < 1 Then .nAt = 1
                    Arm_crit = (2 * .nAt * .Aire) 'Aire() retourne l'aire d'un brin: 2 brins par cadre, comme ci-dessus. 
                    k = 1
                    ' Diameters Ø_Norm(2) to Ø_Norm(5) are tried in turn as k grows. When k
                    ' reaches 6 the search stops with a warning and HA20 (Ø_Norm(6)) is taken,
                    ' as the warning says. The hoop count nAt is never changed in this branch.
                    Do Until Arm_crit >= As_reparti

                        k += 1
                        If k + 1 > 6 Then
                            msg = "Armatures pour cadre anti-éclatement: le diamètre n'a pu être calculé. Il est pris HA20 pour pouvoir continuer le calcul."
                            General.Aff.msg_Avertiss.Add(msg)
                            .ØHA = General.aci.Ø_Norm(6)
                            Arm_crit = 2 * .nAt * .Aire
                            Exit Do
                        End If
                        If Not General.aci.Ha_Tr(k) Then Continue Do
                        .ØHA = General.aci.Ø_Norm(k)
                        Arm_crit = 2 * .nAt * .Aire
                    Loop
                End If

                rtf.WriteStartGroup()
                rtf.FontSize = 12
                rtf.FontSize = 9
                rtf.WriteString("  - Cadres anti-éclatement: ")
                rtf.NewLine()
                rtf.WriteString("      ● " & .nAt.ToString("#0") & " cadres HA" & (.ØHA * 1000).ToString("#0") &
                                " pour une section totale de " & (Arm_crit * 10000).ToString("#0.00") & " cm².")
                rtf.NewLine()
                rtf.WriteString("      ● espacements depuis la surface supérieure de la semelle (cm): ")
                ' Spacing in metres, truncated down to whole centimetres. With h = 1.5 and nAt =
                ' 5: 1.5 / 6 = 0.25, printed as 6 x 25.0.
                epr_av = Math.Truncate(General.Semel.h / (.nAt + 1) * 100) / 100
                rtf.WriteString((.nAt + 1).ToString & " x " & (epr_av * 100).ToString("#0.0"))
                rtf.NewLine()

                ' Two vertical hoops, one in each direction, with the same diameter as the
                ' horizontal ones, hold the anti-bursting hoops in place.
                Dim Pcadre_X As Ferraillage_HA
                Pcadre_X = New Ferraillage_HA
                With Pcadre_X
                    .nbar = 2
                    .ØHA = General.Semel.CadreHA.ØHA
                End With
                Dim Pcadre_Y As Ferraillage_HA
                Pcadre_Y = New Ferraillage_HA
                With Pcadre_Y
                    .nbar = 2
                    .ØHA = General.Semel.CadreHA.ØHA
                End With
                With General.Semel
                    ' Clear followed by Add leaves exactly one entry in each list, which is what
                    ' the length lines below and later readers of Item(0) rely on.
                    .LitInf.Clear()
                    .LitInf.Add(Pcadre_X)
                    .LitInf_Y.Clear()
                    .LitInf_Y.Add(Pcadre_Y)
                End With
                rtf.WriteString("  - Cadres verticaux pour tenir les cadres anti_éclatement: ")
                rtf.NewLine()
                With General.Semel.LitInf.Item(0)
                    rtf.WriteString("      ● Cadres // à X : " & .nbar.ToString & "  cadres HA" & (.ØHA * 1000).ToString)
                    rtf.NewLine()
                End With
                With General.Semel.LitInf_Y.Item(0)
                    rtf.WriteString("      ● Cadres // à Y : " & .nbar.ToString & "  cadres HA" & (.ØHA * 1000).ToString)
                    rtf.NewLine()
                End With
            End With
            rtf.WriteEndGroup()

            'Calcul de la longueur de l'acier du cadre 'anti eclatementt de ce fait
            k = Indice_Acier(.CadreHA.ØHA) 'Recherche de l'indice pour déterminer le mandrin de cintrage.
            ' The horizontal hoop runs around the cap inside the side cover: 2 × (bx + by − 4 ×
            ' enrLat). For bx = by = 1.2, enrLat = 0.05 and Ø = 0.012, that is 4.4 m plus 0.20 m
            ' for the hooks, plus the mandrel term. The X and Y vertical hoops below have lengths
            ' of 2 × width plus 2 × height, and the Y hoop also takes 2Ø off its height.
            .CadreHA.LtCadre = (2 * (.bx + .by - 4 * .enrLat)) + (1.426 * Dm_At(k) / 2) + 16.713 * .CadreHA.ØHA
            '2 crochets à 135°+redressement+chevauchement+pliage+épingle retour qui se fait à 135°
            General.Semel.LitInf.Item(0).Lacier1 = (2 * (.bx - 2 * .enrLat - 2 * .CadreHA.ØHA)) + 2 * (.h - .enrInf - .enrSup) +
                                              (1.426 * Dm_At(k) / 2) + 16.713 * .CadreHA.ØHA
            '2 crochets à 135°+redressement+chevauchement+pliage+épingle retour qui se fait à 135°
            General.Semel.LitInf_Y.Item(0).Lacier1 =
                (2 * (.by - 2 * .enrLat - 2 * .CadreHA.ØHA)) + 2 * (.h - .enrInf - .enrSup - 2 * .CadreHA.ØHA) +
                (1.426 * Dm_At(k) / 2) + 16.713 * .CadreHA.ØHA

        End With
    End Sub


#End Region

End Module
