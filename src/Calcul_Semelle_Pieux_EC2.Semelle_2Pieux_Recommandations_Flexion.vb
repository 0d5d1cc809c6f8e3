' Writes the calculation-report chapters for a reinforced-concrete cap on two piles. It chooses
' between a strut-and-tie sequence and the professional-recommendations sequence from
' General.Semel.Methode_de_Calcul. Each sequence alternates chapter headings, written to the
' shared RTF writer, with calls to check and sizing routines in the same module; forces and
' stresses pass between those routines by reference. i_chap is incremented before each heading so
' the caller receives the last chapter number. Verif is the shared stop flag: after most checks a
' False value ends the sequence and leaves the rest of the report unwritten.
Imports System.Math
Imports Section_Acier

Partial Module Calcul_Semelle_Pieux_EC2

#Region "Semelles sur 2 pieux cas fort chargé"
    ''' <summary>
    ''' Runs the recommendations sequence: spacing and strut-angle checks, the width and pile-force
    ''' step, then strut compression, shear, tie bars, top bars, construction bars, vertical frames
    ''' and anchorage. It is reached through Methode_de_Calcul = 2 with i_chap already set, so its
    ''' first sub-heading reads as i_chap followed by "- 2".
    ''' </summary>
    Private Sub Semelle_2Pieux_RecommandationsProfessionnelles(ByRef i_chap As Integer, ByRef Verif As Boolean, ByRef rtf As To_Rtf.RtfAnsiTextWriter)

        '...Ecriture du chapitre dans le rapport
        With rtf
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            .WriteString("Vérification des contraintes dans la semelle et dimensionnement du ferraillage par la Méthode des Recommandations Professionnelles = Méthode de Blevot - Fremy des Annales de l'ITBTP.")
            rtf.NewLine()
            rtf.NewLine()
            rtf.FontSize = 10
            rtf.Underline = True
            .WriteString(i_chap.ToString & " - 2  Dimensions et Efforts Appliquées")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteString("Distance entre axes des pieux - lt ≥ 3 x Ø pieu : ")
            ' The factor 2.99999999 rather than 3 lets a spacing of exactly three diameters pass
            ' despite floating-point rounding; with Øpieu = 0.60 m, pieuLx = 1.80 m is reported
            ' OK. A failing spacing is only written to the report and does not clear Verif.
            If General.Pieu.pieuLx < 2.99999999 * General.Pieu.Øpieu Then
                .WriteString("Non Satisfaisant - interaction entre les 2 pieux.")
                rtf.NewLine()
            Else
                rtf.Bold = True
                .WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If
            .WriteString("Hauteur semelle - Angle d'inclinaison des bielles θ tel que 45° ≤ θ ≤ 55° : ")
            ' Effective depth is the cap height minus bottom cover minus a further 0.035 m; with h
            ' = 1.00 m and enrInf = 0.05 m this gives 0.915 m.
            Dim Hutile As Double = General.Semel.h - General.Semel.enrInf - 0.035
            Dim px As Double
            ' px keeps its default of 0 unless CoffragePoteau is 1 or 2, so for other column
            ' shapes the strut lever is simply half the pile spacing.
            Select Case General.Poto.CoffragePoteau
                Case 1, 2
                    px = General.Poto.px
            End Select
            ' The horizontal lever of the strut is pieuLx/2 - px/4. With pieuLx = 2.00 m, px =
            ' 0.40 m and Hutile = 0.915 m the lever is 0.90 m and θ = atan(0.915/0.90) ≈ 45.5°,
            ' which passes.
            Dim angleRad As Double = Math.Atan(Hutile / (General.Pieu.pieuLx / 2 - px / 4))
            Dim angle As Double = angleRad * 180 / Math.PI
            ' The upper bound is exclusive: θ of exactly 55° falls into the next branch and is
            ' reported as too steep. None of the three angle branches changes Verif.
            If angle >= 45 And angle < 55 Then
                rtf.Bold = True
                .WriteString("OK")
                rtf.Bold = False
                .WriteString(" - θ = " & angle.ToString("#0.00") & "°.")
                rtf.NewLine()
            ElseIf angle >= 55 Then
                ' The highest height is lever × tan 55° + enrInf + 0.035. With a lever of 0.80 and
                ' enrInf = 0.05, that is 0.80 × 1.428 + 0.085 ≈ 1.2275 m, printed as 122.75 cm.
                Dim hmax As Double = (General.Pieu.pieuLx / 2 - px / 4) * Math.Tan(55 * Math.PI / 180) + General.Semel.enrInf + 0.035
                rtf.Bold = True
                .WriteString("Non Satisfaisant")
                rtf.Bold = False
                rtf.WriteString(" - θ = " & angle.ToString("#0.00") & "° > 55° - hauteur limite haute de la semelle: " & (hmax * 100).ToString("#0.00") & " cm.")
                rtf.NewLine()
            Else
                ' Since tan 45° = 1, the lowest height is the lever itself plus bottom cover plus
                ' 0.035 m. With a lever of 0.80 and enrInf = 0.05, that is 0.885 m, printed as 88.50
                ' cm.
                Dim hmin As Double = (General.Pieu.pieuLx / 2 - px / 4 + General.Semel.enrInf + 0.035)
                rtf.Bold = True
                .WriteString("Non Satisfaisant ")
                rtf.Bold = False
                rtf.WriteString("- θ = " & angle.ToString("#0.00") & "° < 45°- hauteur limite basse de la semelle:  " & (hmin * 100).ToString("#0.00") & " cm.")
                rtf.NewLine()
            End If
            ' Closes the group opened for this chapter before the width and force routine opens
            ' its own group.
            .WriteEndGroup()

            '....Verification de la surface minimal d'appui sous pieu
            Dim NmaxU As Double, NmaxS As Double, RmaxU As Double, RmaxUPP As Double, RmaxS As Double, RmaxSPP As Double
            ' Fills the pile forces by reference and may prompt the user. Every later check uses
            ' these values, so this call must come first. A "No" answer at the prompt leaves Verif
            ' False and ends the chapter here.
            Call Verification_dimension_semelle_2_pieux(NmaxU, NmaxS, RmaxU, RmaxUPP, RmaxS, RmaxSPP, Verif, rtf)
            If Verif = False Then Exit Sub

            '...Ecriture du chapitre vérification des contraintes dans les bielles
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.Underline = True
            rtf.Bold = True
            i_chap = i_chap + 1
            .WriteString(i_chap.ToString & " - Vérification du taux de compression des bielles ")
            rtf.Underline = False
            rtf.Bold = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteEndGroup()

            '....Compression bielle
            Call RP_Compression_bielle_2_pieux(NmaxU, RmaxU, RmaxS, Verif, rtf)
            If Verif = False Then Exit Sub

            '...Ecriture du chapitre vérification de l'effort de cisaillement
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.Underline = True
            rtf.Bold = True
            i_chap = i_chap + 1
            .WriteString(i_chap.ToString & " - Vérification du taux de cisaillement de la semelle ")
            rtf.Underline = False
            rtf.Bold = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteEndGroup()

            '....Cisaillement de la semelle
            Call Verification_Cisaillement_RecoProf(NmaxU, rtf)

            '...Ecriture du chapitre dimensionnement des armatures formant tirant
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.Underline = True
            rtf.Bold = True
            i_chap = i_chap + 1
            .WriteString(i_chap.ToString & " - Dimensionnement des armatures formant tirant de la semelle ")
            rtf.Underline = False
            rtf.Bold = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteEndGroup()

            '....Calcul des armatures tirant
            Dim ha_final As Double
            ' ha_final is produced here and reused by the transverse layout, the top bars and the
            ' anchorage calls below, so this call must precede them.
            Call RP_2_pieux_Armature_inf(NmaxU, ha_final, rtf)

            '...Dimensionnement transversal des armatures formant tirant
            Select Case General.Semel.Type_Acier
                Case 1
                Case 2
                    Call Aciers_longitudinaux_inferieurs_semelle_2_pieux_HA(ha_final, Verif, rtf, 0)
                    If Not Verif Then Exit Sub
            End Select

            '...Ecriture du chapitre dimensionnement des armatures secondaires et construction
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.Underline = True
            rtf.Bold = True
            i_chap = i_chap + 1
            .WriteString(i_chap.ToString & " - Armatures supérieures de la semelle ")
            rtf.Underline = False
            rtf.Bold = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteEndGroup()

            '....Calcul des armatures longitudinales supérieures
            Call Aciers_longitudinaux_superieurs_semelle_2_pieux(ha_final, rtf)

            ' This group stays open across the construction-bar text and the frame heading and is
            ' closed only after the frame heading.
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.Underline = True
            rtf.Bold = True
            i_chap = i_chap + 1
            .WriteString(i_chap.ToString & " - Armatures de construction en partie basse de la semelle ")
            rtf.Underline = False
            rtf.Bold = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteString("Ces armatures servent à tenir les cadres verticaux à partir du nu extérieur de la semelle en tenant compte de l'enrobage ce que ne peuvent faire les armatures formant tirant en raison du rayon de courbure de leur mandrin de cintrage (voir plan de ferraillage).")
            rtf.NewLine()

            ' Construction bars copy diameter, positions and length from the first top layer
            ' LitSup(0), with the count fixed at two. Diameters are held in metres and printed
            ' ×1000 in millimetres, so 0.012 prints as HA12.
            General.Semel.Ha_Construct.ØHA = General.Semel.LitSup(0).ØHA
            General.Semel.Ha_Construct.X1acier = General.Semel.LitSup(0).X1acier
            General.Semel.Ha_Construct.X2acier = General.Semel.LitSup(0).X2acier
            General.Semel.Ha_Construct.Lacier1 = General.Semel.LitSup(0).Lacier1
            General.Semel.Ha_Construct.nbar = 2
            .WriteString("Soit " & General.Semel.Ha_Construct.nbar.ToString("#0") & " barres HA" & (General.Semel.Ha_Construct.ØHA * 1000).ToString("#0") & " placées à côté des armatures d'angle inférieures longitudinales HA" & (General.Semel.LitInf(0).ØHA * 1000).ToString("#0"))
            rtf.NewLine()
            rtf.NewLine()

            rtf.FontSize = 12
            rtf.Underline = True
            rtf.Bold = True
            i_chap = i_chap + 1
            .WriteString(i_chap.ToString & " - Cadres verticaux de la semelle ")
            rtf.Underline = False
            rtf.Bold = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteEndGroup()

            '....Travail au poinçonnement
            Call RP_semelle_2_pieux_Acier_repartition_vertical(RmaxU, Verif, rtf)
            If Verif = False Then Exit Sub

            '...Vérification des efforts d'adhérence
            Call Calcul_Ancrage_LitInf(ha_final, Verif, rtf, 0)

        End With
    End Sub
#End Region

#Region "Semelles sur 2 pieux cas fort chargé avec calcul Flexion"
    ''' <summary>
    ''' Entry point for the two-pile cap under a column with bending. It writes chapter 2 and its
    ''' modelling sub-heading, then branches on Methode_de_Calcul. Values 1 and 3 run the
    ''' strut-and-tie sequence here, and 2 delegates to the recommendations sequence. Value 4, or
    ''' any other value, writes nothing more and leaves Verif as received.
    ''' </summary>
    Private Sub Calcul_semelle_2_pieux_PoteauAvecFlexion(ByRef i_chap As Integer, ByRef Verif As Boolean, ByRef rtf As To_Rtf.RtfAnsiTextWriter)

        With rtf
            .WriteStartGroup()
            rtf.FontSize = 12
            rtf.Bold = True
            ' Chapter numbering restarts at 2 here, whatever value the caller passed in.
            i_chap = 2
            rtf.Underline = True
            .WriteString(i_chap.ToString & " - Vérification des dimensions de la semelle et des efforts appliquées vis à vis de la modélisation adoptée")
            rtf.Bold = False
            rtf.FontSize = 10
            rtf.NewLine()
            rtf.NewLine()
            .WriteString(i_chap.ToString & " - 1  Modélisation")
            rtf.Underline = False
            rtf.FontSize = 9
            rtf.NewLine()
            rtf.NewLine()
            .WriteEndGroup()

            ' Inside this nested With, a leading dot refers to General.Semel, which is why every
            ' writer call below names rtf explicitly.
            With General.Semel

                '...Calcul des sollicitations suivant le type de modélisation
                Select Case .Methode_de_Calcul
                    Case 1, 3 ' Méthode Bielle et Tirant dite fortement chargée ou méthode flexion
                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.FontSize = 9
                        rtf.WriteString("Vérification des contraintes dans la semelle et dimensionnement du ferraillage par la méthode des Bielles et Tirant.")
                        rtf.NewLine()
                        ' The L/h ratio only selects the wording: both outcomes continue through
                        ' the same strut-and-tie steps. For pieuLx = 2.40 m and h = 0.90 m the
                        ' ratio is 2.67, so the deep-beam text is written.
                        rtf.WriteString(" le rapport L/h (portée entre pieux/hauteur semelle) est égal à " & (General.Pieu.pieuLx / .h).ToString("#0.00"))
                        ' Equality counts as a beam: an L/h of exactly 3 prints the "> 3"
                        ' sentence.
                        If General.Pieu.pieuLx >= .h * 3 Then
                            rtf.WriteString(" > 3. La semelle est considérée comme poutre suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1:  Dimensionnement par méthode flexionnelle.")
                            rtf.NewLine()
                        Else
                            rtf.WriteString(" < 3. La semelle est considérée comme poutre-voile suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1:  Dimensionnement par méthode Bielle-Tirant.")
                            rtf.NewLine()
                        End If
                        rtf.NewLine()

                        '....Verification de la surface minimal d'appui sous pieu
                        Call Verification_dimension_semelle_2_pieux_Flexion(Verif, rtf)
                        If Verif = False Then Exit Sub

                        '...Ecriture du chapitre vérification des contraintes dans les noeuds poteau / semelle
                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.Underline = True
                        rtf.Bold = True
                        i_chap = i_chap + 1
                        rtf.WriteString(i_chap.ToString & " - Vérification des contraintes aux noeuds ")
                        rtf.Underline = False
                        rtf.Bold = False
                        rtf.FontSize = 9
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        Dim Sigma_B As Double, Sigma_P As Double, Sigma_A As Double, Sigma_PP As Double, Sigma_AP As Double
                        Dim v As Double, w As Double
                        ' Fills the node stresses and the geometric values w and v by reference.
                        ' The support check, the bottom bars and the secondary bars below all take
                        ' them as inputs, so this call order must be kept.
                        Call Verification_Noeud_Poteau_Flexion(i_chap, Sigma_B, Sigma_P, w, Sigma_PP, Sigma_A, Sigma_AP, v,
                                                               Verif, rtf)
                        If Verif = False Then Exit Sub

                        '...Vérification des contraintes à l'appui sous pieu §1.7.1
                        Call Verification_Noeud_Appui_Poteau_Flexion(i_chap, Sigma_B, Sigma_P, w, Sigma_PP, Verif, rtf)
                        If Verif = False Then Exit Sub

                        '...Ecriture du chapitre dimensionnement des armatures formant tirant
                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.Underline = True
                        rtf.Bold = True
                        i_chap = i_chap + 1
                        rtf.WriteString(i_chap.ToString & " - Armatures inférieures de la semelle ")
                        rtf.Underline = False
                        rtf.Bold = False
                        rtf.FontSize = 9
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        '....Calcul des armatures tirant
                        Dim ha_final As Double
                        ' v from the node check drives the bottom bar area and ha_final, which the
                        ' top bars and the anchorage check reuse.
                        Call Armature_inferieure_BT_2_pieux(v, ha_final, rtf)

                        '...Dimensionnement transversal des armatures formant tirant
                        Select Case .Type_Acier
                            Case 1
                            Case 2
                                Call Aciers_longitudinaux_inferieurs_semelle_2_pieux_HA(ha_final, Verif, rtf, 0)
                                If Verif = False Then Exit Sub
                        End Select

                        '...Ecriture du chapitre dimensionnement des armatures secondaires et construction
                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.Underline = True
                        rtf.Bold = True
                        i_chap = i_chap + 1
                        rtf.WriteString(i_chap.ToString & " - Armatures supérieures de la semelle ")
                        rtf.Underline = False
                        rtf.Bold = False
                        rtf.FontSize = 9
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        '....Calcul des armatures longitudinales supérieures
                        Call Aciers_longitudinaux_superieurs_semelle_2_pieux(ha_final, rtf)

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.Underline = True
                        rtf.Bold = True
                        i_chap = i_chap + 1
                        rtf.WriteString(i_chap.ToString & " - Armatures secondaires de la semelle ")
                        rtf.Underline = False
                        rtf.Bold = False
                        rtf.FontSize = 9
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteString("Ces armatures représentent les cadres verticaux et horizontaux de la semelle reprenant les efforts de traction dans la bielle comprimée.")
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        Dim St1 As Integer, st2 As Integer

                        Dim TAv As Double = 0, TAh As Double = 0, TavH As Double = 0, TahH As Double = 0, TAvB As Double = 0, TAhB As Double = 0, As_Transv_Haut As Double, As_Transv_Bas As Double
                        Dim EnX_Def As Double, EnY_Def As Double
                        '...Calcul des armature secondaire par rapport au pieu amont
                        '....Calcul des armatures secondaires
                        Call VerificationFlexion_Discontinuite(i_chap, w, Sigma_A, EnX_Def, EnY_Def, St1, st2, rtf)
                        Call Armature_secondaire_BT_2_pieux_PoteauAvecFlexion(1, St1, EnX_Def, Sigma_A, Sigma_B, w, TavH, TahH, rtf)
                        Call Armature_secondaire_Transversale_BT_2_pieux_PoteauAvecFlexion(1, st2, EnY_Def, Sigma_A, Sigma_B, w, As_Transv_Haut, rtf)

                        '...Calcul des armature secondaire par rapport au pieu aval
                        '....Calcul des armatures secondaires
                        Call VerificationFlexion_Discontinuite(i_chap, Sigma_PP, Sigma_AP, EnX_Def, EnY_Def, St1, st2, rtf)
                        Call Armature_secondaire_BT_2_pieux_PoteauAvecFlexion(2, St1, EnX_Def, Sigma_AP, Sigma_P, Sigma_PP, TAvB, TAhB, rtf)
                        Call Armature_secondaire_Transversale_BT_2_pieux_PoteauAvecFlexion(2, st2, EnY_Def, Sigma_AP, Sigma_P, Sigma_PP, As_Transv_Bas, rtf)

                        '...Calcul des armatures verticales et horizontales
                        TAv = System.Math.Max(TavH, TAvB)
                        TAh = System.Math.Max(TahH, TAhB)

                        ' The frames are laid between the outer pile faces, as in method 1.
                        Positions_Ha_Construct()

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.FontSize = 9
                        rtf.WriteString("Armatures secondaires verticales: ")
                        rtf.NewLine()
                        rtf.WriteEndGroup()
                        ' Vertical frames are laid out from TAv. A False Verif from this layout
                        ' ends the chapter before the anchorage check and the horizontal bars.
                        Call Semelle_2_pieux_Acier_repartition_vertical(TAv, Verif, rtf)
                        If Verif = False Then Exit Sub

                        '...Vérification des efforts d'adhérence (extrémités du lit inférieur, lues par les cadres horizontaux)
                        Call Calcul_Ancrage_LitInf(ha_final, Verif, rtf, 0)

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.FontSize = 9
                        rtf.WriteString("Armatures secondaires horizontales: ")
                        rtf.NewLine()
                        rtf.WriteEndGroup()
                        Call Semelle_2_pieux_Acier_repartition_horizontal(TAh, Verif, rtf)
                        If Verif = False Then Exit Sub

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.Underline = True
                        rtf.Bold = True
                        i_chap = i_chap + 1
                        rtf.WriteString(i_chap.ToString & " - Armatures secondaires transversales de la semelle ")
                        rtf.Underline = False
                        rtf.Bold = False
                        rtf.FontSize = 9
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteString("Dans le cadre du modèle BT, ces armatures reprennent les efforts d'éclatement de la bielle dans le sens transversal de la semelle.")
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        Dim As_transv As Double
                        ' Transverse splitting steel likewise takes the larger of the side-1 and
                        ' side-2 values.
                        As_transv = System.Math.Max(As_Transv_Haut, As_Transv_Bas)
                        ' No Verif is passed, so this final step cannot stop the report.
                        Call FerraillageHA_Transversal_Secondaire(As_transv, rtf)

                    ' Delegates the whole calculation with i_chap equal to 2; the delegated sub
                    ' keeps incrementing it and returns the final number through the same ByRef
                    ' argument.
                    Case 2 ' Méthode semelle sous pieux - recommandations professionnelles
                        Call Semelle_2Pieux_RecommandationsProfessionnelles(i_chap, Verif, rtf)
                    Case 4 ' Méthode semelle sous pieu du CTICM

                End Select
            End With
        End With
    End Sub

    ''' <summary>
    ''' Checks the cap width against pile diameter plus twice the setting-out tolerance, then
    ''' computes pile forces and reports the load case. All six force values come back by reference
    ''' from Effort_Pieu. They are not computed if the user stops at the width prompt.
    ''' </summary>
    Private Sub Verification_dimension_semelle_2_pieux(ByRef NmaxU As Double, ByRef NmaxS As Double, ByRef RmaxU As Double,
                                             ByRef RmaxUPP As Double, ByRef RmaxS As Double, ByRef RmaxSPP As Double,
                                             ByRef Verif As Boolean, ByRef rtf As To_Rtf.RtfAnsiTextWriter)

        Dim sb As String
        With General.Semel
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            rtf.WriteString("   ● Largeur semelle - elle doit vérifier la formule by ≥ Øpieu + 2 x tolérance d'implantation.")
            rtf.NewLine()
            ' Both standard flags are tested separately, so both notes can appear together.
            If .Tolerance_implantationEN1536 Then
                rtf.WriteString("     - La tolérance d'implantation doit être conforme à la NF EN 1536. ")
                rtf.NewLine()
            End If
            If .Tolerance_implantationEN12699 Then
                rtf.WriteString("     - La tolérance d'implantation doit être conforme à la NF EN 12699. ")
                rtf.NewLine()
            End If
            rtf.WriteString("     - Tolérance d'implantation: " & .debordPieu.ToString("#0.00") & " m.")
            rtf.NewLine()
            ' With Øpieu = 0.60 m and debordPieu = 0.10 m the minimum width is 0.80 m; a width
            ' equal to it passes.
            If .by < General.Pieu.Øpieu + 2 * .debordPieu Then
                sb = "La largeur de la semelle doit être supérieure à " & (General.Pieu.Øpieu + 2 * .debordPieu).ToString("#0.00") & " m." & System.Environment.NewLine & "Voulez-vous continuer ?"
                Dim rep As DialogResult
                ' The modal prompt blocks the report. Yes records a warning in
                ' General.Aff.msg_Avertiss and continues; No clears Verif.
                rep = MessageBox.Show(sb, "Module de calcul", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                If rep = DialogResult.No Then
                    Verif = False
                    ' The group opened above must be closed before leaving, because the force
                    ' computation and load-case text are skipped on this path.
                    rtf.WriteEndGroup()
                    Exit Sub
                Else
                    sb = "► Vérification de la largeur de la semelle: elle doit vérifier la formule : by ≥ Øpieu + 2 x tolérance d'implantation. Or by = " & .by.ToString("#0.00") & " < " & (General.Pieu.Øpieu + 2 * .debordPieu).ToString("#0.00") & " m."
                    General.Aff.msg_Avertiss.Add(sb)
                    rtf.WriteString("     - Non Satisfaisant - Voir § Avertissements.")
                    rtf.NewLine()
                End If
            Else
                rtf.WriteString("     - by = " & .by.ToString("#0.00") & " > " & (General.Pieu.Øpieu + 2 * .debordPieu).ToString("#0.00") & " m - ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.NewLine()
            End If
        End With
        With rtf
            ' Arguments go by position: RmaxS is passed fourth and RmaxUPP fifth. That order
            ' differs from this sub's own parameter list, so any change must follow Effort_Pieu's
            ' order.
            Call Effort_Pieu(NmaxU, NmaxS, RmaxU, RmaxS, RmaxUPP, RmaxSPP)
            .WriteString("   ● Efforts appliqués à la semelle de fondation : ")
            rtf.NewLine()

            ' FlexionX selects only the description written: 0 is centred compression, 1 a fully
            ' compressed base and 2 a partly tensioned base. Any other value prints nothing, and
            ' no case changes Verif.
            Select Case General.Poto.FlexionX
                Case 0
                    .WriteString("     - Poteau sous compression centrée")
                    rtf.NewLine()
                    .WriteString("     - Valeur de réaction identique sur chaque pieu")
                    rtf.NewLine()

                Case 1
                    .WriteString("     - Poteau sous flexion composée - base entièrement comprimée")
                    rtf.NewLine()
                    .WriteString("     - Valeur de réaction différente entre les deux pieux. La semelle est dimensionnée par rapport à la valeur de compression la plus grande.")
                    rtf.NewLine()

                Case 2
                    .WriteString("     - Poteau sous flexion composée - base partiellement tendue, les armatures du poteau devront s'ancrer dans la semelle.")
                    rtf.NewLine()
                    ' The Traction flag only changes the sentence written; the calling sequence
                    ' still continues.
                    If General.Semel.Traction = True Then
                        .WriteString("     - Sous l'effet du moment, un pieu se retrouve soumis à un effort de traction. Cette méthode de calcul n'est pas appropriée pour le dimensionnement de ce type de semelle.")
                        rtf.NewLine()
                    Else
                        .WriteString("     - Valeur de la réaction différente entre les deux pieux. Les deux pieux restent comprimés, quelque soit la combinaison appliquée. La semelle est dimensionnée par rapport à la valeur de compression la plus grande.")
                        rtf.NewLine()
                    End If
            End Select
            rtf.NewLine()
            ' Closes the group opened at the start of the width check.
            .WriteEndGroup()
        End With
    End Sub
#End Region

End Module
