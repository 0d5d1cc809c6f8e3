' Checks the compressive stress at a pile-head support node of a pile cap against the node limit
' of EN1992-1-1 Eq. 6.61, and writes each result, plus the bottom tie reinforcement area, into an
' RTF report. Both node checks build the same limit from the shared concrete object bet. They take
' the bearing area from Semel.type, using Pieu for type 2 and Barrette for type 3. They then test
' the stress on the pile head and in the inclined strut against that limit. The two-pile flexion
' variant repeats the checks for a left and a right reaction, while the single variant picks one
' reaction through Semel.PoidsPropre. Each method opens and closes its own RTF group on the writer
' it receives.
Partial Module Calcul_Semelle_Pieux_EC2

    ''' <summary>
    ''' Runs the node check twice, once for the left pile with Rg and θg and once for the right pile
    ''' with Rd and θd. Both piles share one area Apieu and one limit σrdmaxNUD. θg and θd go
    ''' straight into Math.Sin, so they must be in radians.
    ''' </summary>
    Private Sub Verification_Noeud_Appui_Poteau_Flexion(ByVal i_chap As Integer, ByVal Rg As Double, ByVal Rd As Double, ByVal θg As Double, ByVal θd As Double, ByRef Verif As Boolean, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
        'V1.5

        Dim kz As Double = 0.85
        ' Strength reduction factor ν. With fck = 30 it gives 1 − 30/250 = 0.88.
        Dim Nu As Double = 1 - bet.fck / 250
        Dim Numax As Double = bet.fck / bet.γcd 'Note 2 de la pr EN1992-1-1-2004
        ' Worked example: with fck = 30 and γcd = 1.5, fcd = 20 and σRdmax = 0.85 × 0.88 × 20 =
        ' 14.96 MPa. This single limit is used for both the pile-head test and the strut test.
        Dim σrdmaxNUD As Double = kz * Nu * Numax 'Art, 6.5.4(4) Eq.(6.61)
        Dim Apieu As Double

        With Semel
            Select Case .type
                Case 2 'Semelle isolée sur pieu
                    ' Circular section. A diameter of 0.6 gives π × 0.36 / 4 ≈ 0.283 m².
                    Apieu = (Math.PI * Pieu.Øpieu ^ 2) / 4
                Case 3 'Semelle isolée sur barrette
                    ' Only types 2 and 3 assign Apieu. For any other type it stays 0, and the
                    ' Double divisions below yield infinity or NaN instead of throwing.
                    Apieu = Barrette.Bar_x * Barrette.Bar_y
            End Select

            ' Reaction in MN over area in m² gives MPa directly. For example, 2 MN over 0.283 m²
            ' is about 7.07 MPa.
            Dim σrdpieug As Double = Rg / Apieu
            Dim σrdpieud As Double = Rd / Apieu

            ' The strut force is the vertical reaction projected along the strut, and the strut
            ' section is the pile area projected by the same sine. The strut stress therefore
            ' equals σRd1 / sin²θ, which is never below the head stress for θ in (0, π/2]. At θ =
            ' 0.785 rad (45°), 7.07 MPa becomes about 14.14 MPa.
            Dim Fc2g As Double = Rg / Math.Sin(θg)
            Dim Fc2d As Double = Rd / Math.Sin(θd)
            Dim Abielleg As Double = Apieu * Math.Sin(θg)
            Dim Abielled As Double = Apieu * Math.Sin(θd)
            Dim σrdpielleg As Double = Fc2g / Abielleg
            Dim σrdpielled As Double = Fc2d / Abielled

            ' traitement du fichier RTF pour édition 
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 10
            rtf.Underline = True
            ' The heading number comes from the caller's chapter index i_chap followed by " - 3".
            rtf.WriteString(i_chap.ToString & " - 3" & "    Vérification au noeud d'appui")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteString("Noeud classé en compression-traction avec un tirant ancré dans une direction - Art. 6.5.4(4)b")
            rtf.NewLine()
            ' The limit is printed once and then reused as the reference in every comparison
            ' below.
            rtf.WriteString("σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa (= k2 . ν . fcd) - contrainte de compression maximale autorisée par l'Eq. 6.61 de l'EN1992-1-1.")
            rtf.NewLine()

            rtf.Underline = True
            rtf.Bold = True
            rtf.WriteString("Pieu gauche :")
            rtf.Underline = False
            rtf.Bold = False
            rtf.NewLine()

            rtf.WriteString("► Vérification au niveau de la tête de pieu ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort maximum de compression sur la tête de pieu R = " & Rg.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire du pieu  = " & Apieu.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression au niveau de la tête de pieu σRd1 = " & σrdpieug.ToString("#0.00") & " MPa ")
            ' A stress exactly equal to σRdmax takes the OK branch. Only the OK branch adds the
            ' italic note about the pile's own concrete resistance.
            If σrdpieug > σrdmaxNUD Then
                rtf.WriteString("> σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σrdmaxNUD.ToString("#0.00") & " Mpa  -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
                rtf.Italic = True
                rtf.WriteString("     Attention: cette évaluation n'est pas significative car la résistance limite à l'ELU du béton du pieu, déterminée par la NF P94262, est plus faible que la valeur de σRdmax, ici présentée, conforme à l'eq. 6.62 de là'EN1992-1-1.")
                rtf.Italic = False
                rtf.NewLine()
            End If
            rtf.WriteString("► Vérification au niveau de la bielle venant prendre appui sur la tête de pieu")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort maximum de compression dans la bielle Fc2 = " & Fc2g.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire de la bielle  = " & Abielleg.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression dans la bielle σRd2 = " & σrdpielleg.ToString("#0.00") & " MPa ")
            ' Written as Not <=, so a NaN strut stress falls into Non Satisfaisant. With the >
            ' test used for the head stress, a NaN would print OK instead.
            If Not σrdpielleg <= σrdmaxNUD Then
                rtf.WriteString("> σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If

            ' The right-pile block mirrors the left one line for line, using Rd, σrdpieud, Fc2d
            ' and Abielled. Any change to one block must be copied to the other.
            rtf.Underline = True
            rtf.Bold = True
            rtf.WriteString("Pieu droit :")
            rtf.Underline = False
            rtf.Bold = False
            rtf.NewLine()

            rtf.WriteString("► Vérification au niveau de la tête de pieu ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort maximum de compression sur la tête de pieu R = " & Rd.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire du pieu  = " & Apieu.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression au niveau de la tête de pieu σRd1 = " & σrdpieud.ToString("#0.00") & " MPa ")
            If σrdpieud > σrdmaxNUD Then
                rtf.WriteString("> σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σrdmaxNUD.ToString("#0.00") & " Mpa  -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
                rtf.Italic = True
                rtf.WriteString("     Attention: cette évaluation n'est pas significative car la résistance limite à l'ELU du béton du pieu, déterminée par la NF P94262, est plus faible que la valeur de σRdmax, ici présentée, conforme à l'eq. 6.62 de là'EN1992-1-1.")
                rtf.Italic = False
                rtf.NewLine()
            End If
            rtf.WriteString("► Vérification au niveau de la bielle venant prendre appui sur la tête de pieu")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort maximum de compression dans la bielle Fc2 = " & Fc2d.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire de la bielle  = " & Abielled.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression dans la bielle σRd2 = " & σrdpielled.ToString("#0.00") & " MPa ")
            If Not σrdpielled <= σrdmaxNUD Then
                rtf.WriteString("> σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σrdmaxNUD.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If
            rtf.NewLine()
            ' Closes the group opened before the heading, so the formatting set in between stays
            ' local to this section.
            rtf.WriteEndGroup()
        End With


    End Sub

    ''' <summary>
    ''' Single-reaction version of the node check. It chooses between RmaxU and RmaxUPP according to
    ''' Semel.PoidsPropre and uses one strut angle θ, given in radians. The limit formula is the
    ''' same as in the flexion variant: 0.85 × (1 − fck/250) × fck/γcd.
    ''' </summary>
    Private Sub Verification_Noeud_Appui(ByVal RmaxU As Double, ByVal RmaxUPP As Double, ByVal θ As Double, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
        'V1.5

        Dim Nu As Double = 1 - bet.fck / 250
        Dim Numax As Double = bet.fck / bet.γcd 'Note 2 de la pr EN1992-1-1-2004
        Dim kz As Double = 0.85
        Dim σrdmax As Double = kz * Nu * Numax 'Art, 6.5.4(4) Eq.(6.61)
        Dim Apieu As Double

        With Semel
            Select Case .type
                Case 2 'Semelle isolée sur pieu
                    Apieu = (Math.PI * Pieu.Øpieu ^ 2) / 4
                Case 3 'Semelle isolée sur barrette
                    Apieu = Barrette.Bar_x * Barrette.Bar_y
            End Select

            Dim σrdpieu As Double
            ' The same PoidsPropre test is repeated for the head stress, the strut force and the
            ' printed Rmax. All three must select the same reaction, or the report would show a
            ' force that does not match its stresses.
            If .PoidsPropre = True Then
                σrdpieu = RmaxUPP / Apieu
            Else
                σrdpieu = RmaxU / Apieu
            End If

            Dim Fc2 As Double
            If .PoidsPropre = True Then
                Fc2 = RmaxUPP / Math.Sin(θ)
            Else
                Fc2 = RmaxU / Math.Sin(θ)
            End If
            ' As in the two-pile check, the strut stress is Rmax / (Apieu · sin²θ). For example, 2
            ' MN on 0.283 m² at 45° gives about 14.14 MPa, against 14.96 MPa for fck = 30.
            Dim Abielle As Double = Apieu * Math.Sin(θ)
            Dim σrdpielle As Double = Fc2 / Abielle
            Dim Rmax As Double

            ' traitement du fichier RTF pour édition 
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 10
            rtf.Underline = True
            ' Unlike the flexion variant, the chapter prefix here is fixed at "3 - 3" and not
            ' taken from a parameter.
            rtf.WriteString("3 - 3" & "    Vérification au noeud d'appui")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteString("Noeud classé en compression-traction avec un tirant ancré dans une direction - Art. 6.5.4(4)b")
            rtf.NewLine()
            rtf.WriteString("σRdmax = " & σrdmax.ToString("#0.00") & " MPa (= k2 . ν . fcd) - contrainte de compression maximale autorisée par l'Eq. 6.61 de l'EN1992-1-1.")
            rtf.NewLine()
            rtf.WriteString("► Vérification au niveau de la tête de pieu ")
            rtf.NewLine()
            If .PoidsPropre = True Then
                Rmax = RmaxUPP
            Else
                Rmax = RmaxU
            End If

            ' Rmax is used only for display. The stresses above were already computed from the
            ' same PoidsPropre choice.
            rtf.WriteString("   ▪ Effort maximum de compression sur la tête de pieu RmaxU = " & Rmax.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire du pieu  = " & Apieu.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression au niveau de la tête de pieu σRd1 = " & σrdpieu.ToString("#0.00") & " MPa ")
            If σrdpieu > σrdmax Then
                rtf.WriteString("> σRdmax = " & σrdmax.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σrdmax.ToString("#0.00") & " Mpa  -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
                rtf.Italic = True
                rtf.WriteString("     Attention: cette évaluation n'est pas significative car la résistance limite à l'ELU du béton du pieu, déterminée par la NF P94262, est plus faible que la valeur de σRdmax, ici présentée, conforme à l'eq. 6.62 de là'EN1992-1-1.")
                rtf.Italic = False
                rtf.NewLine()
            End If
            rtf.WriteString("► Vérification au niveau de la bielle venant prendre appui sur la tête de pieu")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort maximum de compression dans la bielle Fc2 = " & Fc2.ToString("#0.000") & " MN ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Aire de la bielle  = " & Abielle.ToString("#0.000") & " m² ")
            rtf.NewLine()
            rtf.WriteString("   ▪ Contrainte de compression dans la bielle σRd2 = " & σrdpielle.ToString("#0.00") & " MPa ")
            ' Same NaN behaviour as the two-pile strut test: a NaN stress is reported as Non
            ' Satisfaisant.
            If Not σrdpielle <= σrdmax Then
                rtf.WriteString("> σRdmax = " & σrdmax.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.NewLine()
            Else
                rtf.WriteString("< σRdmax = " & σrdmax.ToString("#0.00") & " MPa  -- ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If
            rtf.NewLine()
            rtf.WriteEndGroup()
        End With

    End Sub

    ''' <summary>
    ''' Sizes the bottom tie between two piles as Tmax / fyd and returns the area to the caller
    ''' through Ainf, in m². The report then shows the tie force and this area.
    ''' </summary>
    Private Sub Armature_inferieure_BT_2_pieux(ByVal Tmax As Double, ByRef Ainf As Double, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
        'V1.5

        With Semel
            Dim fyd As Double
            ' Design yield strength. With fyk = 500 and γsd = 1.15 it gives about 434.78 MPa.
            fyd = aci.fyk / aci.γsd

            ' Worked example: Tmax = 1 MN gives 1 / 434.78 ≈ 0.0023 m², printed below as 23.00
            ' cm². A zero fyd would make the result infinity or NaN.
            Ainf = Tmax / fyd

            ' traitement du fichier RTF pour édition 
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            rtf.WriteString("► Modèle Bielle - Tirant :")
            rtf.NewLine()
            ' Tmax is in MN, so multiplying by 1000 shows it in kN. Likewise, Ainf × 10000
            ' converts m² to cm².
            rtf.WriteString("   ▪ Effort sollicitant Traction maximale entre pieux - T : " & (Tmax * 1000).ToString("#0.0") & " KN")
            rtf.NewLine()
            rtf.WriteString("   ▪ Total théorique armatures formant tirant (// à X) - As : " & (Ainf * 10000).ToString("#0.00") & " cm²")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()
        End With

    End Sub

End Module
