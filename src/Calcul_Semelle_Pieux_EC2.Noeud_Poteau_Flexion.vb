' Checks the concrete node under a column on a two-pile cap in bending, and the compression in the
' concrete strut, writing each check into an RTF calculation note.
' Verification_Noeud_Poteau_Flexion first sums the factored loads for each combination. It then
' finds the largest reaction on each pile and derives the node facet widths and depths, the strut
' angles, the stresses and the horizontal tie forces. Whenever a stress exceeds the limit it asks
' the user whether to continue. Only if the user does not stop it does it hand everything to
' Ecriture_NdC_NoeudSousPoteau, which recomputes the facet stresses and prints OK or Non
' Satisfaisant. Verification_Compression_Bielle_Beton takes a strut angle, facet depth and
' reactions from its caller and checks the mean strut section. The shared objects bet, Semel,
' Poto, Pieu and General supply concrete, cap, column, pile and combination data to all three
' methods.
Imports To_Rtf

Partial Module Calcul_Semelle_Pieux_EC2

    ''' <summary>
    ''' Results come back through the ByRef arguments: Rg and Rd are the largest positive left and
    ''' right reactions, θg/θd and Y0g/Y0d the strut angles in radians and facet depths, and Tmax
    ''' the governing tie force. Verif is only ever set to False here, when the user answers No, so
    ''' the caller's value stands otherwise. In that case the method exits early, and rtf receives
    ''' nothing and Tmax is left unset.
    ''' </summary>
    Private Sub Verification_Noeud_Poteau_Flexion(ByVal i_chap As Integer, ByRef Rg As Double, ByRef Rd As Double, _
                                                  ByRef θg As Double, ByRef θd As Double, ByRef Y0g As Double, ByRef Y0d As Double,
                                                  ByRef Tmax As Double, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)

        Dim k2 As Integer = 1
        Dim b, d, Aire, a1, a2 As Double
        Dim k1 = 1.0 - bet.fck / 250
        Dim fcd = bet.fck / bet.γcd
        ' With fck = 25 MPa and γcd = 1.5: k1 = 0.9, fcd = 16.67 and σRdmax = 15.0 MPa, raised by
        ' 10 % to 16.5 MPa when the node is confined.
        Dim σRdmax = k2 * k1 * fcd
        If Semel.ConfinementNoeud = True Then
            σRdmax = 1.1 * σRdmax
        End If


        'Détermination de l'aire du poteau : Actuellement rectangulaire ou circulaire
        Select Case Poto.CoffragePoteau
            ' b and d are the column dimensions used as facet widths below. Any CoffragePoteau
            ' value other than 1, 2 or 3 leaves them at zero.
            Case 1, 2 'Poteau rectangulaire ou carré
                Aire = Poto.px * Poto.py   'Aire du poteau
                d = Poto.py
                b = Poto.px
            ' A round column of diameter px is replaced by the square of equal area, so 0.5 m
            ' gives a side of about 0.443 m used for both b and d.
            Case 3 'Poteau rond
                Aire = Math.PI * Poto.px ^ 2 / 4
                d = Math.Sqrt(Aire)
                b = d
        End Select

        With Semel
            'HYPOTHESE: d distance entre l'arase supérieure de la semelle et le barycentre des armatures inférieures
            Dim d0 = .h - .enrInf - 4 / 100

            'CHARGES
            Dim Ng(General.Aff.ELU), Mgx(General.Aff.ELU), Mgy(General.Aff.ELU) As Double
            ' The arrays are indexed by the combination number c.Num, so every Num must lie
            ' between 0 and General.Aff.ELU (or ELScar) or the assignment throws. Numbers with no
            ' combination stay at zero.
            Dim Ngs(General.Aff.ELScar), Mgxs(General.Aff.ELScar), Mgys(General.Aff.ELScar) As Double
            ' 0.025 MN/m³ is 25 kN/m³, so poids is in MN; h = 1.0, bx = 2.0 and by = 1.0 give 0.05
            ' MN. It is added to N, so half of it goes to each side.
            Dim poids As Double = 0.025 * .h * .bx * .by

            ' Each combination row links one load number c.Charge with a factor c.Pond, and rows
            ' sharing Num and Type add up into one combination. Type 1 rows feed the ULS arrays
            ' and type 3 rows the SLS ones. Horizontal forces become moments at the cap base by
            ' multiplying by h, with Hy going into Mx and Hx into My.
            For Each c As Combinaison In General.Combinaisons
                Dim n = c.Num
                ' The self-weight goes with the first load of each combination only.
                Dim premiere = c Is General.Combinaisons.Find(Function(x) x.Num = n And x.Type = c.Type)
                For Each ch As Charge In Semel.Chge
                    If c.Charge = ch.Num And c.Type = 1 Then
                        Ng(n) += ch.N * c.Pond
                        Mgx(n) += ch.Mx * c.Pond + ch.Hy * c.Pond * Semel.h
                        Mgy(n) += ch.My * c.Pond + ch.Hx * c.Pond * Semel.h
                        If .PoidsPropre = True And premiere Then
                            ' The self-weight is added once per combination, with the 1.35 ULS
                            ' factor.
                            Ng(n) += 1.35 * poids
                        End If
                    End If
                    If c.Charge = ch.Num And c.Type = 3 Then
                        Ngs(n) += ch.N * c.Pond
                        Mgxs(n) += ch.Mx * c.Pond + ch.Hy * c.Pond * Semel.h
                        Mgys(n) += ch.My * c.Pond + ch.Hx * c.Pond * Semel.h
                        If .PoidsPropre = True And premiere Then
                            Ngs(n) += poids
                        End If
                    End If
                Next
            Next

            'On recherche le maximum toutes combinaisons confondues
            Dim ind_mxg, ind_mxd As Integer
            ' Because Rg and Rd start at zero, only a positive reaction is retained. If no
            ' combination gives one, the reaction stays 0 and its index stays 1. The strict test
            ' keeps the earlier combination on a tie.
            ind_mxg = 1
            ind_mxd = 1
            Rg = 0
            Rd = 0
            For i = 0 To General.Aff.ELU
                ' My is carried as a couple on the two piles spaced pieuLx apart. N = 2.0 MN, My =
                ' 0.3 MN·m and pieuLx = 1.5 m give 1.0 − 0.2 = 0.8 MN on the left and 1.2 MN on
                ' the right.
                Dim R = Ng(i) / 2 - (Mgy(i) / Pieu.pieuLx)
                If Rg < R Then
                    Rg = R
                    ind_mxg = i
                End If
                Dim Ri = Ng(i) / 2 + (Mgy(i) / Pieu.pieuLx)
                If Rd < Ri Then
                    Rd = Ri
                    ind_mxd = i
                End If
            Next
            'bielle de droite
            Dim Rd_max = Ng(ind_mxd) / 2 + (Mgy(ind_mxd) / Pieu.pieuLx)
            ' Rd_max re-evaluates the reaction of the governing combination, so it equals Rd
            ' whenever a positive reaction was found. S0d is the width over which that reaction
            ' reaches σRdmax across the depth d: 1.2 / (0.5 × 15) = 0.16 m.
            Dim S0d = Rd_max / (d * σRdmax)
            ' Y0 is the root of a quadratic in the facet depth. Example: d0 = 0.91, S0d = 0.16,
            ' pieuLx = 1.5 and b = 0.5 give radical = 0.8281 − 0.32 × 0.58 = 0.6425 and Y0d ≈
            ' 0.108 m. A negative radical (a cap too shallow for the reaction) makes Sqrt return
            ' NaN; the checks are written Not σ <= σRdmax so that a NaN stress fails them.
            Dim radical = d0 ^ 2 - 2 * S0d * (Pieu.pieuLx / 2 - b / 2 + S0d / 2)
            Y0d = d0 - System.Math.Sqrt(radical)
            θd = Math.Atan(S0d / Y0d)
            ' θd comes from tanθ = S0/Y0. With S0d = 0.16 and Y0d = 0.108, θd ≈ 56°, sinθd ≈ 0.829
            ' and the strut force Fc2d = 1.2 / 0.829 ≈ 1.45 MN.
            Dim Fc2d = Rd_max / Math.Sin(θd)
            Dim S2d As Double
            ' For a rectangle, S2 is the inclined facet S0/sinθ times py: 0.16 / 0.829 × 0.5 ≈
            ' 0.0965 m². For a round column it is built from px, py and sinθ instead of S0.
            Select Case Poto.CoffragePoteau
                Case 1, 2 'Poteau rectangulaire ou carré
                    S2d = S0d / Math.Sin(θd) * Poto.py
                Case 3 'Poteau rond
                    S2d = Math.PI * Poto.py / 2 * Poto.px * Math.Sin(θd) / 2
            End Select
            ' In the rectangular case Fc2/S2 simplifies to R / (S0 · py), which equals σRdmax
            ' because d = py: 1.45 / 0.0965 ≈ 15.0 MPa.
            Dim σRd2d = Fc2d / S2d

            'Message d'erreur
            If Not Math.Round(σRd2d, 2) <= Math.Round(σRdmax, 2) Then 'égaux par construction (S0 = R / (d.σRdmax)): comparés tels qu'imprimés
                ' Only the answer No stops the calculation; Yes and Cancel both continue. The
                ' short text goes into msg_Avertiss before the question is appended, so the
                ' warning is kept whatever the answer.
                Dim msg As String = String.Empty
                msg = "Bielle droite sous poteau: Taux de compression σRd2  = " & σRd2d.ToString("#0.00") & " > σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé)"
                General.Aff.msg_Avertiss.Add(msg)
                msg &= Environment.NewLine & "Voulez-vous :" & Environment.NewLine & "  * continuer le calcul (réponse = Oui)?" & Environment.NewLine & "  * arrêter le calcul (réponse = Non)?"
                Dim r As Integer = MessageBox.Show(msg, "Module de calcul: compression bielle", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                If r = DialogResult.No Then
                    Verif = False
                    Exit Sub
                End If
            End If

            'Hauteur minimale
            a1 = Rd_max / Math.Tan(θd)
            ' a1 is the horizontal component R / tanθ of the strut force, which is the tie force
            ' from this side: 1.2 / 1.48 ≈ 0.81 MN. σc0d spreads it over the vertical facet d ×
            ' Y0d: 0.81 / (0.5 × 0.108) ≈ 15.0 MPa, again equal to the limit.
            Dim h0d = a1
            Dim σc0d = h0d / (d * Y0d)

            'Message d'erreur
            If Not Math.Round(σc0d, 2) <= Math.Round(σRdmax, 2) Then
                Dim msg As String = String.Empty

                msg = "Bielle droite sous poteau: Taux de compression  σc0  = " & σc0d.ToString("#0.00") & " > σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé)"
                General.Aff.msg_Avertiss.Add(msg)
                msg &= Environment.NewLine & "Voulez-vous :" & Environment.NewLine & "  * continuer le calcul (réponse = Oui)?" & Environment.NewLine & "  * arrêter le calcul (réponse = Non)?"
                Dim r As Integer = MessageBox.Show(msg, "Module de calcul: compression bielle", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                If r = DialogResult.No Then
                    Verif = False
                    Exit Sub
                End If
            End If

            'bielle de gauche
            Dim Rg_max = Ng(ind_mxg) / 2 - (Mgy(ind_mxg) / Pieu.pieuLx)
            ' The left side uses its own governing combination. When it differs from the right
            ' one, S0d is recomputed from that combination's right reaction, so both widths in the
            ' left geometry come from the same loads. This recomputed S0d is also the value later
            ' passed to the report as x1.
            Dim S0g = Rg_max / (d * σRdmax)
            If ind_mxg <> ind_mxd Then
                Dim Rd_max2 = Ng(ind_mxg) / 2 + (Mgy(ind_mxg) / Pieu.pieuLx)
                S0d = Rd_max2 / (d * σRdmax)
            End If
            ' The left facet lies beyond the right one, hence + b/2 − S0d in the bracket.
            ' Continuing the example, S0g = 0.8 / 7.5 ≈ 0.107 and the bracket is 0.75 + 0.25 −
            ' 0.16 − 0.053 ≈ 0.787. The radical is 0.8281 − 0.213 × 0.787 ≈ 0.660, giving Y0g ≈
            ' 0.097 m.
            radical = d0 ^ 2 - 2 * S0g * (Pieu.pieuLx / 2 + b / 2 - S0d - S0g / 2)

            Y0g = d0 - System.Math.Sqrt(radical)
            θg = Math.Atan(S0g / Y0g)
            ' The strut force, section and stress mirror the right side, with θg from S0g / Y0g ≈
            ' 1.10, i.e. about 48°.
            Dim Fc2g = Rg_max / Math.Sin(θg)
            Dim S2g As Double
            Select Case Poto.CoffragePoteau
                Case 1, 2 'Poteau rectangulaire ou carré
                    S2g = S0g / Math.Sin(θg) * Poto.py
                Case 3 'Poteau rond
                    S2g = Math.PI * Poto.py / 2 * Poto.px * Math.Sin(θg) / 2
            End Select
            Dim σRd2g = Fc2g / S2g

            'Message d'erreur
            If Not Math.Round(σRd2g, 2) <= Math.Round(σRdmax, 2) Then
                Dim msg As String = String.Empty

                msg = "Bielle gauche sous poteau: Taux de compression σRd2  = " & σRd2g.ToString("#0.00") & " > σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé)"
                General.Aff.msg_Avertiss.Add(msg)
                msg &= Environment.NewLine & "Voulez-vous :" & Environment.NewLine & "  * continuer le calcul (réponse = Oui)?" & Environment.NewLine & "  * arrêter le calcul (réponse = Non)?"
                Dim r As Integer = MessageBox.Show(msg, "Module de calcul: compression bielle", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                If r = DialogResult.No Then
                    Verif = False
                    Exit Sub
                End If
            End If

            'Hauteur minimale
            a2 = Rg_max / Math.Tan(θg)
            ' a2 is the left counterpart of a1: 0.8 / 1.10 ≈ 0.73 MN in the example.
            Dim h0g = a2
            Dim σc0g = h0g / (d * Y0g)

            'Message d'erreur
            If Not Math.Round(σc0g, 2) <= Math.Round(σRdmax, 2) Then
                Dim msg As String = String.Empty
                msg = "Bielle gauche sous poteau: Taux de compression  σc0  = " & σc0g.ToString("#0.00") & " > σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé)"
                General.Aff.msg_Avertiss.Add(msg)
                msg &= Environment.NewLine & "Voulez-vous :" & Environment.NewLine & "  * continuer le calcul (réponse = Oui)?" & Environment.NewLine & "  * arrêter le calcul (réponse = Non)?"
                Dim r As Integer = MessageBox.Show(msg, "Module de calcul: compression bielle", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                If r = DialogResult.No Then
                    Verif = False
                    Exit Sub
                End If
            End If

            ' Tmax is the larger of the two horizontal strut forces, since h0d equals a1; the
            ' example gives Max(0.73, 0.81) = 0.81 MN.
            Tmax = Math.Max(a2, h0d)
        ' The arguments map by position onto the writer's differently named parameters. d0 goes to
        ' d, the column depth d goes to b, Rd_max and Rg_max go to fcd11 and fcd21, S0d and S0g go
        ' to x1 and x2, and the tie forces h0d and a2 go to Td and Tg.
        Ecriture_NdC_NoeudSousPoteau(i_chap, d0, σRdmax, Rd_max, S0d, Y0d, θd, d, h0d, Fc2d, S2d, σRd2d, Rg_max, S0g, Y0g, θg, a2, Fc2g, S2g, σRd2g, Tmax, rtf)
        End With

    End Sub

    ''' <summary>
    ''' Writes the node check as one RTF group. It does not receive the facet stresses σc0 but
    ''' recomputes them as Td / (b · y0), so b must be the dimension the caller used. Like σRd2,
    ''' they are compared after rounding to two decimals, the same test as the caller's, so the
    ''' printed verdict agrees with the warnings.
    ''' </summary>
    Private Sub Ecriture_NdC_NoeudSousPoteau(ByVal ichap As Integer, ByVal d As Double, ByVal σRdmax As Double, ByVal fcd11 As Double, ByVal x1 As Double,
                                               ByVal y0d As Double, ByVal θd As Double, ByVal b As Double, ByVal Td As Double, ByVal fc2d As Double,
                                               ByVal S2d As Double, ByVal σRd2d As Double, ByVal fcd21 As Double, ByVal x2 As Double, ByVal y0g As Double,
                                               ByVal θg As Double, ByVal Tg As Double, ByVal fc2g As Double, ByVal S2g As Double, ByVal σRd2g As Double, ByVal Tmax As Double,
                                               ByRef rtf As RtfAnsiTextWriter)
        With rtf
            .WriteStartGroup()

            rtf.FontSize = 12

            rtf.FontSize = 10
            .Underline = True
            .WriteString(ichap.ToString & " - " & "1    Vérification au noeud sous poteau")
            .Underline = False
            rtf.FontSize = 9
            .NewLine()
            .NewLine()

            .WriteString("Noeud classé en compression sans tirant ancré - Art. 6.5.4(4)a")
            .NewLine()
            .WriteString("Par hypothèse, d distance entre génératrice supérieure de la semelle et barycentre des armatures inférieures - d :")
            .NewLine()
            ' σRdmax already includes the 10 % increase when confined, so the same value is
            ' printed in either branch; only the wording differs.
            If Semel.ConfinementNoeud = True Then
                .WriteString("Noeud sous poteau confiné, majoration de σRdmax de 10% soit σRdmax = " & σRdmax.ToString("#0.00") & " Mpa.")
                .NewLine()
            Else
                .WriteString("σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (= k1 . ν . fcd) - contrainte de compression maximale autorisée par l'Eq. 6.60 de l'EN1992-1-1.")
                .NewLine()
            End If

            .NewLine()
            .Underline = True
            .WriteString("► Vérification en bielle de droite :")
            .Underline = False
            .NewLine()
            .WriteString("   ▪ Effort ELU maximum de compression sous le poteau R max : " & fcd11.ToString("#0.000") & " MN ")
            .NewLine()
            .WriteString("   ▪ Contrainte de compression sous le poteau σRd1 = σRdmax sous x1 soit " & σRdmax.ToString("#0.00") & " Mpa ")
            .WriteString("   ▪ x1 longueur développée pour contrainte maximale - x1 : " & x1.ToString("#0.000") & " m ")
            .NewLine()
            .WriteString("   ▪ Profondeur de la facette S0 - Y0 : " & y0d.ToString("#0.000") & " m.")
            .NewLine()
            ' Angles arrive in radians and are converted to degrees only for printing.
            .WriteString("   ▪ Angle de la bielle  θ = " & (θd * 180 / Math.PI).ToString("#0.00") & "°.")
            .NewLine()
            .WriteString("   ► Taux de compression σc0 sur la facette S0 :")
            .NewLine()
            .WriteString("        → Effort maximum de compression - Fc0 : " & Td.ToString("#0.000") & " MN ")
            .NewLine()
            ' The area printed here, y0 × b, is the denominator of σc0 just below.
            .WriteString("        → Aire de la facette S0 = " & (y0d * b).ToString("#0.000") & " m² (y0 = " & y0d.ToString("#0.000") & " m et b = " & b.ToString("#0.000") & " m).")
            .NewLine()
            Dim σc0d = Td / (b * y0d)
            .WriteString("        → Contrainte de compression sur la facette σc0 = " & σc0d.ToString("#0.00") & " MPa ")
            If Not Math.Round(σc0d, 2) <= Math.Round(σRdmax, 2) Then
                .WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " Mpa   -- ")
                .Bold = True
                .WriteString("Non Satisfaisant")
                .Bold = False
                .NewLine()
            Else
                .WriteString("< σRdmax =" & σRdmax.ToString("#0.00") & " Mpa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("OK")
                .Bold = False
                .NewLine()
            End If
            .WriteString("   ► Taux de compression σRd2 sur la facette S2  (= σRd3) :")
            .NewLine()
            .WriteString("        → Etat hydrostatique des contraintes σc0 = σRd2 = σRd3 ")
            .NewLine()
            .WriteString("        → Fc2 Effort maximum de compression dans la bielle - Fc2 :" & fc2d.ToString("#0.000") & " MN ")
            .NewLine()
            .WriteString("        → Aire de la bielle - S2 :" & S2d.ToString("#0.000") & " m².")
            .NewLine()
            .WriteString("        → Contrainte de compression dans la bielle σRd2 = " & σRd2d.ToString("#0.00") & " MPa ")
            If Not Math.Round(σRd2d, 2) <= Math.Round(σRdmax, 2) Then
                .WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("Non Satisfaisant")
                .Bold = False
                .NewLine()
            Else
                .WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("OK")
                .Bold = False
                .NewLine()
            End If
            ' Td is printed both as Fc0 and as the tie force because the horizontal strut
            ' component is what the tie must carry.
            .WriteString("   ► Effort maximum sur le tirant par la bielle de droite - Td : " & Td.ToString("#0.000") & " MN ")
            .NewLine()
            .NewLine()
            .Underline = True
            .WriteString("► Vérification en bielle de gauche :")
            .Underline = False
            .NewLine()
            .WriteString("   ▪ Effort ELU maximum de compression sous le poteau R max : " & fcd21.ToString("#0.000") & " MN ")
            .NewLine()
            .WriteString("   ▪ Contrainte de compression sous le poteau σRd1 = σRdmax sous x2 soit " & σRdmax.ToString("#0.00") & " Mpa ")
            .WriteString("   ▪ x2 longueur développée pour contrainte maximale - x2 : " & x2.ToString("#0.000") & " m ")
            .NewLine()
            .WriteString("   ▪ Profondeur de la facette S0 - Y0 : " & y0g.ToString("#0.000") & " m.")
            .NewLine()
            .WriteString("   ▪ Angle de la bielle  θ = " & (θg * 180 / Math.PI).ToString("#0.00") & "°.")
            .NewLine()
            .WriteString("   ► Taux de compression σc0 sur la facette S0 :")
            .NewLine()
            .WriteString("        → Effort maximum de compression - Fc0 : " & Tg.ToString("#0.000") & " MN ")
            .NewLine()
            .WriteString("        → Aire de la facette S0 = " & (y0g * b).ToString("#0.000") & " m² (y0 = " & y0g.ToString("#0.000") & " m et b = " & b.ToString("#0.000") & " m).")
            .NewLine()
            Dim σc0g = Tg / (b * y0g)
            .WriteString("        → Contrainte de compression sur la facette σc0 = " & σc0g.ToString("#0.00") & " MPa ")
            If Not Math.Round(σc0g, 2) <= Math.Round(σRdmax, 2) Then
                .WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " Mpa   -- ")
                .Bold = True
                .WriteString("Non Satisfaisant")
                .Bold = False
                .NewLine()
            Else
                .WriteString("< σRdmax =" & σRdmax.ToString("#0.00") & " Mpa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("OK")
                .Bold = False
                .NewLine()
            End If
            .WriteString("   ► Taux de compression σRd2 sur la facette S2  (= σRd3) :")
            .NewLine()
            .WriteString("        → Etat hydrostatique des contraintes σc0 = σRd2 = σRd3 ")
            .NewLine()
            .WriteString("        → Fc2 Effort maximum de compression dans la bielle - Fc2 :" & fc2g.ToString("#0.000") & " MN ")
            .NewLine()
            .WriteString("        → Aire de la bielle - S2 :" & S2g.ToString("#0.000") & " m².")
            .NewLine()
            .WriteString("        → Contrainte de compression dans la bielle σRd2 = " & σRd2g.ToString("#0.00") & " MPa ")
            If Not Math.Round(σRd2g, 2) <= Math.Round(σRdmax, 2) Then
                .WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("Non Satisfaisant")
                .Bold = False
                .NewLine()
            Else
                .WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " MPa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("OK")
                .Bold = False
                .NewLine()
            End If
            .WriteString("   ► Effort maximum sur le tirant par la bielle de gauche - Tg : " & Tg.ToString("#0.000") & " MN ")
            .NewLine()

            .NewLine()
            .Underline = True
            ' Tmax is printed as received from the caller and is not recomputed from Td and Tg
            ' here.
            .WriteString("► Effort dimensionnant pour le tirant Tmax : " & Tmax.ToString("#0.000") & " MN ")
            .Underline = False
            .NewLine()
            .NewLine()
            .WriteEndGroup()
        End With

    End Sub

    ''' <summary>
    ''' Checks the mean section of a strut against 0.6 · k1 · fcd, which is 9.0 MPa for fck = 25 and
    ''' γcd = 1.5 and lower than the node limit. It only writes the verdict into the note; it
    ''' neither stops the calculation nor returns a result.
    ''' </summary>
    Private Sub Verification_Compression_Bielle_Beton(ByVal bef As Double, ByVal Y0 As Double, ByVal RmaxU As Double, ByVal RmaxUPP As Double, ByVal θ As Double, _
                                                      ByVal RegionX As Integer, ByRef rtf As RtfAnsiTextWriter)
        Dim S2 As Double
        Dim b, d, Aire, Aire_bielle, S1 As Double
        Dim k1 = 1.0 - bet.fck / 250
        Dim fcd = bet.fck / bet.γcd
        Dim σc0 As Double
        Dim σRdmax = 0.6 * k1 * fcd
        Dim Rmax As Double

        With Semel

            ' The reaction including self-weight is used when PoidsPropre is set. Dividing by sinθ
            ' turns the vertical reaction into the strut force: 1.2 / 0.829 ≈ 1.45 MN. θ must
            ' therefore be in radians and nonzero.
            If .PoidsPropre = True Then
                Rmax = RmaxUPP / Math.Sin(θ)
            Else
                Rmax = RmaxU / Math.Sin(θ)
            End If

            'Section de la bielle au milieu
            S1 = bef * .by

            'Section de la bielle sous poteau
            Select Case Poto.CoffragePoteau
                ' Under a rectangular column the facet length is the hypotenuse of px/2 and Y0: px
                ' = 0.5 and Y0 = 0.108 give √(0.0625 + 0.0117) ≈ 0.272 m, hence S2 = 0.272 × 0.5 ≈
                ' 0.136 m².
                Case 1, 2 'Poteau rectangulaire ou carré
                    d = Math.Sqrt(Poto.px ^ 2 / 4 + Y0 ^ 2)
                    S2 = d * Poto.py
                ' A round column is again replaced by the square of equal area, and S2 is the area
                ' of an ellipse with semi-axes d/2 and b/2.
                Case 3 'Poteau rond
                    Aire = Math.PI * Poto.px ^ 2 / 4
                    b = Math.Sqrt(Aire)
                    d = Math.Sqrt(b ^ 2 / 4 + Y0 ^ 2)
                    S2 = Math.PI * d / 2 * b / 2
            End Select

            ' The stress is checked on the average of the mid-strut section S1 = bef · by and the
            ' section under the column. With S1 = 0.5 and S2 = 0.136, Aire_bielle = 0.318 m² and
            ' 1.45 MN gives σc0 ≈ 4.6 MPa. Unlike the node checks, the comparison below uses
            ' unrounded values.
            Aire_bielle = (S1 + S2) / 2
            σc0 = Rmax / Aire_bielle

        End With

        With rtf
            .WriteStartGroup()
            rtf.FontSize = 12

            rtf.FontSize = 9

            .WriteString("La bielle est en zone de compression fissurée avec des armatures pour contrôler le fendage - Art. 6.5.2(2)")
            .NewLine()
            ' Only RegionX values 1 to 3 add a sentence; any other value writes nothing about the
            ' region.
            Select Case RegionX
                Case 1
                    .WriteString("La bielle s'épanouit dans le cadre d'une région de discontinuité partielle - Voir §3.1 de la présente note de calcul.")
                Case 2
                    .WriteString("La bielle s'épanouit dans le cadre d'une région de discontinuité totale - Art. 6.5.3(3)b - Voir §3.1 de la présente note de calcul.")
                    .NewLine()
                Case 3
                    .WriteString("La bielle s'épanouit dans le cadre d'une région de discontinuité intermédiaire - Voir §3.1 de la présente note de calcul.")
                    .NewLine()
            End Select

            .WriteString("σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (= 0,6 . ν . fcd) - contrainte de compression maximale autorisée par l'Eq. 6.56 de l'EN1992-1-1.")
            .NewLine()
            .WriteString("► Vérification du taux de compression dans la section moyenne de la bielle :")
            .NewLine()
            .WriteString("   ▪ Effort maximum de compression sur la section moyenne, Fc0 = " & Rmax.ToString("#0.000") & " MN ")
            .NewLine()
            .WriteString("   ▪ Largeur efficace de la bielle bef = " & bef.ToString("#0.000") & " m.")
            .NewLine()
            .WriteString("   ▪ Aire de la section moyenne = " & Aire_bielle.ToString("#0.000") & " m² (sous poteau S2 = " & S2.ToString("#0.000") & " m² et milieu de bielle S1 = " & S1.ToString("#0.000") & " m²).")
            .NewLine()
            .WriteString("   ▪ Contrainte de compression sur la facette σc0 = " & σc0.ToString("#0.00") & " Mpa ")
            If Not σc0 <= σRdmax Then
                .WriteString("> σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("Non Satisfaisant")
                .Bold = False
                .NewLine()
            Else
                .WriteString("< σRdmax = " & σRdmax.ToString("#0.00") & " Mpa (taux de compression maximum autorisé) -- ")
                .Bold = True
                .WriteString("OK")
                .Bold = False
                .NewLine()
            End If
            .NewLine()

            .WriteEndGroup()
        End With
    End Sub
End Module
