Imports To_Rtf
Imports System.Math

Partial Module Calcul_Semelle_Pieux_EC2

#Region "Méthodes privées"

    ''' <summary>
    ''' Computes, for bottom layer nLit, the lap length l1, the bend arc l2 and the straight
    ''' vertical length l3 on the pile, all in metres. Only j = 1 is handled; it picks the bar index
    ''' and sets the bond coefficient to 1. ELU_ELS = 1 uses γcd and 2 uses γca. σpieu ≤ 0 means no
    ''' transverse pressure. l1 always ends at 5 cm or more.
    ''' </summary>
    Private Sub Ancrage_courbe(ByVal lappui As Double, ByVal nLit As Integer, ByVal j As Integer, ByVal σsd As Double, ByRef l1 As Double, ByRef l2 As Double, ByRef l3 As Double, Optional ByVal σpieu As Double = 0, Optional ByVal ELU_ELS As Integer = 1)

        'Longueur de recouvrement l1 et de crochet vertical l3 en ELU ou ELS pour une barre montant à la verticale sans crochet.
        '2 cas de figure: 1. ELS + ELU et armature inférieure ==> ELU de la bielle d'about tirant
        '2. ELS + ELU et armature supérieure ==> recouvrement par armature de chaînage

        'appui: longueur d'appui sur le pieu: s'il est petit, un crochet horizontal et vertical sont obligatoires ==> appui > 0,35 (= r + 0,7*e)
        'l1: longueur de recouvrement pour le repère 1
        'L2: longeur à 45° pour l'acier 2 si s'arrête sur le fond du coffrage (pas de crochet horizontal)
        'L3: longueur d'ancrage vertical acier 1 et 2

        'Déclaration des variables
        Dim rayon As Double
        Dim α, L0, L_Weserle, fcd, σpmax, lbrd As Double
        Dim fbd, d, q, e As Double
        Dim angle, r As Double
        Dim CoeffAlpha, fctk005, ηp1 As Double
        Dim lEELS, Aclacier As Double
        Dim γc As Double
        Dim i, Ind_dm As Integer

        With Semel

            Select Case j
                Case 1
                    Ind_dm = Indice_Acier(.LitInf(nLit).ØHA)
                    CoeffAlpha = 1
            End Select
            ' η2 = (132 − φ)/100 with φ in mm, for bars above 32 mm; φ = 0.040 m gives 0.92.
            If aci.Ø_Norm(Ind_dm) > 0.032 Then
                ηp1 = (132 - aci.Ø_Norm(Ind_dm) * 1000) / 100
            Else
                ηp1 = 1
            End If
            fctk005 = bet.fctk05
            ' fctk0.05 is capped at 3.1 MPa, so concrete stronger than C60/75 gives no extra bond.
            If bet.fctk05 > 3.1 Then fctk005 = 3.1

            Select Case ELU_ELS
                Case 1
                    'Calcul à l'ELU
                    ' FINE_EC2_8.105 Table 8.2
                    γc = bet.γcd
                    fcd = bet.fck / γc
                Case 2
                    'Calcul à l'ELS
                    'Limitation des contraintes EC2_7.2(2)
                    γc = bet.γca
                    fcd = bet.fck / γc
            End Select
            ' fcd is capped as if fck were 55 MPa; γc = 1.5 limits it to 36.7 MPa. Above, fbd =
            ' 2.25·η1·η2·fctk0.05/γc and L0 = φ/4·σsd/fbd. With fctk0.05 = 2.2 MPa, γc = 1.5 and
            ' both η equal to 1, fbd = 3.3 MPa. Then φ = 0.020 m and σsd = 435 MPa give L0 ≈ 0.66
            ' m.
            If fcd > 55 / γc Then fcd = 55 / γc

            'Valeur de calcul de la contrainte d'adhérence (FINE_EC2_8.124)
            fbd = 2.25 * CoeffAlpha * ηp1 * fctk005 / γc
            'Calcull de la longueur d'ancrage de base lb,rqd = l0
            ' FINE_EC2_8.125 Formule détaillée exigeant du ferraillage en plus
            L0 = (aci.Ø_Norm(Ind_dm) / 4) * (σsd / fbd)

            Select Case j
                Case 1
                    ' The clear gap between bars of the layer is the width by, less 2 cm, both
                    ' side covers and all bar diameters, shared over nbar − 1 gaps. The layer
                    ' therefore needs at least two bars. Example: by = 1.00, enrLat = 0.05 and 5
                    ' bars of 0.020 give 0.78 / 4 = 0.195 m.
                    d = .by - 0.02 - 2 * .enrLat - .LitInf(nLit).nbar * .LitInf(nLit).ØHA
                    d = d / (.LitInf(nLit).nbar - 1)
            End Select

            ' e plays cd, the smaller of half the gap and cover plus 1 cm. Above 3φ it sets α1 to
            ' 0.7, and it feeds α2 = 1 − 0.15(cd − 3φ)/φ.
            e = Min(d / 2, .enrLat + 0.01)
            'Coefficient valeur α1
            If e > 3 * aci.Ø_Norm(Ind_dm) Then
                α = 0.7
            Else
                α = 1
            End If
            'Coefficient α2 = 1 - 0.15*(Øprov-3Ø)/Ø
            ' FINE_EC2_8.4.4 El 8.2
            q = 1 - 0.15 * (e - 3 * aci.Ø_Norm(Ind_dm)) / aci.Ø_Norm(Ind_dm)
            ' α2 is kept within 0.7 and 1; cd = 0.08 with φ = 0.020 gives 0.85.
            If q < 0.7 Then q = 0.7
            If q > 1 Then q = 1
            'Coefficient α3 = 1
            '  FINE_EC2_8.4.4 El 8.2
            r = 1
            ' The transverse pressure factor is 1 − 0.04·σpieu, kept within 0.7 and 1; σpieu = 5
            ' MPa gives 0.8. Further on, the product of α2 and this factor is never taken below
            ' 0.7.
            If σpieu > 0 Then
                'Coefficient α4 = 1-(0,04*σp) = 2*Rp / (Π*φt²) et >= 0.7
                r = 1 - (0.04 * σpieu)
                If r < 0.7 Then r = 0.7
                If r > 1 Then r = 1
            Else
                'Coefficient α4 = 1
                r = 1
            End If

            'Valeurs de calcul β et minimales lbmin
            'Longueur de base de calcul lb
            If q * r < 0.7 Then
                'lb = α1 * 0.7 * L0 * (As / A's) mais ici toute la section reprend l'effort de traction
                L_Weserle = α * 0.7 * L0
            Else
                'lb = α1 * α2 * α3 * L0 * (As / A's) mais ici toute la section reprend l'effort de traction
                L_Weserle = α * q * r * L0
            End If
            'Détermination lb minimal
            lbrd = Max(0.3 * L0, 10 * aci.Ø_Norm(Ind_dm))
            ' lb,min above is max(0.3·L0, 10φ), with 0.1 m as a floor; the design length L_Weserle
            ' is never shorter than it.
            If lbrd < 0.1 Then lbrd = 0.1
            If L_Weserle < lbrd Then L_Weserle = lbrd

            'Définir le rayon du mandrin pour le repère 1
            Select Case aci.Choix_MandrinL
                ' Option 1 uses the tabulated dm/Φ diameter. Option 2 uses 4φ for indices below 6
                ' and 7φ from 6 up. Options 3 and 4 use the first commercial diameter of at least
                ' 10φ. If none is found, or the option is outside 1 to 4, rayon stays 0.
                Case 1 'Application du rapport dm/Φ pour définition du dm
                    rayon = aci.dmL(Ind_dm) / 2
                Case 2 'Application des spécifications 4Ø / 7Ø
                    If Ind_dm < 6 Then
                        rayon = 4 * aci.Ø_Norm(Ind_dm) / 2
                    Else
                        rayon = 7 * aci.Ø_Norm(Ind_dm) / 2
                    End If
                Case 3, 4 'Application des valeurs réelles commerciales
                    For i = 0 To aci.dmR.Count - 1
                        If (10 * aci.Ø_Norm(Ind_dm) <= aci.dmR(i)) Then
                            rayon = aci.dmR(i) / 2
                            Exit For
                        End If
                    Next i
            End Select

            Semel.LitInf(nLit).ØDM1 = rayon * 2
            'Longueur sur appui (pour repère 1)
            l3 = lappui - rayon - aci.Ø_Norm(Ind_dm)
            ' l3 above is the straight length left on the support after the bend radius and one
            ' bar diameter. A negative value only adds a warning, and the calculation goes on with
            ' it.
            If l3 < 0 Then
                Dim msg As String = String.Empty
                Select Case j
                    Case 1
                        msg += "armature en partie basse de la semelle"
                End Select
                msg = msg + "Module calcul ancrage courbe - " + msg & ": La longueur d'appui n'est pas suffisante pour réaliser le crochet !!!" + Environment.NewLine +
                    "Il manque " & Abs(l3 * 100 - 1).ToString("#.0") & " cm. Modifiez la longeur d'appui"
                Aff.msg_Avertiss.Add(msg)
            End If

            'Longueur L2 partie cintrée
            Semel.LitInf(nLit).Angle = aci.angl_Arma
            angle = aci.angl_Arma * PI / 180
            ' r is reused as the bend radius to the bar axis, and l2 is the arc length. At 45°, a
            ' mandrel of 0.16 m and φ = 0.020 m give 0.785 × 0.09 ≈ 0.071 m.
            r = (rayon * 2 + aci.Ø_Norm(Ind_dm)) / 2
            l2 = angle * r

            'Détermination de la longueur de recouvrement ==> rayon min des cadres en AV !!!
            'Organigramme ANNEXE F page 140!
            'Et Annexe H page 142 ==> Et Démarche à suivre page 144
            '
            'Il s'agit d'un mauvais ancrage ==> bars of poor ancrage pour l'état L2
            '
            If l2 + l3 > L_Weserle Then
                'En cours de chantierles crochets d'ancrage peuvent servir d'amorce pour l'ouverture des lits !!!
                'L1 non utilisé
                l1 = 0.05
                ' The bend and vertical leg already exceed the design length, so l1 stays at its 5
                ' cm minimum.
                Semel.LitInf(nLit).ØDM1 = rayon * 2
            Else
                l1 = L_Weserle - l2 - l3
                ' Rounds up to the next cm even when already whole: 0.234 gives 0.24 and 0.23 also
                ' gives 0.24.
                l1 = Truncate(l1 * 100 + 1) / 100
                ' Only a lap longer than 5φ triggers the bearing check on the mandrel.
                If l1 > 5 * aci.Ø_Norm(Ind_dm) Then
                    'Il y aura une longueur de recouvrement
                    Aclacier = σsd * .LitInf(nLit).nbar * PI * .LitInf(nLit).ØHA ^ 2 / 4
                    'Déduire la section de la partie cintrée
                    lEELS = PI * l3 * .LitInf(nLit).nbar * .LitInf(nLit).ØHA * fbd
                    σpmax = (Aclacier - lEELS) / .LitInf(nLit).nbar
                    'd de Weserle
                    Dim di As Double
                    di = d / 2
                    e = .enrLat + aci.Ø_Norm(Ind_dm) / 2
                    'Vérification que l'acier est de rayon suffisant ==> mandrin
                    Dim Δ01 As Double
                    Δ01 = (1 / di + 1 / (2 * aci.Ø_Norm(Ind_dm))) * (σpmax / fcd)
                    Dim Δ02 As Double
                    Δ02 = (1 / e + 1 / (2 * aci.Ø_Norm(Ind_dm))) * (σpmax / fcd)
                    ' With the lines above, σpmax is the force per bar left at the bend once bond
                    ' along l3 is deducted. It is in MN when stresses are in MPa. Δ01 takes ab as
                    ' half the clear gap and Δ02 takes it as cover plus half a bar. Both enter the
                    ' Eurocode 2 bent-bar bearing check φm ≥ Fbt(1/ab + 1/(2φ))/fcd, so both are
                    ' mandrel diameters in metres.
                    If rayon * 2 < Max(Δ01, Δ02) Then

                        Select Case j
                            Case 1
                                'Dimmensionner le rayon du crochet supérieur et déduire la longueur de recouvrement dans le cas
                                'où le diamètre du mandrin est trop petit (Disposition pas réalisable sauf si mandrin démontable)
                                'C'est l'initiale qu'il faut changer et non le rayon maj 1-2-2012
                                Semel.LitInf(nLit).ØDM1 = 10
                                For i = 0 To aci.dmR.Count - 1
                                    If Max(Δ01, Δ02) < aci.dmR(i) Then
                                        Semel.LitInf(nLit).ØDM1 = aci.dmR(i)
                                        Exit For
                                    End If
                                Next i
                                If Semel.LitInf(nLit).ØDM1 = 10 Then
                                    Dim msg As String = String.Empty
                                    Select Case j
                                        Case 1
                                            msg += "armature en partie basse de la semelle"
                                    End Select
                                    msg = msg + "Module calcul ancrage courbe - " + msg & " - Pb sur diamètre mandrin: " +
                                        "Ø Mandrin =" & (rayon * 200).ToString("#.0") & "cm < Max(φm1, φm2) = " &
                                        (Max(Δ01, Δ02) * 100).ToString("#") & "cm."
                                    Aff.msg_Avertiss.Add(msg)
                                    ' This modal box stops the calculation until the user closes
                                    ' it; the same text is also kept in the warning list.
                                    MessageBox.Show(msg, "Module calcul ancrage courbe", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Semel.LitInf(nLit).ØDM1 = rayon * 2
                                End If
                                'Longueur sur appui (pour repère 1)
                                l3 = lappui - Semel.LitInf(nLit).ØDM1 / 2 - aci.Ø_Norm(Ind_dm)
                                If l3 < 0 Then
                                    Dim msg As String = String.Empty
                                    Select Case j
                                        Case 1
                                            msg += "armature en partie basse de la semelle"
                                    End Select
                                    msg = msg + "Module calcul ancrage courbe - " + msg & ": La longueur d'appui n'est pas suffisante pour réaliser le crochet !!!" + Environment.NewLine +
                                        "Il manque " & Abs(l3 * 100 - 1).ToString("#.0") & " cm. Modifiez la longeur d'appui"
                                    Aff.msg_Avertiss.Add(msg)
                                    ' Unlike the first check, l3 is forced to 1 cm here after the
                                    ' warning, then truncated down to the cm.
                                    l3 = 0.01
                                End If
                                l3 = Truncate(100 * l3) / 100
                                'Longueur L2 partie cintrée
                                'angle de 45°
                                angle = aci.angl_Arma * PI / 180
                                r = (Semel.LitInf(nLit).ØDM1 + aci.Ø_Norm(Ind_dm)) / 2
                                l2 = angle * r
                                'Détermination de la longueur de recouvrement ==> rayon min des cadres en AV !!!
                                'Organigramme ANNEXE F page 140!
                                'Et Annexe H page 142 ==> Et Démarche à suivre page 144
                                '
                                'Il s'agit d'un mauvais ancrage ==> bars of poor ancrage pour l'état L2
                                '
                                If l2 + l3 > L_Weserle Then
                                    'En cours de chantier les crochets d'ancrage peuvent servir d'amorce pour l'ouverture des lits !!!
                                    'L1 non utilisé
                                    l1 = 0.05
                                Else
                                    l1 = L_Weserle - l2 - l3
                                    l1 = Truncate(l1 * 100 + 1) / 100
                                End If
                        End Select
                    Else
                        Semel.LitInf(nLit).ØDM1 = rayon * 2
                    End If
                End If
            End If
            ' This final floor keeps l1 at 5 cm or more whichever branch ran.
            If l1 < 0.05 Then l1 = 0.05

        End With

    End Sub

    ''' <summary>
    ''' Sizes the single top layer: same bar count as bottom layer 0, the smallest allowed diameter
    ''' giving more than Asmin, and straight bars between the side covers. LitSup is cleared first,
    ''' so it always ends with exactly one entry.
    ''' </summary>
    Private Sub Aciers_longitudinaux_superieurs_semelle_2_pieux(ByVal Ainf As Double, ByRef rtf As RtfAnsiTextWriter)
        'la méthode de calcul des nappes supérieures diffère de la semelle à 1 pieu
        '   Semelle Tréteau prend en compte les forces passantes entre pieux, dans le recent guide de la DIRMED
        '   c'est à dire que l'effort tranchant traverse l'angle biellaire en 1,5d au niveau des pieux où réappui à lieu
        '   la cote z = 0,15(L-AB)tana vue à partir des pieux ne peut donc raisonnablement ne pas prendre en compte la
        '   section du diamètre frontal ou le demi diamètre circulaire équivalent.
        'Nous pouvons donc définir cette cote minimale qui correspond à z = aciers_longitudinaux *Cos(filante de retombée)
        'à comparer avec la valeur nécessaire déduite du BPEL qui est de MAX((Max(l interaxe -frontal)z_minimum; d*(1+tana)/2
        Dim i, j, indi_bar As Integer
        Dim msg As String
        Dim Asmin As Double
        ' Verif_dm is never changed, so only the first branch below runs.
        Dim Verif_dm = False    'diamètre mandrin = diamètre nominal
        Dim Ferraillage As New Ferraillage_HA

        With Semel
            ' Asmin is a tenth of Ainf for methods 1, 3 and 4 and an eighth for method 2; Ainf =
            ' 20 cm² gives 2.0 or 2.5 cm². Other methods leave it at 0.
            Select Case .Methode_de_Calcul
                Case 1, 3, 4
                    Asmin = Ainf / 10
                Case 2
                    Asmin = Ainf / 8
            End Select

            .LitSup.Clear()
            'Ferraillage supérieur
            If Verif_dm = False Then
                'On peut envisager l'acier supérieur utilisable  au niveau du cintre de l'empilement des diamètres (faire un diagramme des contraintes sur l'empilement des 2 nappes cohérent des macros de dessin de chaînage !!!)
                indi_bar = Indice_Acier(.LitInf(0).ØHA)
                i = 1
                Ferraillage.nbar = .LitInf(0).nbar
                ' Candidates run from index 1 up to the bottom bar's own index, so the top bar is
                ' never thicker than the bottom bar. Ha_Lg marks diameters allowed as
                ' longitudinal. If even the last candidate falls short, it is kept and a warning
                ' is added.
                For j = i To indi_bar
                    If aci.Ha_Lg(j) = True Then
                        Ferraillage.ØHA = aci.Ø_Norm(j)
                        If Ferraillage.nbar * PI * Ferraillage.ØHA ^ 2 / 4 > Asmin Then Exit For
                    End If
                Next j
                If Ferraillage.nbar * PI * Ferraillage.ØHA ^ 2 / 4 < Asmin Then
                    msg = "Module Aciers_longitudinaux_superieurs_semelle_2_pieux - " &
                        "calcul de l'acier supérieur avec diamètre libre: " &
                        "section armatures supérieures = " & (Ferraillage.Aire() * 10000).ToString("#0.00") & " cm ² < " &
                        "Asup = " & (Asmin * 10000).ToString("#0.00") & " cm ²"
                    Aff.msg_Avertiss.Add(msg)
                End If
            Else
                'Si ca n'a pas de sens, alors il faut déterminer la limite minimum  pour éventuellement
                'prévoir une distribution à maille semiouverte et contre cintrée
                Ferraillage.nbar = .LitInf(0).nbar
                Ferraillage.ØHA = Ferraillage.ØProj
                If Ferraillage.nbar * PI * Ferraillage.ØHA ^ 2 / 4 < Asmin Then
                    msg = "Module Aciers_longitudinaux_superieurs_semelle_2_pieux - " &
                        "calcul de l'acier supérieur avec diamètre imposé: " &
                        "section armatures supérieures = " & (Ferraillage.Aire() * 10000).ToString("#0.00") & " cm ² < " &
                        "Asup = " & (Asmin * 10000).ToString("#0.00") & " cm ²"
                    Aff.msg_Avertiss.Add(msg)
                End If
            End If

            'Acier à Droite Semelle VS Pieu ==> S'arrêter contre le toit du pièu ELS egal 3 cm par défaut
            ' ==> enrobage latéral
            Ferraillage.X1acier = .enrLat
            'Acier debout
            Ferraillage.X2acier = .bx - .enrLat
            'Détermination de la longueur totale des aciers droits sans recouvrement
            Ferraillage.Lacier1 = Ferraillage.X2acier - Ferraillage.X1acier
            'Remarque : .LitSup.Ferraillage.Lacier2 initialiser à zéro
            '         : .LitSup.Ferraillage.X3acier n'est pas initialisée

            .LitSup.Add(Ferraillage)

            'Commentaires
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            rtf.WriteString("Section minimale requise: " & (Asmin * 10000).ToString("#0.00") & " cm².")
            rtf.NewLine()
            rtf.WriteString("Section prévue: 1 lit composé de " & .LitSup(0).nbar.ToString("#0") & " barres HA" & (.LitSup(0).ØHA * 1000).ToString("#0"))
            rtf.WriteString(" avec ancrage droit pour une section totale de " & (.LitSup(0).Aire * 10000).ToString("#0.00") & " cm².")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()
        End With
    End Sub

    ''' <summary>
    ''' Lays out vertical stirrups along the cap for a pile reaction RmaxU in MN. Up to 1.10 MN they
    ''' are fixed at 12 cm; above that they are sized from a minimum At/st. Verif is set False when
    ''' the user stops the calculation.
    ''' </summary>
    Private Sub RP_semelle_2_pieux_Acier_repartition_vertical _
        (ByVal RmaxU As Double, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)

        Dim nbarx, ind_bar_t, i, ct As Integer
        Dim It, AtSt, Ainter, st, Nt, Espacement As Double
        Dim Stock_it() As Double
        Dim Stock_At_St() As Double
        Dim msg As String = String.Empty
        Dim rep As String = String.Empty
        Dim HA10 As Integer
        With Semel
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            .CadreHA.nepingleX = 0
            .CadreHA.nepingleY = 0
            If RmaxU <= 1.1 Then
                .CadreHA.ØHA = 0.01 'HA10 des Recommandations, sauf diamètre imposé ci-dessous
                'Vérification du diamètre proposé
                'HA6 est inutilisable pour les ligatures  dispo comme Dm piqueuse
                If .CadreHA_ØProj > 0.001 AndAlso .CadreHA_ØProj <= 0.01 Then
                    msg &= "Module Acier_repartition_vertical_semelle_2_pieux_RP: le diamètre de l'armature " &
                        "des aciers verticaux, imposé par le projeteur, est insuffisant par rapport aux Recommandations " &
                        "Professionnelles. Les Recommandations imposent HA10, diamètre utilisé pourles cadres, " &
                        "dans la suite du calcul."

                    Aff.msg_Avertiss.Add(msg)
                    .CadreHA.ØHA = 0.01

                End If
                If .CadreHA_ØProj > 0.01 Then
                    rep = "Le projeteur impose un acier vertical HA" & (.CadreHA_ØProj * 1000).ToString("#0") &
                        " > HA10 prescrit par la méthode des Recommandations Professionnelles)." & Environment.NewLine &
                        "Voulez-vous ferrailler la semelle avec des cadres:" & Environment.NewLine &
                        "  *  HA" & (.CadreHA_ØProj * 1000).ToString("#0") & " ...: réponse = OUI" & Environment.NewLine &
                        "  *  HA10 ...: réponse = NON"

                    ' No selects HA10; Yes keeps the imposed diameter.
                    HA10 = MessageBox.Show(rep, "Module Acier_repartition_vertical_semelle_2_pieux_RP:",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If HA10 = Windows.Forms.DialogResult.No Then
                        .CadreHA.ØHA = 0.01
                    Else
                        .CadreHA.ØHA = .CadreHA_ØProj
                    End If
                    rep = String.Empty
                End If
                'Effort inférieur à 1,10 MN
                'Les Cadres sont répartis forfaitairement tous les 0.12 m à partie de 0.01m de xheq
                .CadreHA.st.Clear()
                'On débute de l'arête droite des aciers latéraux HA8
                'Même s'il sont retirés du calcul
                ainter = .Ha_Construct.X1acier + 0.01
                ainter = Truncate(ainter * 100) / 100
                .CadreHA.st.Add(ainter)
                Do
                    ainter += 0.12
                    If ainter > .Ha_Construct.X2acier Then Exit Do
                    .CadreHA.st.Add(0.12)
                    ' Returning here also skips the WriteEndGroup and Metre_Cadre calls at the end
                    ' of the method.
                    If ainter > .bx Then
                        msg = "Problème sur la répartition des cadres: dépassement de la longueur de la semelle!"
                        MessageBox.Show(msg, "Module de calcul: Acier_repartition_vertical_semelle_2_pieux_RP",
                                           MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Verif = False
                        Exit Sub
                    End If
                Loop
                .CadreHA.nAt = .CadreHA.st.Count
                If .CadreHA.ØHA = 0.01 Then
                    rtf.WriteString("Effort par pieu (= " & RmaxU.ToString("#0.000") & " MN) < 1,10 MN - Cadres suivant diamètre règlementaire, soit cadres HA10 tous les 12 cm.")
                    rtf.NewLine()
                Else
                    rtf.WriteString("Effort par pieu (= " & RmaxU.ToString("#0.000") & " MN) < 1,10 MN - Cadres suivant diamètre imposé, soit cadres HA" & (.CadreHA_ØProj * 1000).ToString("#0") & " tous les 12 cm.")
                    rtf.NewLine()
                End If

            Else
                ' nbarx is the number of vertical legs across the section. Model 1 gives one per
                ' bottom bar, model 2 two plus two per inner bar, and model 3 two. Five bottom
                ' bars under model 2 give 8 legs; other models leave 0.
                Select Case .Cadre_Modele
                    Case 1
                        nbarx = .LitInf(0).nbar
                    Case 2
                        nbarx = 2
                        If .LitInf(0).nbar > 2 Then nbarx = 2 + (.LitInf(0).nbar - 2) * 2
                    Case 3
                        nbarx = 2
                End Select

                'AtSt minimal
                AtSt = 1.57 * RmaxU / 0.132 / 10000
                If .CadreHA_ØProj = 0 Then
                    'Vérification du diamètre ØLimit maximum admissible
                    For i = 1 To aci.Ø_Norm.Count
                        If aci.Ø_Norm(i - 1) > .LitInf(0).ØHA / .CadreHA.ØLimit Then
                            ind_bar_t = Indice_Acier(aci.Ø_Norm(i - 1))
                            Do
                                If aci.Ha_Tr(ind_bar_t) = True Then Exit For
                                ind_bar_t += 1
                                If ind_bar_t = aci.Ha_Tr.Count Then
                                    msg = "Module RP_semelle_2_pieux_Acier_repartition_vertical: aucun diamètre " &
                                        "autorisé pour l'armature d'effort tranchant."

                                    Aff.msg_Avertiss.Add(msg)
                                    ind_bar_t = 3
                                    Exit For
                                End If
                            Loop
                        End If
                    Next i

                    '############################################################################
                    '############ Vérification des aciers disponibles ###########################
                    ' Calcul des armatures transversales en répétant le calul pour chaque diamètre disponible
                    It = 0.1
                    ' Stepped back one so the loop below starts its search on the index found
                    ' above.
                    ind_bar_t -= 1
                    ct = 0
                    Do
                        ind_bar_t += 1
                        If ind_bar_t >= aci.Ha_Tr.Count Then Exit Do
                        If aci.Ha_Tr(ind_bar_t) = False Then Continue Do
                        'St est défini pour un brin
                        st = nbarx * PI * aci.Ø_Norm(ind_bar_t) ^ 2 / 4 / AtSt
                        If st - 0.005 > .Cadre_Stmin AndAlso
                            st + 0.005 < .Cadre_StMax Then
                            ct += 1
                            ' The arrays are used from index 1, with slot 0 unused; rep is rebuilt
                            ' to list every accepted diameter and spacing pair.
                            ReDim Preserve Stock_it(ct)
                            ReDim Preserve Stock_At_St(ct)
                            rep = "Le logiciel a déterminé " & ct.ToString("#0") & " couple(s) : "
                            Stock_it(ct) = aci.Ø_Norm(ind_bar_t) * 1000
                            Stock_At_St(ct) = st * 100
                            For i = 1 To ct
                                rep &= " HA " & Stock_it(i).ToString("#0") & " tous les " & Stock_At_St(i).ToString("#0.0") & " cm //"
                            Next i
                            st = Truncate(st * 100) / 100
                            ' It starts at 0.1 m²/m, above any expected value, so the first
                            ' accepted diameter is kept. A later one replaces it when its At/st,
                            ' with st truncated down to the cm, is no larger.
                            If 1 / st * nbarx * PI * aci.Ø_Norm(ind_bar_t) ^ 2 / 4 <= It Then
                                .CadreHA.ØHA = aci.Ø_Norm(ind_bar_t)
                                Espacement = st
                                It = 1 / st * nbarx * PI * aci.Ø_Norm(ind_bar_t) ^ 2 / 4
                            End If
                        End If
                    Loop
                    ' A zero diameter here means no candidate met the spacing limits. The box
                    ' result is kept in nbarx and compared with MsgBoxResult.No, which equals
                    ' DialogResult.No. Continuing falls back to the diameter at index 3 every 12
                    ' cm.
                    If .CadreHA.ØHA = 0 Then
                        msg = "Module RP_semelle_2_pieux_Acier_repartition_vertical: " &
                            "Les critères de répartition forfaitaires des aciers transversaux ne sont pas " &
                            "respectés! At/St = " & (AtSt * 10000).ToString("#0.00") & " cm²/ml" &
                            Environment.NewLine & "Changez de modèle de ferraillage (épingles ou étriers en plus " &
                            "des cadres) et autorisez d'autres diamètres de barres en armatures."

                        rep = msg & Environment.NewLine & "Souhaitez-vous continuer le calcul (Oui/Non) ?"
                        nbarx = MessageBox.Show(rep, "Moteur de calcul - module RP_semelle_2_pieux_Acier_repartition_vertical",
                                             MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        If nbarx = MsgBoxResult.No Then
                            Verif = False
                            Exit Sub
                        End If
                        Aff.msg_Avertiss.Add(msg)
                        .CadreHA.ØHA = aci.Ø_Norm(3)
                        Espacement = 0.12
                    End If
                Else
                    .CadreHA.ØHA = .CadreHA_ØProj
                    Espacement = (nbarx * PI * .CadreHA.ØHA ^ 2 / 4) / AtSt
                    Espacement = Truncate(Espacement * 100) / 100
                    It = nbarx * PI * .CadreHA.ØHA ^ 2 / 4 / Espacement
                End If

                'Définir la répartition des aciers transversaux
                .CadreHA.st.Clear()
                ' Stirrups run from 2 cm past Ha_Construct.X1acier to X2acier. nbarx counts the
                ' Espacement steps needed to reach X2acier, st is the equal spacing truncated down
                ' to the cm, and Nt is the remainder. Example: X1acier = 0.05, X2acier = 1.45 and
                ' Espacement = 0.15 give ainter = 0.07, nbarx = 10, st = 0.13 and Nt = 0.08.
                ' Espacement must be positive for the loop to end.
                ainter = .Ha_Construct.X1acier + 0.02
                nbarx = 0
                Nt = ainter
                Do
                    Nt += Espacement
                    nbarx += 1
                Loop Until Nt >= .Ha_Construct.X2acier
                st = Truncate((.Ha_Construct.X2acier - ainter) / nbarx * 100) / 100
                Nt = .Ha_Construct.X2acier - ainter - nbarx * st
                ' A remainder below Cadre_Stmin is halved and shifts the first stirrup; otherwise
                ' it replaces one spacing near the middle.
                If Nt < .Cadre_Stmin Then
                    Nt /= 2
                    Nt = Truncate(Nt * 100) / 100
                    .CadreHA.st.Add(ainter + Nt)
                    For i = 1 To nbarx
                        .CadreHA.st.Add(st)
                    Next i
                Else
                    .CadreHA.st.Add(ainter)
                    ' Assigning a Double to an Integer rounds half to even. So nbarx = 9 gives ct
                    ' = 4, and nbarx = 1 gives ct = 0, in which case no spacing is replaced.
                    ct = nbarx / 2
                    For i = 1 To nbarx
                        If i = ct Then
                            .CadreHA.st.Add(Nt)
                        Else
                            .CadreHA.st.Add(st)
                        End If
                    Next i
                End If

                .CadreHA.nAt = .CadreHA.st.Count
                'Cadres latéraux = étrier
                If .Cadre_Modele < 3 Then
                    ' Models 1 and 2 also get one horizontal tie per stirrup entry.
                    .CadreHA.nepingleX = .CadreHA.st.Count
                End If

                'Commentaires sur la vérification des armatures transversales
                rtf.WriteString("Effort par pieu (= " & RmaxU.ToString("#0.000") & " MN) > 1,10 MN - Cadres suivant valeur " &
                          "proratisée pour une valeur minimale calculée de " & (AtSt * 10000).ToString("#0.00") &
                          " cm²/ml.")
                rtf.NewLine()
                If .CadreHA_ØProj = 0 Then
                    rtf.WriteString("La valeur la plus proche trouvée, pour un espace minimum de " &
                           (.Cadre_Stmin * 100).ToString("#0") & " cm et un espacement maximum de " &
                           (.Cadre_StMax * 100).ToString("#0") & " cm, est " &
                           (It * 10000).ToString("#0.00") & " cm²/ml.")
                    rtf.NewLine()
                    If rep <> String.Empty Then
                        rtf.WriteString(rep)
                        rtf.NewLine()
                    End If
                Else
                    rtf.WriteString("La valeur de répartition est de " &
                           (It * 10000).ToString("#0.00") & " cm²/ml pour le diamètre imposé.")
                    rtf.NewLine()
                End If
            End If
        End With
        rtf.WriteEndGroup()

        Call Metre_Cadre(rtf)

    End Sub

    ''' <summary>
    ''' Uses the same stirrup layout as the recommendation variant, but At/st comes from the caller
    ''' in m²/m and there is no fixed 1.10 MN branch. Models 1 and 2 also get nbar − 2 vertical ties
    ''' once a diameter is set.
    ''' </summary>
    Private Sub Semelle_2_pieux_Acier_repartition_vertical(ByVal AtSt As Double, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)
        'ANCIEN CADRE
        'Calcul des armatures verticales de frette pour Ac
        'cadres parallèles à l'axe Ox/Oy
        'la section est proportionnelle à (bx/by + by/bx)
        Dim nbarx, ind_bar_t, i, ct As Integer

        Dim It, Ainter, st, Nt, Espacement As Double
        Dim Stock_it() As Double
        Dim Stock_At_St() As Double
        Dim msg As String = String.Empty
        Dim rep As String = String.Empty
        With Semel
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            .CadreHA.nepingleX = 0
            .CadreHA.nepingleY = 0
            'Est ce que le ferraillage transversal est suffisant ?...
            Select Case .Cadre_Modele
                'Rearranger le diamètre des cadres en fonction des cours de chantier - Incidence autre module tb2p
                Case 1
                    nbarx = .LitInf(0).nbar
                Case 2
                    nbarx = 2
                    If .LitInf(0).nbar > 2 Then nbarx = 2 + (.LitInf(0).nbar - 2) * 2
                Case 3
                    nbarx = 2
            End Select

            If .CadreHA_ØProj = 0 Then

                'On vérifie alors si les diamètres à disposition seront utilisés
                'Pour un asut = Asinf diamètre HA12 sur S = 0.14 m ==> At/st = 6.78 > At/st = 3.143 cm² / 12 cm = 2.619 cm²  fonctionne
                'Fs-trans = d*0.2*(1 - Yg/d) ==> quand l'am^plificateur n'est pas utilisé, c'est à dire pour un Øusuel = Ønormaliséd. /10
                'Vérification du diamètre ØLimit maximum admissible
                'AtSt est réduit par le nombre de brin !!!
                'voir Normal niveau RdM
                For i = 1 To aci.Ø_Norm.Count()
                    If aci.Ø_Norm(i - 1) > .LitInf(0).ØHA / .CadreHA.ØLimit Then
                        ind_bar_t = Indice_Acier(aci.Ø_Norm(i - 1))
                        Do
                            If aci.Ha_Tr(ind_bar_t) = True Then Exit For
                            ind_bar_t += 1
                            If ind_bar_t = aci.Ha_Tr.Count() Then
                                msg = "Module Semelle_2_pieux_Acier_repartition_vertical: aucun diamètre " &
                                      "autorisé pour l'armature d'effort tranchant."

                                Aff.msg_Avertiss.Add(msg)
                                ind_bar_t = 3
                                Exit For
                            End If
                        Loop
                    End If
                Next i

                '############################################################################
                '############ Vérification des aciers disponibles ###########################
                ' Calcul des armatures transversales en répétant le calul pour chaque diamètre disponible
                It = 0.1
                ind_bar_t -= 1
                ct = 0
                Do
                    ind_bar_t += 1
                    If ind_bar_t >= aci.Ha_Tr.Count Then Exit Do
                    If aci.Ha_Tr(ind_bar_t) = False Then Continue Do
                    'St est défini pour un brin
                    st = nbarx * PI * aci.Ø_Norm(ind_bar_t) ^ 2 / 4 / AtSt
                    If st - 0.005 > .Cadre_Stmin AndAlso
                        st + 0.005 < .Cadre_StMax Then
                        ct += 1
                        ReDim Preserve Stock_it(ct)
                        ReDim Preserve Stock_At_St(ct)
                        rep = "Le logiciel a déterminé " & ct.ToString("#0") & " couple(s) : "
                        Stock_it(ct) = aci.Ø_Norm(ind_bar_t) * 1000
                        Stock_At_St(ct) = st * 100
                        For i = 1 To ct
                            rep &= " HA " & Stock_it(i).ToString("#0") & " tous les " & Stock_At_St(i).ToString("#0.0") & " cm //"
                        Next i
                        st = Truncate(st * 100) / 100
                        If 1 / st * nbarx * PI * aci.Ø_Norm(ind_bar_t) ^ 2 / 4 <= It Then
                            .CadreHA.ØHA = aci.Ø_Norm(ind_bar_t)
                            Espacement = st
                            If .Cadre_Modele < 3 Then
                                .CadreHA.nepingleY = .LitInf(0).nbar - 2
                            End If
                            It = 1 / st * nbarx * PI * aci.Ø_Norm(ind_bar_t) ^ 2 / 4
                        End If
                    End If
                Loop
                If .CadreHA.ØHA = 0 Then

                    msg = "Module Semelle_2_pieux_Acier_repartition_vertical: " &
                          "Les critères de répartition forfaitaires des aciers transversaux ne sont pas " &
                          "respectés! At/St = " & (AtSt * 10000).ToString("#0.00") & " cm²/ml" &
                          Environment.NewLine & "Changez de modèle de ferraillage (épingles ou étriers en plus " &
                          "des cadres) et autorisez d'autres diamètres de barres en armatures."

                    rep = msg & Environment.NewLine & "Souhaitez-vous continuer le calcul (Oui/Non) ?"
                    nbarx = MessageBox.Show(rep, "Moteur de calcul - module RP_semelle_2_pieux_Acier_repartition_vertical",
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    If nbarx = MsgBoxResult.No Then
                        Verif = False
                        Exit Sub
                    End If
                    Aff.msg_Avertiss.Add(msg)
                    .CadreHA.ØHA = aci.Ø_Norm(3)
                    Espacement = 0.12
                End If
            Else
                .CadreHA.ØHA = .CadreHA_ØProj
                Espacement = (nbarx * PI * .CadreHA.ØHA ^ 2 / 4) / AtSt
                Espacement = Truncate(Espacement * 100) / 100
                It = nbarx * PI * .CadreHA.ØHA ^ 2 / 4 / Espacement
                If .Cadre_Modele < 3 Then
                    .CadreHA.nepingleY = .LitInf(0).nbar - 2
                End If
            End If

            'Définir la répartition des aciers transversaux
            .CadreHA.st.Clear()
            ' Same layout as in the other variant: from 2 cm past X1acier, nbarx steps to X2acier,
            ' st truncated to the cm, remainder Nt spread below.
            ainter = .Ha_Construct.X1acier + 0.02
            nbarx = 0
            Nt = ainter
            Do
                Nt += Espacement
                nbarx += 1
            Loop Until Nt >= .Ha_Construct.X2acier
            st = Truncate((.Ha_Construct.X2acier - ainter) / nbarx * 100) / 100
            Nt = .Ha_Construct.X2acier - ainter - nbarx * st
            If Nt < .Cadre_Stmin Then
                Nt /= 2
                Nt = Truncate(Nt * 100) / 100
                .CadreHA.st.Add(ainter + Nt)
                For i = 1 To nbarx
                    .CadreHA.st.Add(st)
                Next i
            Else
                .CadreHA.st.Add(ainter)
                ct = nbarx / 2
                For i = 1 To nbarx
                    If i = ct Then
                        .CadreHA.st.Add(Nt)
                    Else
                        .CadreHA.st.Add(st)
                    End If
                Next i
            End If

            .CadreHA.nAt = .CadreHA.st.Count
            'Cadres latéraux = étrier

            If .Cadre_Modele < 3 Then
                .CadreHA.nepingleX = .CadreHA.st.Count
            End If

            'Commentaires sur la vérification des armatures transversales dans le cas où elle a été faite
            If .CadreHA_ØProj = 0 Then
                rtf.WriteString("La valeur la plus proche trouvée, pour un espace minimum de " &
                       (.Cadre_Stmin * 100).ToString("#0") & " cm et un espacement maximum de " &
                       (.Cadre_StMax * 100).ToString("#0") & " cm, est " &
                       (It * 10000).ToString("#0.00") & " cm²/ml.")
                rtf.NewLine()
                If rep <> String.Empty Then
                    rtf.WriteString(rep)
                    rtf.NewLine()
                End If
            Else
                rtf.WriteString("La valeur de répartition est de " &
                       (It * 10000).ToString("#0.00") & " cm²/ml pour le diamètre imposé.")
                rtf.NewLine()
            End If
        End With
        rtf.WriteEndGroup()

        Call Metre_Cadre(rtf)

    End Sub

#End Region

End Module
