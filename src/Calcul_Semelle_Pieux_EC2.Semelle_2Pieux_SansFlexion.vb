' Writes chapters 2 onward of a two-pile footing design report into an RTF writer, following the
' path chosen by Semel.Methode_de_Calcul. Each path writes its own chapter headings and then calls
' helper routines of the same module, each of which computes one check and writes that section.
' Results pass from earlier helpers to later ones through locals handed over as arguments: bch,
' x1_pot, ααrad, Ym_st, Zm_st, Lm_st, the node indices and the steel areas. So the dimension check
' must run before the node checks, and the node checks before the strut and reinforcement
' routines. Positions_Ha_Construct stores the construction-bar ends on Semel.Ha_Construct, working
' from the footing width, the pile spacing and the pile diameter.
Imports To_Rtf

Partial Module Calcul_Semelle_Pieux_EC2

    ''' <summary>
    ''' Writes chapters 2 onward of the report for a two-pile footing into rtf.
    ''' Semel.Methode_de_Calcul picks the path: 1 sizes by rigidity class, 2 hands everything to the
    ''' Recommandations Professionnelles routine, 3 uses strut-and-tie only, and 4 writes nothing
    ''' past heading 2 - 1. Whenever a check sets Verif to False the Sub exits at once, so the
    ''' report ends at that point. i_chap is set to 2 here for the hard-coded chapter 2 and
    ''' returns the number of the last chapter written.
    ''' </summary>
    Private Sub Calcul_semelle_2_pieux_SansFlexion(ByRef i_chap As Integer, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)
        i_chap = 2

        ' In RTF a group confines the formatting set inside it. Underline is switched on once here
        ' and stays on through both the chapter 2 title and the 2 - 1 heading. It is only cleared
        ' after the second string.
        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.Bold = True
        rtf.Underline = True
        rtf.WriteString("2 - Vérification des dimensions de la semelle et des efforts appliquées vis à vis de la modélisation adoptée")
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

        'Définition des variables
        Dim px_pot As Double
        ' These are passed to Verification_dimension_semelle_2_pieux before any later helper reads
        ' them. px_pot (above) stays at zero unless Poto.CoffragePoteau is 1 or 2.
        Dim x1_pot As Double
        Dim x2_pot As Double
        Dim Cmin As Double
        Dim C As Double
        Dim bch As Double

        With Semel

            Dim type_semelle As Integer
            ' Only the values 1 to 4 have branches. Any other value writes nothing more and leaves
            ' i_chap at 2.
            type_semelle = .Methode_de_Calcul

            ' arm_BT and arm_HA are reused as scratch areas. In case 1, arm_HA first holds the
            ' flexural bottom steel and is later overwritten by the shear-frame result. arm_BT is
            ' later reused for the transverse strut-and-tie steel.
            Dim arm_BT As Double
            Dim arm_HA As Double
            Dim Vtrans_sec As Double
            Dim ααrad As Double

            ' Acier_Sup_ac and Lm_st are handed to Verification_Noeud_Poteau. They are read
            ' afterwards by the secondary-steel routine and by the strut compression check.
            Dim Acier_Sup_ac As Double
            Dim Acier_Travee_ac As Double
            Dim Xm_st As Double
            Dim Ym_st As Double
            Dim Zm_st As Double
            Dim Lm_st As Double

            Select Case type_semelle

                Case 1 'BT_Sans_Flexion pour rigide ou rigide limite

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.FontSize = 9
                    rtf.WriteString("Vérification des contraintes dans la semelle et dimensionnement du ferraillage par la méthode des Bielles et Tirant et/ou par la méthode de flexion.")
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' This is the height used for the lever arm: h less the bottom cover and a
                    ' fixed 0.035 m. For example, h = 1.00 m and enrInf = 0.05 m give 0.915 m.
                    Dim zz_HT_sansEnrobage = .h - .enrInf - 0.035
                    Dim type_rigidite As Integer
                    ' Rigidite_semelle, called just below, sets type_rigidite and coeff_s. In the
                    ' semi-rigid case coeff_s weights the flexural result and 1 - coeff_s weights
                    ' the strut-and-tie result.
                    Dim coeff_s As Double

                    'coeff_s : coefficient de répartition
                    'type_rigidite=1 si semelle est Rigide
                    'type_rigidite=2 si semelle est semi-Flexible le calcul est basé à la fois sur la méthode BT et la méthode de flexion
                    'type_rigidite=3 si semelle est Flexible

                    Rigidite_semelle(zz_HT_sansEnrobage, type_rigidite, coeff_s, rtf)

                    rtf.WriteStartGroup()
                    rtf.FontSize = 10
                    rtf.NewLine()
                    rtf.Underline = True
                    rtf.WriteString("2 - 2  Dimensions et Efforts Appliqués")
                    rtf.Underline = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteString("   ● Distance entre axes des pieux :")

                    ' The factor 2.99999999 lets a spacing equal to exactly 3 Ø pass despite
                    ' rounding. For example, Ø 0.60 m with lt 1.80 m is reported OK. This test
                    ' only writes a remark: it never sets Verif or stops the report.
                    Select Case Pieu.pieuLx
                        Case < 2.99999999 * Pieu.Øpieu
                            rtf.WriteString(" lt < 3 x Ø pieu - Non Satisfaisant - interaction entre les 2 pieux.")
                            rtf.NewLine()
                        Case Else
                            rtf.WriteString(" lt ≥ 3 x Ø pieu - ")
                            rtf.Bold = True
                            rtf.WriteString("OK")
                            rtf.Bold = False
                            rtf.NewLine()
                    End Select

                    rtf.WriteString("   ● Angle d'inclinaison des bielles suivant la hauteur semelle : ")
                    rtf.NewLine()

                    ' The lever arm is 0.9 times the effective height. With 0.915 m this gives
                    ' 0.8235 m, printed as 0.82 m.
                    Dim hr As Double = zz_HT_sansEnrobage * 0.9
                    rtf.WriteString("     - Bras de levier Z = " & hr.ToString("#0.00") & "m.")
                    rtf.NewLine()

                    Select Case Poto.CoffragePoteau
                        Case 1, 2
                            px_pot = Poto.px
                    End Select

                    ααrad = System.Math.Atan(hr / (General.Pieu.pieuLx / 2 - px_pot / 4))

                    rtf.WriteString("     - θ = " & (ααrad * 180 / Math.PI).ToString("#0.00") & "°.")

                    ' The upper bound is strict, so θ of exactly 55° gets no remark. Outside this
                    ' range nothing is written on the angle in this path.
                    If ααrad * 180 / Math.PI >= 45 And ααrad * 180 / Math.PI < 55 Then
                        rtf.WriteString(" 45° ≤ θ ≤ 55° - Géométrie compatible avec les Recommandations Professionnelles.")
                    End If

                    rtf.NewLine()

                    rtf.WriteEndGroup()

                    'Vérification dimensions sem et définition de la section de béton efficace
                    Verification_dimension_semelle_2_pieux(Cmin, C, bch, x1_pot, x2_pot, Xm_st, Verif, rtf)

                    ' Stopping here leaves i_chap at 2, and no chapter 3 heading is written.
                    If Verif = False Then Exit Sub

                    'Vérification des contraintes aux noeuds
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("3 - Vérification des contraintes aux noeuds ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' These are filled by Verification_Discontinuite. They are then read by the
                    ' strut compression check, by the vertical secondary steel routine (i_nodur)
                    ' and by the transverse steel routine (i_noappui).
                    Dim i_nodur As Integer
                    Dim i_noappui As Integer

                    Verification_Discontinuite(hr, ααrad, Ym_st, Zm_st, i_nodur, i_noappui, rtf)

                    ' zz_HT_sansEnrobage goes here unscaled, while hr goes separately. Swapping
                    ' the two would change the node checks.
                    Verification_Noeud_Poteau(bch, x1_pot, Cmin, zz_HT_sansEnrobage, Acier_Sup_ac, ααrad, hr, Lm_st, rtf)

                    Verification_Noeud_Appui(bch, x1_pot, ααrad, rtf)

                    'Verification de la compression dans la bielle béton
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("4 - Vérification de la contrainte de compression dans la bielle béton")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    Verification_Compression_Bielle_Beton(Ym_st, Lm_st, bch, x1_pot, ααrad, i_nodur, rtf)

                    'Calcul_armatures
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("5 - Armatures inférieures de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' With a type_rigidite outside 1 to 3, no branch runs and Acier_Travee_ac
                    ' stays at zero for every routine that follows.
                    Select Case type_rigidite

                        Case 1 'Rigide
                            Armature_sans_flexion_BT_2_pieux(bch, x1_pot, ααrad, Acier_Travee_ac, rtf)

                        Case 2 'Semi rigide
                            Armature_sans_flexion_BT_2_pieux(bch, x1_pot, ααrad, arm_BT, rtf)
                            Armature_Flexion_2_pieux(zz_HT_sansEnrobage, bch, x1_pot, arm_HA, rtf)

                            ' This is a linear blend of the two methods. For example, arm_BT = 10
                            ' cm², arm_HA = 14 cm² and coeff_s = 0.25 give 7.5 + 3.5 = 11 cm²,
                            ' stored in m² as 0.0011.
                            Acier_Travee_ac = arm_BT * (1 - coeff_s) + coeff_s * arm_HA

                            rtf.WriteStartGroup()
                            rtf.FontSize = 12
                            rtf.FontSize = 9
                            rtf.WriteString("► Semelle semi-rigide avec coefficient de répartition " & ((1 - coeff_s) * 100).ToString("#0.00") & "% pour BT et " & (coeff_s * 100).ToString("#0.00") & "% pour Flexionnelle soit As = " & (Acier_Travee_ac * 10000).ToString("#0.00") & " cm²")
                            rtf.NewLine()
                            rtf.NewLine()
                            rtf.WriteEndGroup()

                        Case 3
                            Armature_Flexion_2_pieux(zz_HT_sansEnrobage, bch, x1_pot, Acier_Travee_ac, rtf)

                    End Select

                    ' Only Type_Acier 2 details the bottom bars. That call is the only one here
                    ' that can set Verif to False, and it ends the report before chapter 6.
                    Select Case .Type_Acier
                        Case 1

                        Case 2
                            Aciers_longitudinaux_inferieurs_semelle_2_pieux_HA(Acier_Travee_ac, Verif, rtf, zz_HT_sansEnrobage)
                            If Verif = False Then Exit Sub

                    End Select

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("6 - Armatures supérieures de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' The top steel is derived from the same span area Acier_Travee_ac that was
                    ' chosen above.
                    Aciers_longitudinaux_superieurs_semelle_2_pieux(Acier_Travee_ac, rtf)

                    ' From here chapters are numbered by counting up. A rigid or semi-rigid
                    ' footing gets 7 (construction bars), 8 (secondary) and 9 (transverse). A
                    ' flexible footing gets 8 for secondary and 9 for transverse, with no
                    ' construction bars.
                    i_chap = 6

                    If type_rigidite < 3 Then

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.Underline = True
                        rtf.Bold = True
                        i_chap = i_chap + 1
                        rtf.WriteString(i_chap.ToString & " - Armatures de construction en partie basse de la semelle ")
                        rtf.Underline = False
                        rtf.Bold = False
                        rtf.FontSize = 9
                        rtf.NewLine()
                        rtf.NewLine()

                        rtf.WriteString("Ces armatures servent à tenir les cadres verticaux à partir du nu extérieur du pieu, ce que ne peuvent faire les armatures formant tirant en raison du rayon de courbure de leur mandrin de cintrage (voir plan de ferraillage).")
                        rtf.NewLine()

                        'longueur des barres

                        ' diametre armature de construction inf
                        .Ha_Construct.ØHA = System.Math.Max(.CadreHA.ØHA, .LitSup(0).ØHA)

                        ' longueur de barre '
                        Positions_Ha_Construct()

                        ' The bar diameter set just above is the larger of the frame diameter and
                        ' the first top-layer diameter. Positions_Ha_Construct must run before
                        ' this subtraction, because it supplies both bar ends. LitSup(0) and
                        ' LitInf(0) must exist.
                        .Ha_Construct.Lacier1 = .Ha_Construct.X2acier - .Ha_Construct.X1acier

                        ' Two bars are always used, one for each bottom corner bar they sit next
                        ' to.
                        .Ha_Construct.nbar = 2

                        rtf.WriteString("Soit " & .Ha_Construct.nbar.ToString("#0") & " barres HA" & (.Ha_Construct.ØHA * 1000).ToString("#0") & " placées à côté des armatures d'angle inférieures longitudinales HA" & (.LitInf(0).ØHA * 1000).ToString("#0"))

                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                    End If

                    'Calcul_Armatures_secondaires
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    i_chap = i_chap + 1
                    rtf.WriteString(i_chap.ToString & "  - Armatures secondaires de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteString("Ces armatures représentent les cadres verticaux et, éventuellement, horizontaux de la semelle suivant son classement en rigidité.")
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' Both start at zero. A helper that leaves one untouched therefore yields
                    ' zero, and the horizontal section then reads "sans objet".
                    Dim Vth_BT As Double = 0
                    Dim Vth_fl As Double = 0

                    Select Case type_rigidite

                        Case 1
                            rtf.WriteStartGroup()
                            rtf.FontSize = 12
                            rtf.FontSize = 9
                            rtf.WriteString("Armatures secondaires verticales et horizontales pour la reprise des efforts de traction sur les bielles comprimées car  seule la méthode BT s'applique. ")
                            rtf.NewLine()
                            rtf.WriteEndGroup()
                            ' 0.9 * zz_HT_sansEnrobage is the same value as hr, recomputed at the
                            ' call.
                            Armature_secondaire_BT_2_pieux(i_nodur, Ym_st, Acier_Sup_ac, 0.9 * zz_HT_sansEnrobage, bch, x1_pot, ααrad, Vth_BT, Vth_fl, rtf)

                        Case 2

                            rtf.WriteStartGroup()
                            rtf.FontSize = 12
                            rtf.FontSize = 9
                            rtf.WriteString("► Suivant méthode BT : ")
                            rtf.NewLine()
                            rtf.WriteEndGroup()
                            Armature_secondaire_BT_2_pieux(i_nodur, Ym_st, Acier_Sup_ac, 0.9 * zz_HT_sansEnrobage, bch, x1_pot, ααrad, Vth_BT, Vth_fl, rtf)

                            rtf.WriteStartGroup()
                            rtf.FontSize = 12
                            rtf.FontSize = 9
                            rtf.WriteString("► Suivant méthode Flexionnelle : ")
                            rtf.NewLine()
                            rtf.WriteEndGroup()
                            ' This overwrites arm_HA, which until now held the flexural bottom
                            ' steel already used in the blend above. From here on arm_HA is the
                            ' shear-frame area per metre.
                            Armature_Tranchant_2_pieux(zz_HT_sansEnrobage, bch, x1_pot, arm_HA, rtf)

                            ' The vertical area blends the strut-and-tie vertical steel with the
                            ' flexural shear frames. For example, 5 and 8 cm²/ml with coeff_s =
                            ' 0.25 give 3.75 + 2.00 = 5.75 cm²/ml.
                            Vth_BT = Vth_BT * (1 - coeff_s) + coeff_s * arm_HA
                            ' Only the strut-and-tie share is kept for the horizontal area,
                            ' because the flexural method contributes no horizontal frames.
                            Vth_fl = Vth_fl * (1 - coeff_s)

                            rtf.WriteStartGroup()
                            rtf.FontSize = 12
                            rtf.FontSize = 9
                            rtf.WriteString("► Semelle semi-rigide avec coefficient de répartition " & ((1 - coeff_s) * 100).ToString("#0.00") & "% pour BT et " & (coeff_s * 100).ToString("#0.00") & "% pour Flexionnelle soit:")
                            rtf.NewLine()
                            rtf.WriteString("    - As vertical = " & (Vth_BT * 10000).ToString("#0.00") & " cm²/ml.")
                            rtf.NewLine()
                            rtf.WriteString("    - As horizontal = " & (Vth_fl * 10000).ToString("#0.00") & " cm²/ml.")
                            rtf.NewLine()
                            rtf.NewLine()
                            rtf.WriteEndGroup()

                        Case 3
                            rtf.WriteStartGroup()
                            rtf.FontSize = 12
                            rtf.FontSize = 9
                            rtf.WriteString("Cadres d'effort tranchant uniquement car seule la méthode Flexionnelle s'applique. ")
                            rtf.NewLine()
                            rtf.WriteEndGroup()
                            ' For a flexible footing, the shear-frame result goes into Vth_BT.
                            ' Vth_fl stays at zero, so the horizontal section below reports "sans
                            ' objet".
                            Armature_Tranchant_2_pieux(zz_HT_sansEnrobage, bch, x1_pot, Vth_BT, rtf)

                    End Select

                    ' When type_rigidite is 3, the vertical distribution routine is skipped, so
                    ' Vth_BT from the shear frames is only written by Armature_Tranchant_2_pieux.
                    If type_rigidite < 3 Then

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.FontSize = 9
                        rtf.WriteString("Armatures secondaires verticales: ")
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        Semelle_2_pieux_Acier_repartition_vertical(Vth_BT, Verif, rtf)

                        If Verif = False Then Exit Sub

                    Else 'méthode flex seule => Vth_BT=cadre tranchant

                    End If

                    ' Verif is not tested after this call, so the transverse section is written
                    ' whatever the anchorage check returns. It sets the bottom layer ends, read by
                    ' the horizontal frames.
                    Calcul_Ancrage_LitInf(Acier_Travee_ac, Verif, rtf, zz_HT_sansEnrobage)

                    ' The threshold is 1e-5 m²/ml, that is 0.1 cm²/ml. Below it, no horizontal
                    ' frames are detailed.
                    If Vth_fl > 0.00001 Then

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.FontSize = 9
                        rtf.WriteString("Armatures secondaires horizontales: ")
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                        Semelle_2_pieux_Acier_repartition_horizontal(Vth_fl, Verif, rtf)

                        If Verif = False Then Exit Sub

                    Else

                        rtf.WriteStartGroup()
                        rtf.FontSize = 12
                        rtf.FontSize = 9
                        rtf.WriteString("Armatures secondaires horizontales: sans objet")
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()

                    End If

                    'Calcul_Armatures_secondaires_transversales
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    i_chap = i_chap + 1
                    rtf.WriteString(i_chap.ToString & "  - Armatures secondaires transversales de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()

                    ' The group opened just above is closed inside each branch, before the helper
                    ' writes its own text. The helper's output is therefore not under this
                    ' heading's formatting.
                    If type_rigidite = 3 Then
                        rtf.WriteString("Aucune armature transversale pour une semelle flexible.")
                        rtf.NewLine()
                        rtf.NewLine()
                        rtf.WriteEndGroup()
                    Else
                        rtf.WriteString("Dans le cadre du modèle BT, ces armatures reprennent les efforts d'éclatement de la bielle dans le sens transversal de la semelle.")
                        rtf.NewLine()
                        rtf.NewLine()

                        Select Case type_rigidite
                            Case 1
                                rtf.WriteString("► Suivant méthode BT uniquement : ")
                                rtf.NewLine()
                                rtf.WriteEndGroup()
                                ' For a rigid footing, the strut-and-tie result goes straight into
                                ' Vtrans_sec, which is then read by
                                ' FerraillageHA_Transversal_Secondaire.
                                Armature_secondaire_Transversale_BT_2_pieux(i_noappui, Zm_st, 0.9 * zz_HT_sansEnrobage, bch, ααrad, Vtrans_sec, rtf)

                            Case 2
                                rtf.WriteString("► Suivant méthode Flexionnelle : aucune armature transversale exigée")
                                rtf.NewLine()
                                rtf.NewLine()
                                rtf.WriteString("► Suivant méthode BT : ")
                                rtf.NewLine()
                                rtf.WriteEndGroup()
                                Armature_secondaire_Transversale_BT_2_pieux(i_noappui, Zm_st, 0.9 * zz_HT_sansEnrobage, bch, ααrad, arm_BT, rtf)
                                ' The flexural share is taken as zero, so only (1 - coeff_s) of
                                ' the strut-and-tie area is kept. For example, 4 cm²/ml with
                                ' coeff_s = 0.25 gives 3 cm²/ml.
                                Vtrans_sec = arm_BT * (1 - coeff_s)

                                rtf.WriteStartGroup()
                                rtf.FontSize = 12
                                rtf.FontSize = 9
                                rtf.WriteString("► Semelle semi-rigide avec coefficient de répartition " & ((1 - coeff_s) * 100).ToString("#0.00") & " % pour BT et 0.00 % pour Flexionnelle soit As trans. = " & (Vtrans_sec * 10000).ToString("#0.00") & " cm²/ml.")
                                rtf.NewLine()
                                rtf.NewLine()
                                rtf.WriteEndGroup()

                        End Select

                        ' Both rigid and semi-rigid footings arrive here with Vtrans_sec set. A
                        ' flexible footing never reaches this call.
                        FerraillageHA_Transversal_Secondaire(Vtrans_sec, rtf)

                    End If

                Case 2 'Recommandations Professionnelles pour semelle FLX 

                    ' i_chap and Verif are handed on whole. Their final values are whatever
                    ' Semelle_2Pieux_RecommandationsProfessionnelles leaves in them.
                    Semelle_2Pieux_RecommandationsProfessionnelles(i_chap, Verif, rtf)

                Case 3 'BT_avec_flexion_seule pour semelle SF

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.FontSize = 9
                    rtf.WriteString("Vérification des contraintes dans la semelle et dimensionnement du ferraillage par la méthode des Bielles et Tirant.")

                    rtf.NewLine()
                    rtf.WriteString(" le rapport L/h (portée entre pieux/hauteur semelle) est égal à " & (General.Pieu.pieuLx / .h).ToString("#0.00"))

                    ' The ratio only changes the wording. The steps that follow are the
                    ' strut-and-tie ones in either case. For example, lt = 2.00 m and h = 0.60 m
                    ' give 3.33, which falls in the beam wording.
                    If General.Pieu.pieuLx >= .h * 3 Then
                        rtf.WriteString(" > 3. La semelle est considérée comme poutre suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1: " & " Dimensionnement par méthode flexionnelle.")
                        rtf.NewLine()
                    Else
                        rtf.WriteString(" < 3. La semelle est considérée comme poutre-voile suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1: " & " Dimensionnement par méthode Bielle-Tirant.")
                        rtf.NewLine()
                    End If
                    rtf.NewLine()

                    ' This heading is written inside the group opened at the start of this case,
                    ' which stays open until after the angle remarks.
                    rtf.FontSize = 10
                    rtf.Underline = True
                    rtf.WriteString("2 - 2  Dimensions et Efforts Appliqués")
                    rtf.Underline = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteString("   ● Distance entre axes des pieux :")

                    Select Case General.Pieu.pieuLx
                        Case < 2.99999999 * General.Pieu.Øpieu
                            rtf.WriteString(" lt < 3 x Ø pieu - Non Satisfaisant - interaction entre les 2 pieux.")
                            rtf.NewLine()
                        Case Else
                            rtf.WriteString(" lt ≥ 3 x Ø pieu - ")
                            rtf.Bold = True
                            rtf.WriteString("OK")
                            rtf.Bold = False
                            rtf.NewLine()
                    End Select

                    rtf.WriteString("   ● Angle d'inclinaison des bielles suivant la hauteur semelle : ")
                    rtf.NewLine()

                    ' Z is computed the same way as zz_HT_sansEnrobage in method 1, and hr is
                    ' again 0.9 times it.
                    Dim Z As Double = .h - .enrInf - 0.035
                    Dim hr As Double = Z * 0.9
                    rtf.WriteString("     - Bras de levier Z = " & hr.ToString("#0.00") & "m.")
                    rtf.NewLine()

                    Select Case Poto.CoffragePoteau
                        Case 1, 2
                            px_pot = Poto.px
                    End Select

                    ααrad = System.Math.Atan(hr / (General.Pieu.pieuLx / 2 - px_pot / 4))

                    rtf.WriteString("     - θ = " & (ααrad * 180 / Math.PI).ToString("#0.00") & "°.")

                    ' Unlike method 1, each range of θ gets its own remark here. Below 45°, text
                    ' is written only when lt is at least 3 h.
                    If ααrad * 180 / Math.PI >= 45 And ααrad * 180 / Math.PI < 55 Then

                        rtf.WriteString(" 45° ≤ θ ≤ 55° - Géométrie compatible avec les Recommandations Professionnelles.")

                    ElseIf ααrad * 180 / Math.PI >= 55 Then

                        ' This is the footing height at which θ would reach 55°: (lt/2 - px/4)·tan
                        ' 55° / 0.9 + enrInf + 0.035. For example lt = 2.00 m, px = 0.40 m and enrInf =
                        ' 0.05 m give 0.90·1.428 / 0.9 + 0.085 ≈ 1.513 m. It uses the same px as
                        ' the angle above, so px counts only when CoffragePoteau is 1 or 2.
                        Dim zz_HT_limit As Double = (General.Pieu.pieuLx / 2 - px_pot / 4) * Math.Tan(55 * Math.PI / 180) / 0.9 + .enrInf + 0.035

                        rtf.WriteString(" θ > 55° - hauteur limite haute de la semelle pour un angle θ ne dépassant pas 55°: " & (zz_HT_limit * 100).ToString("#0.00") & " cm - Voir si votre semelle n'est pas surdimensionnée en hauteur.")
                        rtf.NewLine()

                    ElseIf ααrad * 180 / Math.PI < 45 Then

                        ' This repeats the span-to-height ratio already written above, now tied to
                        ' the low strut angle.
                        If General.Pieu.pieuLx >= .h * 3 Then
                            rtf.WriteString(" le rapport L/h (portée entre pieux/hauteur semelle) est égal à " & (General.Pieu.pieuLx / .h).ToString("#0.00") & " > 3. La semelle est considérée comme poutre suivant les conditions de ")
                            rtf.WriteString("l'article 5.3.1(3) de l'EN1992-1-1 " & "- Dimensionnement autorisé par méthode flexionnelle.")
                            rtf.NewLine()
                        End If

                    End If

                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    'Vérification dimensions sem et définition de la section de béton efficace
                    Verification_dimension_semelle_2_pieux(Cmin, C, bch, x1_pot, x2_pot, Xm_st, Verif, rtf)

                    ' As in method 1, a failed dimension check stops the report with i_chap still
                    ' at 2.
                    If Verif = False Then Exit Sub

                    'Vérification des contraintes aux noeuds
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("3 - Vérification des contraintes aux noeuds ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    Dim i_nodur As Integer
                    Dim i_noappui As Integer

                    Verification_Discontinuite(hr, ααrad, Ym_st, Zm_st, i_nodur, i_noappui, rtf)

                    ' Z takes the place of method 1's zz_HT_sansEnrobage, so both paths feed the
                    ' node check the same quantity.
                    Verification_Noeud_Poteau(bch, x1_pot, Cmin, Z, Acier_Sup_ac, ααrad, hr, Lm_st, rtf)

                    Verification_Noeud_Appui(bch, x1_pot, ααrad, rtf)

                    'Verification de la compression dans la bielle béton
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("4 - Vérification de la contrainte de compression dans la bielle béton")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    Verification_Compression_Bielle_Beton(Ym_st, Lm_st, bch, x1_pot, ααrad, i_nodur, rtf)

                    'Calcul_armatures
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("5 - Armatures inférieures de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' This path has no rigidity class, so the bottom steel comes only from
                    ' strut-and-tie, with no weighting.
                    Armature_sans_flexion_BT_2_pieux(bch, x1_pot, ααrad, Acier_Travee_ac, rtf)

                    Select Case .Type_Acier
                        Case 1

                        Case 2
                            Aciers_longitudinaux_inferieurs_semelle_2_pieux_HA(Acier_Travee_ac, Verif, rtf, Z)
                            ' If the bottom-bar check fails, the report ends here and i_chap is
                            ' still 2.
                            If Verif = False Then Exit Sub

                    End Select

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    rtf.WriteString("6 - Armatures supérieures de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    Aciers_longitudinaux_superieurs_semelle_2_pieux(Acier_Travee_ac, rtf)

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    ' Chapter numbers in this path are written as literals and are not counted
                    ' from i_chap.
                    rtf.WriteString("7 - Armatures secondaires de la semelle ")
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteString("Ces armatures représentent les cadres verticaux et horizontaux de la semelle reprenant les efforts de traction dans la bielle comprimée.")
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    Dim Vth_BT As Double = 0
                    Dim Vth_Fl As Double = 0

                    ' Here both the vertical and horizontal areas come from the strut-and-tie
                    ' routine alone.
                    Armature_secondaire_BT_2_pieux(i_nodur, Ym_st, Acier_Sup_ac, 0.9 * Z, bch, x1_pot, ααrad, Vth_BT, Vth_Fl, rtf)

                    ' The frames are laid between the outer pile faces, as in method 1.
                    Positions_Ha_Construct()

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.FontSize = 9
                    rtf.WriteString("Armatures secondaires verticales: ")
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    Semelle_2_pieux_Acier_repartition_vertical(Vth_BT, Verif, rtf)

                    ' A failed vertical distribution stops the report before the anchorage and
                    ' horizontal frames, leaving i_chap at 2.
                    If Verif = False Then Exit Sub

                    ' The bottom layer ends, read by the horizontal frames, are set here.
                    Calcul_Ancrage_LitInf(Acier_Travee_ac, Verif, rtf, Z)

                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.FontSize = 9
                    rtf.WriteString("Armatures secondaires horizontales: ")
                    rtf.NewLine()
                    rtf.WriteEndGroup()

                    ' Unlike method 1, there is no 0.1 cm²/ml threshold. The horizontal
                    ' distribution always runs, even with a zero area.
                    Semelle_2_pieux_Acier_repartition_horizontal(Vth_Fl, Verif, rtf)

                    If Verif = False Then Exit Sub

                    'Calcul_Armatures_secondaires_transversales
                    rtf.WriteStartGroup()
                    rtf.FontSize = 12
                    rtf.Underline = True
                    rtf.Bold = True
                    ' Method 3 fixes its chapter numbers at 7 and 8.
                    rtf.WriteString("8 - Armatures secondaires transversales de la semelle ")
                    ' i_chap is set only after every check that can stop the report has passed. An
                    ' early exit therefore returns 2.
                    i_chap = 8
                    rtf.Underline = False
                    rtf.Bold = False
                    rtf.FontSize = 9
                    rtf.NewLine()
                    rtf.NewLine()
                    rtf.WriteString("Dans le cadre du modèle BT, ces armatures reprennent les efforts d'éclatement de la bielle dans le sens transversal de la semelle.")
                    rtf.NewLine()
                    rtf.NewLine()

                    rtf.WriteEndGroup()
                    ' The transverse area always comes from strut-and-tie in this path, with no
                    ' flexural share.
                    Armature_secondaire_Transversale_BT_2_pieux(i_noappui, Zm_st, 0.9 * Z, bch, ααrad, Vtrans_sec, rtf)
                    FerraillageHA_Transversal_Secondaire(Vtrans_sec, rtf)

                ' Choosing method 4 writes nothing past heading 2 - 1 and leaves Verif unchanged.
                Case 4 'Méthode libre non retenue

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Positions of the construction bars, between the outer pile faces: method 1, method 3 and
    ''' the column-bending path lay their frames over them.
    ''' </summary>
    Private Sub Positions_Ha_Construct()
        With Semel
            Dim Lc As Double
            ' Lc is the distance from a footing edge to the outer face of the nearer pile,
            ' assuming the piles are centred in bx. For example, bx = 3.00 m, lt = 2.00 m and Ø =
            ' 0.50 m give 0.25 m.
            Lc = (.bx - General.Pieu.pieuLx - General.Pieu.Øpieu) / 2

            ' Lc is cut down to whole centimetres and then moved 2 cm towards the edge. In the
            ' example this gives 0.23 m, so the bar starts 2 cm outside the left pile face.
            .Ha_Construct.X1acier = (System.Math.Truncate(Lc * 100) - 2) / 100
            ' This is the right end, 3 cm past the other outer pile face and then truncated to the
            ' centimetre. In the example it comes to about 2.78 m; truncation of binary fractions
            ' can cost the last centimetre. The bar length then comes to about 2.55 m.
            .Ha_Construct.X2acier = System.Math.Truncate((.bx - Lc + 0.03) * 100) / 100
        End With
    End Sub

End Module
