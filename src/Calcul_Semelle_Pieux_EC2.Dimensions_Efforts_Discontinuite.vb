Imports Editeur
Imports To_Rtf
Imports Section_Acier

Partial Module Calcul_Semelle_Pieux_EC2


#Region "Verifications associées à la semelle sur 2 pieux"
    '=========================================================================================================================================================================
    'Vérifications associées à la semelle sur 2 pieux
    '=========================================================================================================================================================================
    Private Sub Verification_dimension_semelle_2_pieux_Flexion(ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)

        Dim msgbox As String

        With Semel

            ''Vérification des dimensions
            rtf.WriteStartGroup()
            rtf.FontSize = 10
            rtf.Underline = True
            rtf.WriteString("2 - 2  Dimensions et Efforts Appliqués")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()

            ''Distance entre axes des pieux
            rtf.WriteString("   ● Distance entre axes des pieux :") 'Suivant la norme NF P 94-261
            Select Case Pieu.pieuLx
                ' The factor sits just under 3 so that a spacing of exactly 3 Ø, after
                ' floating-point rounding, still passes.
                Case Is < 2.99999999 * Pieu.Øpieu
                    rtf.WriteString(" lt < 3 x Ø pieu - Non Satisfaisant - interaction entre les 2 pieux.")
                    rtf.NewLine()
                Case Else
                    rtf.WriteString(" lt ≥ 3 x Ø pieu - ")
                    rtf.Bold = True
                    rtf.WriteString("OK")
                    rtf.Bold = False
                    rtf.NewLine()
            End Select

            ''Hauteur semelle
            rtf.WriteString("   ● Hauteur semelle : ")
            rtf.NewLine() 'Suivant la norme NF P 94-261
            rtf.WriteString(" le rapport L/h (portée entre pieux/hauteur semelle) est égal à " & (Pieu.pieuLx / .h).ToString("#0.00"))
            ' Equality counts as a beam, so L = 3 h takes the flexure branch.
            If Pieu.pieuLx >= .h * 3 Then
                rtf.WriteString(" > 3. La semelle est considérée comme poutre suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1 - Dimensionnement autorisé par flexion suivant article 9.8.1(2).")
                rtf.NewLine()
            Else
                rtf.WriteString(" < 3. La semelle est considérée comme poutre-voile suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1 - Dimensionnement autorisé par la méthode BT suivant article 9.8.1(2).")
                rtf.NewLine()
            End If
            rtf.WriteEndGroup()

            ''largeur Semelle
            'la tolérance d'implantation doit être conforme à la NF EN 1536
            'La largeur de la semelle doit être supérieure à å pieu + 2 x tolérance d'implantation
            rtf.WriteString("   ● Largeur semelle - elle doit vérifier la formule by ≥ Øpieu + 2 x tolérance d'implantation.")
            rtf.NewLine()

            If .Tolerance_implantationEN1536 = True Then
                rtf.WriteString("     - La tolérance d'implantation doit être conforme à la NF EN 1536. ")
                rtf.NewLine()
            End If
            If .Tolerance_implantationEN12699 = True Then
                rtf.WriteString("     - La tolérance d'implantation doit être conforme à la NF EN 12699. ")
                rtf.NewLine()
            End If

            rtf.WriteString("     - Tolérance d'implantation: " & .debordPieu.ToString("#0.00") & " m.")
            rtf.NewLine()

            If .by < Pieu.Øpieu + 2 * .debordPieu Then
                msgbox = "La largeur de la semelle doit être supérieure à " & (Pieu.Øpieu + 2 * .debordPieu).ToString("#0.00") & " m." & System.Environment.NewLine & _
                    "Voulez-vous continuer ?"
                Dim result As DialogResult = MessageBox.Show(msgbox, "Module de calcul", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                ' Verif is only ever set to False here, never back to True. On No, the routine
                ' stops before the applied-forces part of the report is written.
                If result = Windows.Forms.DialogResult.No Then
                    Verif = False
                    rtf.WriteEndGroup()
                    Exit Sub
                Else
                    msgbox = "► Vérification de la largeur de la semelle: elle doit vérifier la formule : by ≥ Øpieu + 2 x tolérance d'implantation. Or by = " & .by.ToString("#0.00") & " < " & (Pieu.Øpieu + 2 * .debordPieu).ToString("#0.00") & " m."
                    ' On Yes, the shortfall is kept in the warnings list so the report's warnings
                    ' section shows it.
                    Aff.msg_Avertiss.Add(msgbox)

                    rtf.WriteString("     - Non Satisfaisant - Voir § Avertissements.")
                    rtf.NewLine()
                End If
            Else
                rtf.WriteString("     - by = " & .by.ToString("#0.00") & " > " & (Pieu.Øpieu + 2 * .debordPieu).ToString("#0.00") & " m - ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If

        End With

        ''Efforts appliqués à la semelle
        rtf.WriteString("   ● Efforts appliqués à la semelle de fondation : ")
        rtf.NewLine()
        ' Only values 0, 1 and 2 write a description; any other value leaves just the heading.
        Select Case Poto.FlexionX
            Case 0
                rtf.WriteString("     - Poteau sous compression centrée")
                rtf.NewLine()
                rtf.WriteString("     - Valeur de réaction identique sur chaque pieu")
                rtf.NewLine()

            Case 1
                rtf.WriteString("     - Poteau sous flexion composée - base entièrement comprimée")
                rtf.NewLine()
                rtf.WriteString("     - Valeur de réaction différente entre les deux pieux. La semelle est dimensionnée par rapport à la valeur de compression la plus grande.")
                rtf.NewLine()

            Case 2
                rtf.WriteString("     - Poteau sous flexion composée - base partiellement tendue, les armatures du poteau devront s'ancrer dans la semelle.")
                rtf.NewLine()
                ' Traction only changes the message; no reaction is recomputed here.
                If Semel.Traction = True Then
                    rtf.WriteString("     - Sous l'effet du moment, un pieu se retrouve soumis à un effort de traction. Cette méthode de calcul n'est pas appropriée pour le dimensionnement de ce type de semelle.")
                    rtf.NewLine()
                Else
                    rtf.WriteString("     - Valeur de la réaction différente entre les deux pieux. Les deux pieux restent comprimés, quelque soit la combinaison appliquée. La semelle est dimensionnée par rapport à la valeur de compression la plus grande.")
                    rtf.NewLine()
                End If

        End Select

        rtf.NewLine()
        rtf.WriteEndGroup()
    End Sub

    Private Sub Effort_Pieu(Optional ByRef NmaxU As Double = 0, Optional ByRef NmaxS As Double = 0, Optional ByRef RmaxU As Double = 0, Optional ByRef RmaxS As Double = 0, _
                            Optional ByRef RmaxUPP As Double = 0, Optional ByRef RmaxSPP As Double = 0)

        ''Détermination de l'effort normal max
        Dim N() As Double
        Dim Mx() As Double
        Dim My() As Double
        Dim Mz() As Double
        Dim Hx() As Double
        Dim Hy() As Double

        ''Efforts pour les combinaisons de service
        Dim NS() As Double
        Dim MxS() As Double
        Dim MyS() As Double
        Dim MzS() As Double
        Dim HxS() As Double
        Dim HyS() As Double

        Dim NminU As Double 'effort normal min ou max dans les pieux 'champs d'utilisation interne uniquement
        Dim NminS As Double 'effort normal min ou max dans les pieux 'champs d'utilisation interne uniquement

        Dim RminU As Double 'réaction min dans les pieux 'champs d'utilisation interne uniquement
        Dim RminS As Double 'réaction min dans les pieux 'champs d'utilisation interne uniquement

        Dim i As Integer
        Dim Pm As Double 'poids moyen de la semelle et du remblai - effort descendant

        Dim Ra As Double 'réaction à l'axe X
        Dim Rb As Double 'réaction à l'axe Y

        Dim RmaxP As Double 'Réaction maximale dans les pieux pour les combinaisons G + W 'champs d'utilisation interne uniquement

        For Each Co As Combinaison In Combinaisons
            i = Co.Num
            ' Arrays are indexed by Co.Num and grown with ReDim Preserve, so combinations must
            ' come in increasing Num order: a smaller Num later would shrink the arrays and drop
            ' the sums already stored above it. Index 0 is never read by the loops below, so
            ' numbering starts at 1, and with no combination at all N stays Nothing and UBound
            ' fails.
            ReDim Preserve N(i), Mx(i), My(i), Mz(i)
            ReDim Preserve Hx(i), Hy(i) 'Vx et Vy fixeraient la butée latérale
            ReDim Preserve NS(i), MxS(i), MyS(i), MzS(i)
            ReDim Preserve HxS(i), HyS(i)

            For Each Ch As Charge In Semel.Chge

                ' Type 1 combinations feed the ultimate arrays and type 3 the service arrays; any
                ' other type is ignored. A given index is filled in only one set, and the other
                ' set stays at zero there.
                If Co.Charge = Ch.Num And Co.Type = 1 Then
                    N(i) += Ch.N * Co.Pond
                    Mx(i) += Ch.Mx * Co.Pond
                    My(i) += Ch.My * Co.Pond
                    Mz(i) += Ch.Mz * Co.Pond
                    Hx(i) += Ch.Hx * Co.Pond
                    Hy(i) += Ch.Hy * Co.Pond
                End If

                If Co.Charge = Ch.Num And Co.Type = 3 Then
                    NS(i) += Ch.N * Co.Pond
                    MxS(i) += Ch.Mx * Co.Pond
                    MyS(i) += Ch.My * Co.Pond
                    MzS(i) += Ch.Mz * Co.Pond
                    HxS(i) += Ch.Hx * Co.Pond
                    HyS(i) += Ch.Hy * Co.Pond
                End If

            Next Ch
        Next Co

        With Semel
            ' Maxima start at 0, so RmaxU and RmaxS are never negative; if every reaction is below
            ' zero they stay at 0.
            NmaxU = 0
            NmaxS = 0
            RmaxU = 0
            NminU = 0
            RmaxS = 0
            ' Only types 2 and 3 compute reactions; for other types Ra and Rb keep their previous
            ' values.
            For i = 1 To UBound(N)
                ''NMaxU
                Select Case .type
                    Case 2
                        ' Horizontal force times cap height adds to the moment about the pile
                        ' axis, and Ra + Rb always equals N(i). Example: N = 1000, My = 100, Hx =
                        ' 20, h = 1.0, L = 2.0 gives Ra = 500 - 50 - 10 = 440 and Rb = 560.
                        Ra = N(i) / 2 - My(i) / Pieu.pieuLx - Hx(i) * .h / Pieu.pieuLx
                        Rb = N(i) / 2 + My(i) / Pieu.pieuLx + Hx(i) * .h / Pieu.pieuLx

                    Case 3
                        Ra = N(i) / 2 - My(i) / Barrette.Bar_L - Hx(i) * .h / Barrette.Bar_L
                        Rb = N(i) / 2 + My(i) / Barrette.Bar_L + Hx(i) * .h / Barrette.Bar_L

                End Select

                ' The minimum is seeded from the first combination so that it is not held at the
                ' initial 0.
                If i = 1 Then NminU = Ra

                If Ra > RmaxU Then RmaxU = Ra
                If Rb > RmaxU Then RmaxU = Rb

                If Ra < NminU Then NminU = Ra
                If Rb < NminU Then NminU = Rb
            Next i

            ''NMaxU avec Poids Propre
            NmaxU = 2 * RmaxU 'utilisation de RmaxU pour la compatibilité de la fonction -  c'est le N qui est transmis
            ' Example: bx = 2.0, by = 0.8, h = 1.0 gives Pm = 0.025 × 1.6 = 0.04.
            Pm = 0.025 * .bx * .by * .h

            ' The self-weight is shared by the number of supports: whole for type 1, half for
            ' types 2 and 3, a quarter for type 4, factored by 1.35 here. Example: Pm = 0.04 on
            ' type 2 adds 0.027 to RmaxU.
            Select Case .type
                Case 1
                    RmaxUPP = RmaxU + 1.35 * Pm
                Case 2, 3
                    RmaxUPP = RmaxU + 1.35 * Pm / 2
                Case 4
                    RmaxUPP = RmaxU + 1.35 * Pm / 4
            End Select

            For i = 1 To UBound(NS)
                ''NMaxS
                Select Case .type
                    Case 2
                        Ra = NS(i) / 2 - MyS(i) / Pieu.pieuLx - HxS(i) * .h / Pieu.pieuLx
                        Rb = NS(i) / 2 + MyS(i) / Pieu.pieuLx + HxS(i) * .h / Pieu.pieuLx
                    Case 3
                        Ra = NS(i) / 2 - MyS(i) / Barrette.Bar_L - HxS(i) * .h / Barrette.Bar_L
                        Rb = NS(i) / 2 + MyS(i) / Barrette.Bar_L + HxS(i) * .h / Barrette.Bar_L
                End Select

                If Ra > RmaxS Then RmaxS = Ra
                If Rb > RmaxS Then RmaxS = Rb

            Next i
            NmaxS = 2 * RmaxS

            ''NMaxS avec Poids Propre
            Select Case .type
                Case 1
                    RmaxSPP = RmaxS + 1.0 * Pm
                Case 2, 3
                    RmaxSPP = RmaxS + 1.0 * Pm / 2
                Case 4
                    RmaxSPP = RmaxS + 1.0 * Pm / 4
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Classifies the strut spreading region in the X and Y planes and writes it to the report. θ
    ''' is in radians and must lie strictly between 0 and π/2 so that sin and cos are non-zero.
    ''' Region codes are 1 partial, 2 total, 3 intermediate.
    ''' </summary>
    Private Sub Verification_Discontinuite(ByVal Z As Double, ByVal θ As Double, ByRef befX As Double, ByRef befY As Double, _
                                           ByRef RegionX As Integer, ByRef RegionY As Integer, ByRef rtf As RtfAnsiTextWriter)
        ''largeur pour la détermination de la région de discontinuité
        'Z = bras de levier
        'θ = angle d'inclinaison de la bielle

        'variables internes
        'H = longueur de la bielle
        Dim H As Double
        Dim b_coff As Double 'longueur du côté béton coffré dans le cas d'un poteau carré ou circulaire
        Dim Ø_coff As Double 'longueur ou diamètre coffré
        Dim Ø_pieu As Double 'diamètre du pieu ou largeur de la barrette
        Dim d As Double 'effectif max des armatures inférieures par m de largeur
        Dim bp As Double 'largeur potentiellement participante dans le plan
        Dim Vol As Double
        Dim aX As Double 'largeur d'application moyenne de l'effort normal dans le plan X
        Dim aY As Double 'largeur d'application moyenne de l'effort normal dans le plan Y
        Dim b As Double 'largeur béton potentiellement participante

        With Semel

            ' Example: Z = 0.8 and θ = 45° give H = 0.8 / 0.707 = 1.131.
            H = Z / Math.Sin(θ) 'longueur de la bielle

            ''X
            'calcul de "a" une fois l'angle déterminé
            'largeur d'appui base potentielle bp
            d = (.h - Z - .enrInf - 0.03) * 2 '2 nappes ou lit juxtaposés étudiés
            ' Any other CoffragePoteau value leaves bp and Ø_coff at 0, so a and bef then rest on
            ' the pile width alone.
            Select Case Poto.CoffragePoteau

                Case 1, 2 'section rectangulaire du Poteau ou Mur-Poteau
                    ' Half the column width and d form the sides of the 45° spread. Example: px =
                    ' 0.4, d = 0.24 give bp = √(0.04 + 0.0576) = 0.312.
                    bp = Math.Sqrt((Poto.px ^ 2) / 4 + d ^ 2) 'largeur du coffage avec une diffusion à 45°
                    Ø_coff = Poto.py

                Case 3 'Poteau circulaire
                    ' A circular column is replaced by the square of the same area. Example: px =
                    ' 0.5 gives an area of 0.196 and a side of 0.443.
                    Vol = Math.PI * (Poto.px ^ 2) / 4
                    b_coff = Math.Sqrt(Vol)
                    bp = Math.Sqrt((b_coff ^ 2) / 4 + d ^ 2)
                    Ø_coff = b_coff

            End Select
            'bef  'largeur max bielle ou largeur du cône de diffusion

            Select Case .type
                Case 2
                    ' b_coff is reused here for the pile width projected by sinθ; for a circular
                    ' column its square side was already copied into Ø_coff above, so this
                    ' overwrite does not lose it.
                    b_coff = Pieu.Øpieu * Math.Sin(θ)
                    Ø_pieu = Pieu.Øpieu
                Case 3
                    b_coff = Barrette.Bar_x * Math.Sin(θ)
                    Ø_pieu = Barrette.Bar_x
            End Select

            'Calcul de bef (suivant EN 1992-1-1 :2005 - figure 6.26)
            aX = (bp + b_coff) / 2
            ' Equal to h / cosθ. Example: h = 1.0 at θ = 45° gives b = 1.414.
            b = 2 * (.h / 2) / Math.Cos(θ) 'b = largeur béton potentiellement participante

            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 10
            rtf.Underline = True
            rtf.WriteString("3 - 1    Classement de la région d'épanouissement des bielles suivant art. 6.5.3")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()

            rtf.WriteString("Angle d'inclinaison de la bielle θ = " & (θ * 180 / Math.PI).ToString("#0.00") & "°.")
            rtf.NewLine()
            rtf.WriteString("Longueur de la bielle suivant figure 6.26 de l'EN1992-1-1 - H = " & H.ToString("#0.00") & " m.")
            rtf.NewLine()

            rtf.WriteString("► Epanouissement de la bielle dans le plan X")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur d'application moyenne de l'effort normal - a = " & aX.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur béton potentiellement participante - b = " & b.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur maximale de la bielle bef pour région de discontinuité totale - bef = " & (0.5 * H + 0.65 * aX).ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ valeur h pour région de discontinuité totale - h = " & (0.5 * H).ToString("#0.000") & " m.")
            rtf.NewLine()

            'verif discontinuité
            If b > H / 2 Then
                Select Case Semel.Traction_659
                    Case 1
                        If b < 0.5 * H + 0.65 * aX Then
                            rtf.WriteString(" → b>H/2 et b<bef → Bielles en région de discontinuité intermédiaire")
                            rtf.NewLine()
                            RegionX = 3
                            befX = 0.5 * H + 0.65 * aX
                        Else
                            rtf.WriteString(" → b>H/2 et b>bef → Bielles en région de discontinuité totale")
                            rtf.NewLine()
                            RegionX = 2
                            ' Example: H = 1.131 and aX = 0.4 give befX = 0.566 + 0.26 = 0.826.
                            ' When a exceeds H/2, bef is 0.825 H, capped at b.
                            If aX <= H / 2 Then
                                befX = 0.5 * H + 0.65 * aX
                            Else
                                befX = 0.825 * H
                                If befX > b Then befX = b
                            End If
                        End If
                    ' For these values the region is always reported as total, without comparing b
                    ' to bef.
                    Case 2, 3
                        rtf.WriteString(" → b>H/2 et b>bef → Bielles en région de discontinuité totale")
                        rtf.NewLine()
                        RegionX = 2
                        befX = 0.5 * H + 0.65 * aX
                End Select
            Else
                RegionX = 1
                rtf.WriteString("   ▪ Région de discontinuité partielle : b (= " & b.ToString("#0.000") & " ≤ H/2 = " & (H / 2).ToString("#0.00") & " m - Art. 6.5.3(a)")
                rtf.NewLine()
                befX = b
            End If
            rtf.WriteString("   ▪ valeur retenue pour bef - bef = " & befX.ToString("#0.000") & " m.")
            rtf.NewLine()

            ''Y
            'calcul de "a" une fois l'angle déterminé
            b = .by
            aY = (Ø_coff + Ø_pieu) / 2

            rtf.WriteString("► Epanouissement de la bielle dans le plan Y")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur d'application moyenne de l'effort normal - a = " & aY.ToString("#0.00") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Dimension perpendiculaire à la diffusion de la bielle dans le plan - b = " & .by.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur maximale de la bielle bef pour région de discontinuité totale - bef = " & (0.5 * H + 0.65 * aY).ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ valeur h pour région de discontinuité totale - h = " & (0.5 * H).ToString("#0.000") & " m.")
            rtf.NewLine()

            'Calcul de bef (suivant EN 1992-1-1 :2005 - figure 6.26)
            'verif discontinuité
            If b > H / 2 Then
                Select Case Semel.Traction_659
                    Case 1
                        If b < 0.5 * H + 0.65 * aY Then
                            rtf.WriteString(" → b>H/2 et b<bef → Bielles en région de discontinuité intermédiaire")
                            rtf.NewLine()
                            RegionY = 3
                            befY = 0.5 * H + 0.65 * aY
                        Else
                            rtf.WriteString(" → b>H/2 et b>bef → Bielles en région de discontinuité totale")
                            rtf.NewLine()
                            RegionY = 2
                            If aY <= H / 2 Then
                                befY = 0.5 * H + 0.65 * aY
                            Else
                                befY = 0.825 * H
                                If befY > b Then befY = b
                            End If
                        End If
                    Case 2, 3
                        rtf.WriteString(" → b>H/2 et b>bef → Bielles en région de discontinuité totale")
                        rtf.NewLine()
                        RegionY = 2
                        befY = 0.5 * H + 0.65 * aY
                End Select
            Else
                RegionY = 1
                rtf.WriteString("   ▪ Région de discontinuité partielle : b (= " & .by.ToString("#0.000") & " ≤ H/2 = " & (H / 2).ToString("#0.00") & " m - Art. 6.5.3(a)")
                rtf.NewLine()
                befY = .by
            End If
            rtf.WriteString("   ▪ valeur retenue pour bef - bef = " & befY.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()

        End With

    End Sub

    ''' <summary>
    ''' Same classification as Verification_Discontinuite, but Z comes from d and Y0, Traction_659
    ''' is not read, and only regions 1 and 2 are possible. i_chap numbers the report heading.
    ''' </summary>
    Private Sub VerificationFlexion_Discontinuite(ByVal i_chap As Integer, ByVal θ As Double, ByVal Y0 As Double, ByRef befX As Double, ByRef befY As Double, _
                                           ByRef RegionX As Integer, ByRef RegionY As Integer, ByRef rtf As RtfAnsiTextWriter)
        'calcul de bef pour la flexion - localisation intermédiaire et non en bord de semelle !!!

        ''largeur pour la détermination de la région de discontinuité
        'θ = angle d'inclinaison de la bielle

        'variables internes
        'H = longueur de la bielle
        Dim H As Double
        Dim b_coff As Double 'longueur du côté béton coffré dans le cas d'un poteau carré ou circulaire
        Dim Ø_coff As Double 'longueur ou diamètre coffré
        Dim Ø_pieu As Double 'diamètre du pieu ou largeur de la barrette
        Dim d As Double 'effectif max des armatures inférieures par m de largeur
        Dim bp As Double 'largeur potentiellement participante dans le plan
        Dim Vol As Double
        Dim aX As Double 'largeur d'application moyenne de l'effort normal dans le plan X
        Dim aY As Double 'largeur d'application moyenne de l'effort normal dans le plan Y
        Dim b As Double 'largeur béton potentiellement participante

        Dim Z As Double 'bras de levier

        With Semel

            'suivant shéma des chap. 6.2.3 de l'EN1992-1-1
            d = .h - .enrInf - .LitInf(0).ØHA - 0.012  'effectif des armatures
            ' Example: d = 0.918 and Y0 = 0.2 give Z = 0.818.
            Z = d - Y0 / 2

            H = Z / Math.Sin(θ) 'longueur de la bielle

            ''X
            'calcul de "a" une fois l'angle déterminé
            'largeur d'appui base potentielle bp
            Select Case Poto.CoffragePoteau

                Case 1, 2 'section rectangulaire du Poteau ou Mur-Poteau
                    ' Here the spread depth is Y0 instead of the d used in
                    ' Verification_Discontinuite.
                    bp = Math.Sqrt((Poto.px ^ 2) / 4 + Y0 ^ 2) 'largeur du coffage avec une diffusion à 45°
                    Ø_coff = Poto.py

                Case 3 'Poteau circulaire
                    Vol = Math.PI * (Poto.px ^ 2) / 4
                    b_coff = Math.Sqrt(Vol)
                    bp = Math.Sqrt((b_coff ^ 2) / 4 + Y0 ^ 2)
                    Ø_coff = b_coff

            End Select
            'bef  'largeur max bielle ou largeur du cône de diffusion

            Select Case .type
                Case 2
                    b_coff = Pieu.Øpieu * Math.Sin(θ)
                    Ø_pieu = Pieu.Øpieu
                Case 3
                    b_coff = Barrette.Bar_x * Math.Sin(θ)
                    Ø_pieu = Barrette.Bar_x
            End Select

            'Calcul de bef (suivant EN 1992-1-1 :2005 - figure 6.26)
            aX = (bp + b_coff) / 2
            b = 2 * (.h / 2) / Math.Cos(θ) 'b = largeur béton potentiellement participante

            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 10
            rtf.Underline = True
            rtf.WriteString(i_chap.ToString() & " - 1    Classement de la région d'épanouissement des bielles suivant art. 6.5.3")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()

            rtf.WriteString("Angle d'inclinaison de la bielle - θ = " & (θ * 180 / Math.PI).ToString("#0.00") & "°.")
            rtf.NewLine()
            rtf.WriteString("Distance entre la génératrice supérieure de la semelle et le barycentre des armatures inférieures - d = " & d.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("Profondeur pour la reprise de la contrainte σc0 sous poteau - Y0  = " & Y0.ToString("#0.00") & " m.")
            rtf.NewLine()
            rtf.WriteString("Bras de levier  - Z = " & Z.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("Longueur de la bielle suivant figure 6.26 de l'EN1992-1-1 - H = " & H.ToString("#0.00") & " m.")
            rtf.NewLine()

            rtf.WriteString("► Epanouissement de la bielle dans le plan X")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur d'application moyenne de l'effort normal - a = " & aX.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur béton potentiellement participante - b = " & b.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur maximale de la bielle bef pour région de discontinuité totale - bef = " & (0.5 * H + 0.65 * aX).ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ valeur h pour région de discontinuité totale - h = " & (0.5 * H).ToString("#0.000") & " m.")
            rtf.NewLine()

            'verif discontinuité
            If b > H / 2 Then
                rtf.WriteString(" → b>H/2 → Bielles en région de discontinuité totale")
                rtf.NewLine()
                RegionX = 2
                befX = 0.5 * H + 0.65 * aX
            Else
                RegionX = 1
                rtf.WriteString("   ▪ Région de discontinuité partielle : b (= " & b.ToString("#0.000") & " ≤ H/2 = " & (H / 2).ToString("#0.00") & " m - Art. 6.5.3(a)")
                rtf.NewLine()
                befX = b
            End If
            rtf.WriteString("   ▪ valeur retenue pour bef - bef = " & befX.ToString("#0.000") & " m.")
            rtf.NewLine()

            ''Y
            'calcul de "a" une fois l'angle déterminé
            b = .by
            aY = (Ø_coff + Ø_pieu) / 2

            rtf.WriteString("► Epanouissement de la bielle dans le plan Y")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur d'application moyenne de l'effort normal - a = " & aY.ToString("#0.00") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Dimension perpendiculaire à la diffusion de la bielle dans le plan - b = " & .by.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ Largeur maximale de la bielle bef pour région de discontinuité totale - bef = " & (0.5 * H + 0.65 * aY).ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.WriteString("   ▪ valeur h pour région de discontinuité totale - h = " & (0.5 * H).ToString("#0.000") & " m.")
            rtf.NewLine()

            'Calcul de bef (suivant EN 1992-1-1 :2005 - figure 6.26)
            'verif discontinuité
            If b > H / 2 Then
                rtf.WriteString(" → b>H/2 et b>bef → Bielles en région de discontinuité totale")
                rtf.NewLine()
                RegionY = 2
                befY = 0.5 * H + 0.65 * aY
            Else
                RegionY = 1
                rtf.WriteString("   ▪ Région de discontinuité partielle : b (= " & .by.ToString("#0.000") & " ≤ H/2 = " & (H / 2).ToString("#0.00") & " m - Art. 6.5.3(a)")
                rtf.NewLine()
                befY = .by
            End If
            rtf.WriteString("   ▪ valeur retenue pour bef - bef = " & befY.ToString("#0.000") & " m.")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()

        End With

    End Sub

#End Region

End Module
