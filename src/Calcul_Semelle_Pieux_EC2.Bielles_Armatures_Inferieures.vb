Imports To_Rtf

Partial Module Calcul_Semelle_Pieux_EC2
    ''' <summary>
    ''' Checks the strut stress at the pile head and under the column against 0.9 × fck, and adds
    ''' warnings to Aff.msg_Avertiss. Verif is set to False only when the user stops the calculation
    ''' or asks for confinement on piles.
    ''' </summary>
    Private Sub RP_Compression_bielle_2_pieux(ByVal NmaxU As Double, ByVal RmaxU As Double, ByVal RmaxS As Double, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter)
        'Ok
        'Vérification de la compression des bielles
        'Vérification en tête de pieu ET sous la base du poteau
        '------------------------------------------------------------------------------------------------------------

        With Semel
            Dim Apieu As Double
            Dim A2 As Double
            Dim txt As String
            Dim rep As Integer
            Dim σ As Double
            Dim σ2 As Double
            Dim Lpieu_Poteau As Double
            Dim hp As Double
            Dim Agros As Double
            Dim hf As Double
            Dim αO As Double
            Dim Lpieu As Double

            Dim NM As String = String.Empty
            ' Type 2 is a circular pile and type 3 a rectangular barrette. Any other type leaves
            ' Apieu and Lpieu at 0.
            Select Case .type
                Case 2
                    Apieu = Math.PI * Pieu.Øpieu ^ 2 / 4
                    Lpieu = Pieu.pieuLx
                    NM = "pieu"
                Case 3
                    Apieu = Barrette.Bar_x * Barrette.Bar_y
                    Lpieu = Barrette.Bar_L
                    NM = "barrette"
            End Select

            ' The offset here is 0.015 m, while the shear and tie routines use 0.035 m, so their
            ' depths differ by 2 cm. For example, h 1.00 and enrInf 0.05 give hp 0.935 m.
            hp = .h - .enrInf - 0.015 'Hauteur utile de la semelle avec déclaration d'un enrobage inf par défaut


            'Longueur du poteau
            Select Case Poto.CoffragePoteau
                ' Poteau carré
                Case 1, 2
                    ' This is the horizontal distance from the column axis to the start of the
                    ' strut. For a rectangular column it is px/4. For a circular column (case 3)
                    ' it is the centroid of a half disc, 2·px/(3π). For px 0.60 these give 0.15 m
                    ' and 0.064 m.
                    Lpieu_Poteau = Poto.px / 4
                    A2 = Poto.px * Poto.py
                Case 3
                    Lpieu_Poteau = 2 * Poto.px / (3 * Math.PI)
                    A2 = Math.PI * Poto.px ^ 2 / 4
            End Select

            'Angle de la bielle en radians
            αO = Math.Atan(hp / (Lpieu / 2 - Lpieu_Poteau))

            ' αO is measured from the horizontal, so dividing by sin²αO raises both stresses.
            ' Example: RmaxU 1.0 MN, pile Ø 0.60 (0.283 m²) and αO 45° give σ = 1/(0.283 × 0.5) =
            ' 7.07 MPa.
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9


            '* Contrainte de compression en tête de pieu 
            σ = RmaxU / (Apieu * Math.Sin(αO) ^ 2)
            rtf.WriteString("Contrainte de compression au niveau de la tête de pieu σ = " & σ.ToString("#0.00") & " Mpa ")

            'Si contrainte sur la bielle > 0.9*fck
            If σ > 0.9 * bet.fck Then
                rtf.WriteString(" > 0.9 x fck = " & (0.9 * bet.fck).ToString("#0.00") & " Mpa - Non satisfaisant, " &
                         "taux de compression trop fort.")
                rtf.NewLine()
                txt = "Taux de compression dans les bielles: Compression dans la bielle sur la tête de " & NM & " doit être limitée à " & (0.9 * bet.fck).ToString("#0.00") & " Mpa maximum, or, cette dernière est égale à " & σ.ToString("#0.00") & " Mpa."
                Aff.msg_Avertiss.Add(txt)

            Else
                rtf.WriteString(" < 0.9 x fck = " & (0.9 * bet.fck).ToString("#0.00") & " Mpa - ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.WriteString(".")
                rtf.NewLine()
            End If


            '' * Contrainte à l'aplomb du poteau
            Select Case Poto.CoffragePoteau
                ' Poteau carré
                Case 1, 2
                    A2 = Poto.px * Poto.py
                Case 3
                    A2 = Math.PI * Poto.px ^ 2 / 4
            End Select
            σ2 = NmaxU / (A2 * Math.Sin(αO) ^ 2)
            ' Under the column the whole NmaxU (both piles, 2 × RmaxU) acts on A2.
            rtf.WriteString("Contrainte de compression sous la base du poteau σ = " & σ2.ToString("#0.00") & " Mpa ")

            'Si contrainte sur la bielle > 3.3*fck alors la semelle est mal dimensionnée (dimensions trop faibles)
            If σ2 > 3.3 * bet.fck Then
                ' This warning does not stop the calculation. Since 3.3 × fck is above 0.9 × fck,
                ' the test below also fires and asks the user what to do.
                txt = "Taux de compression dans les bielles:  la compression dans la bielle sous la base du poteau " & "(= égale à " & σ2.ToString("#0.00") & " Mpa) dépasse la contrainte de rupture par écrasement du béton (= égale à " & (3.3 * bet.fck).ToString("#0.00") & " Mpa. Aucun frettage n'étant admissible, vous devez impérativement modifier les hypothèses de calcul: contrainte admissible du béton, dispositions géométriques, etc. ..."
                Aff.msg_Avertiss.Add(txt)
            End If

            If σ2 > 0.9 * bet.fck Then
                rtf.WriteString(" > 0.9 x fck = " & (0.9 * bet.fck).ToString("#0.00") & " Mpa - Non satisfaisant, " &
                         "taux de compression trop fort.")
                rtf.NewLine()
                txt = "Taux de compression dans les bielles: la compression dans la bielle sous la base du poteau doit être limitée à " & (0.9 * bet.fck).ToString("#0.00") & " Mpa maximum, or, cette dernière est égale à " & σ2.ToString("#0.00") & " Mpa. Frettage mis en place - A faire valider par un bureau de contrôle."

                Aff.msg_Avertiss.Add(txt)

                ' Strings are immutable, so appending the question here leaves the warning already
                ' stored in msg_Avertiss unchanged.
                txt = txt & "Voulez-vous :" & Environment.NewLine & "  * fretter la partie haute de la semelle - attention: uniquement valable pour les semelles sur barrettes (réponse = Oui)?" & Environment.NewLine & "  * ne pas fretter la partie haute de la semelle (réponse = Annuler)?" & Environment.NewLine & "  * arrêter le calcul (réponse = Non)?"

                rep = MessageBox.Show(txt, "Module de calcul: compression bielle", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                If rep = DialogResult.No Then
                    Verif = False
                    Exit Sub
                ElseIf rep = DialogResult.Yes Then
                    ' Confinement is only computed for barrettes. Answering Yes for piles stops
                    ' the calculation in the same way as No, with Verif set to False.
                    If .type <> 3 Then
                        Verif = False
                        Exit Sub
                    End If

                    Dim Ft As Double
                    Dim T As Double
                    Dim Tmax As Double
                    Dim TmaxA As Double
                    Dim TmaxB As Double
                    Dim Tx As Double
                    Dim Lbielle As Double

                    ' Ft is the area that keeps the column strut stress at 0.9 × fck. Tx
                    ' interpolates linearly along Tmax, between A2/2 and Apieu, to locate that
                    ' area, and hf is its vertical projection. Barrette.Bar_x is read here because
                    ' only type 3 reaches this point.
                    Ft = NmaxU / (0.9 * bet.fck * Math.Sin(αO) ^ 2)
                    Lbielle = hp / Math.Sin(αO)
                    TmaxA = Lpieu_Poteau / 4 * Math.Cos(αO)
                    TmaxB = Barrette.Bar_x / 2 * Math.Cos(αO)
                    Tmax = Lbielle - TmaxA - TmaxB
                    Tx = Tmax * (Ft - A2 / 2) / (Apieu - A2 / 2)
                    T = Tx + TmaxA
                    hf = T * Math.Sin(αO)


                    ' hf is compared with the full height .h, not with hp.
                    rtf.WriteString("Hauteur de Frettage: " & hf.ToString("#0.00") & " m ")
                    'Si hauteur de frettage >= hauteur de la semelle -> Non satisfaisant
                    If hf >= .h Then
                        rtf.WriteString("> " & .h.ToString("#0.00") & " m (hauteur de la semelle). Non Satisfaisant")
                        rtf.NewLine()
                        txt = "La hauteur de frettage dépasse la hauteur de la semelle. "
                        txt = txt & "Cela va provoquer une contrainte de compression au delà de la limite permise en " &
                                    "tête de pieu." & Environment.NewLine & "Vous devez changer vos hypothèses de calcul"
                        Aff.msg_Avertiss.Add(txt)
                    Else
                        rtf.WriteString("< " & .h.ToString("#0.00") & " m (hauteur de la semelle). ")
                        rtf.Bold = True
                        rtf.WriteString("OK")
                        rtf.Bold = False
                        rtf.WriteString("")
                        rtf.NewLine()
                    End If
                Else
                    ' The Cancel answer reaches here. No confinement height is computed, and Verif
                    ' keeps the value the caller passed.
                    rtf.WriteString("Frettage nécessaire mais non calculé. Voir avertissements.")
                    rtf.NewLine()
                End If

            Else
                rtf.WriteString(" < 0.9 x fck = " & (0.9 * bet.fck).ToString("#0.00") & " Mpa - ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.WriteString(".")
                rtf.NewLine()
            End If


            rtf.NewLine()
            rtf.WriteEndGroup()

            If .type = 3 Then
            End If
        End With
    End Sub
    Private Sub Effort_pieu_barrette()
        'Ok
        'Calcul l'effort dans le cas de 1 à 4 pieux (modèle existant)
        ' Uniquement hors zone sismique
        '-------------------------------------------------------------------------------------
        Dim Rx, Ry, Mx, My, Fsx, b As Double
        Dim Ri(4), Rix(4) As Double
        Dim i, Gsss As Integer

        With Semel
            b = 25 * .bx * .by * .h
        End With

        Dim lcG As Double = 1.35


        For i = 1 To Gsss
            If i = 2 Then
                lcG = 1
            End If

        Next

    End Sub
    Private Sub Verification_Cisaillement_RecoProf(ByVal N_max As Double, ByRef rtf As RtfAnsiTextWriter)
        'ok
        'Vérifie que la valeur du cisaillement du béton dans la semelle est < Cisaillement limite 1.75*fctm
        'Modèle acier considéré comme non fonctionnel, on se contente des hypothèses béton
        '----------------------------------------------------------------------------------------------------------


        Dim txt As String
        Dim hp As Double
        Dim V_cond As Double
        Dim τ_condUlti As Double
        Dim τ_limite As Double


        With Semel
            hp = .h - .enrInf - 0.035 'Hauteur utile de la semelle avec déclaration d'un enrobage inf par défaut
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9

            '* Effort tranchant conventionnel à l'état Ultime et cisaillement conventionnel associé
            V_cond = N_max
            ' The whole N_max is taken as the conventional shear. MN over m² gives MPa. Example:
            ' N_max 2 MN, by 1.00 and hp 0.90 give τ = 2/(1.75 × 1.00 × 0.90) = 1.27 MPa, compared
            ' with 1.75 × fctm.
            rtf.WriteString("Effort tranchant conventionnel Vu = N max = " & V_cond.ToString("#0.0000") & " MN ")
            rtf.NewLine()

            τ_condUlti = V_cond / (1.75 * .by * hp)
            rtf.WriteString("Contrainte de cisaillement conventionnelle τ = " & τ_condUlti.ToString("#0.00") & " Mpa ")
            τ_limite = 1.75 * bet.fctm
            If τ_condUlti > τ_limite Then
                rtf.WriteString(" > τ Max = " & τ_limite.ToString("#0.00") & " Mpa - Non Satisfaisant.")
                rtf.NewLine()
                txt = "La contrainte de cisaillement conventionnelle calculée égal à " & τ_condUlti.ToString("#0.00") & " Mpa est supérieure au cisaillement admissible (= " & τ_limite.ToString("#0.00") & " Mpa)! Modifiez la largeur ou la hauteur de la semelle ."
                Aff.msg_Avertiss.Add(txt)
            Else
                rtf.WriteString(" < τ Max = " & τ_limite.ToString("#0.00") & " Mpa - ")
                rtf.Bold = True
                rtf.WriteString("OK")
                rtf.Bold = False
                rtf.WriteString(".")
                rtf.NewLine()
            End If

            rtf.NewLine()
            rtf.WriteEndGroup()

        End With


    End Sub
    Private Sub RP_2_pieux_Armature_inf(ByVal N_max As Double, ByRef Ainf As Double, ByRef rtf As RtfAnsiTextWriter)
        'OK
        'Calcule la section d'armatures inférieures formant tirant
        '- d : hauteur utile de la semelle par rapport au lit des aciers
        '-------------------------------------------------------------------------------------------------------

        Dim d As Double 'Hauteur utile par rapport au lit d'acier
        Dim Ainf2 As Double 'Section minimale pour un angle de bielle de 55°
        Dim b As Double 'Dimension du poteau

        With Semel
            d = .h - .enrInf - 0.035 'Hauteur utile de la semelle avec déclaration d'un enrobage inf par défaut

            Select Case Poto.CoffragePoteau
                ' Poteau carré
                Case 1, 2
                    ' A circular column (case 3) leaves b at 0, so the tie uses the full pieuLx.
                    b = Poto.px
                Case 3
            End Select

            'Contrainte de calcul d'acier
            Dim fyd As Double = aci.fyk / aci.γsd

            'Section d'armatures
            Ainf = 1.15 * N_max * (Pieu.pieuLx - b / 2) / (4 * d * fyd)

            'Section "garde fou"
            Ainf2 = 1.15 * N_max / (2 * Math.Tan(55 * Math.PI / 180) * fyd)

            'Si l'angle de la bielle dépasse 55°, la section est portée à la section "garde fou"
            If Ainf < Ainf2 Then
                ' Ainf2 is the tie for a 55° strut. Example: N_max 2 MN, pieuLx 2.40, b 0.50, d
                ' 0.90 and fyd 435 MPa give Ainf = 1.15 × 2 × 2.15/(4 × 0.90 × 435) = 31.6 cm².
                ' This is above Ainf2 = 18.5 cm², so no floor applies.
                rtf.WriteStartGroup()
                rtf.FontSize = 12
                rtf.FontSize = 9
                rtf.WriteString("L'angle de la bielle dépassant les 55°, le total armature initial = " & (Ainf * 10000).ToString("#0.00") & " cm² est porté à As = " & (Ainf2 * 10000).ToString("#0.00") & " cm²")
                rtf.NewLine()
                rtf.WriteEndGroup()
                Ainf = Ainf2
            End If


            'Affichage à l'utilisateur:

            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            ' Areas are in m², and × 10000 gives cm².
            rtf.WriteString("Total armatures formant tirant (// à X) As = " & (Ainf * 10000).ToString("#0.00") & " cm²")

            'Classe d'environnement = paramètre de durabilité (= majoration de la section théorique finale)
            If .XA1 = True Then
                'Classe XA1 -> Ferraillage majoré de 10%
                Ainf = Ainf * 1.1
                rtf.WriteString(", majoré de 10% car classement environnement XA1 soit As = " & (Ainf * 10000).ToString("#0.00") & " cm².")
            End If

            ' The XA tests are independent, so when several flags are set the factors compound.
            ' For example, XA1 and XA2 together give ×1.43. Each suffix is appended to the same
            ' report line as the total.
            If .XA2 = True Then
                'Classe XA2 -> Ferraillage majoré de 30%
                Ainf = Ainf * 1.3
                rtf.WriteString(", majoré de 30% car classement environnement XA2 soit As = " & (Ainf * 10000).ToString("#0.00") & " cm².")
            End If

            If .XA3 = True Then
                'Classe XA3 -> Ferraillage majoré de 50%
                Ainf = Ainf * 1.5
                rtf.WriteString(", majoré de 50% car classement environnement XA3 soit As = " & (Ainf * 10000).ToString("#0.00") & " cm².")
            End If
            rtf.NewLine()
            rtf.WriteEndGroup()

        End With

    End Sub
    Private Sub Armature_sans_flexion_BT_2_pieux(ByVal RmaxU As Double, ByVal RmaxUPP As Double, ByVal θ As Double, ByRef Ainf As Double, ByRef rtf As RtfAnsiTextWriter)
        'OK
        'Calcule la section d'armatures selon le modèle bielle - tirant
        '-------------------------------------------------------------------------------------------------------

        With Semel
            Dim fyd As Double
            Dim RMAx As Double

            'Prise en compte de la réaction la plus défavorable entre RmaxU et RmaxU avec poids propre
            If .PoidsPropre = True Then
                ' The choice follows only the PoidsPropre flag. The two reactions are not
                ' compared.
                RMAx = RmaxUPP
            Else
                RMAx = RmaxU
            End If

            'Contrainte de calcul d'acier 
            fyd = aci.fyk / aci.γsd

            'Section d'armatures
            Ainf = RMAx / (Math.Tan(θ) * fyd)


            ' θ is in radians. Example: RMAx 1.0 MN, θ 45° and fyd 435 MPa give Ainf = 1/(1 × 435)
            ' = 23.0 cm².
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9

            rtf.WriteString("► Modèle Bielle - Tirant :")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort sollicitant R max pieu = " & (RMAx * 1000).ToString("#0.0") & " KN")
            rtf.NewLine()
            rtf.WriteString("   ▪ Tangente θ = " & Math.Tan(θ).ToString("#0.000") & " pour une valeur de l'angle θ (= " &
                         (θ * 180 / Math.PI).ToString("#0.00") & "°).")
            rtf.NewLine()
            rtf.WriteString("   ▪ Total armatures formant tirant (// à X) As = " & (Ainf * 10000).ToString("#0.00") & " cm²")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()

        End With

    End Sub
    Private Sub Armature_Flexion_2_pieux(ByVal d As Double, ByVal RmaxU As Double, ByVal RmaxUPP As Double,
                                         ByRef Ainf As Double, ByRef rtf As RtfAnsiTextWriter)
        'OK
        'Calcule la section d'armatures selon le modèle de flexion
        '-------------------------------------------------------------------------------------------------------


        With Semel
            Dim b As Double
            Dim M As Double
            Dim σs As Double
            Dim σc As Double
            Dim μ As Double
            Dim RMAx As Double
            Dim Z As Double

            'Selon la configuration du poteau
            Select Case Poto.CoffragePoteau
                ' Poteau carré
                Case 1, 2
                    ' A circular column (case 3) leaves b at 0, so M uses the full half spacing.
                    b = Poto.px
                Case 3
            End Select
            'Prise en compte de la réaction la plus défavorable entre RmaxU et RmaxU avec poids propre
            If .PoidsPropre = True Then
                RMAx = RmaxUPP
            Else
                RMAx = RmaxU
            End If

            'Moment de flexion ELU
            M = RMAx * (Pieu.pieuLx / 2 - 0.35 * b)

            'Contrainte de calcul d'acier 
            σs = aci.fyk / aci.γsd

            'contrainte de calcul du béton
            σc = bet.fck / bet.γcd

            'Détermination du moment ultime réduit
            μ = M / (.by * d ^ 2 * σc)

            'Bras de levier
            Z = 0.5 * (1 + Math.Sqrt(1 - 2 * μ)) * d

            'd'ou la section d'armature
            Ainf = M / (Z * σs)

            ' Example: RMAx 1.0 MN, pieuLx 2.40, b 0.50, by 1.00, d 0.90, σc 20 MPa and σs 435 MPa
            ' give M 1.025 MN·m, μ 0.063, Z 0.871 m and Ainf 27.1 cm². For μ above 0.5, Math.Sqrt
            ' gets a negative argument and returns NaN, which carries into Ainf.
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9

            rtf.WriteString("► Modèle Flexion :")
            rtf.NewLine()
            rtf.WriteString("   ▪ Effort sollicitant R max pieu = " & (RMAx * 1000).ToString("#0.0") & " KN")
            rtf.NewLine()
            rtf.WriteString("   ▪ Hauteur utile d = " & d.ToString("#0.000") & " m")
            rtf.NewLine()
            rtf.WriteString("   ▪ Bras de levier Z = " & Z.ToString("#0.000") & " m")
            rtf.NewLine()
            rtf.WriteString("   ▪ Total armatures formant tirant (// à X) As = " & (Ainf * 10000).ToString("#0.00") & " cm²")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()
        End With


    End Sub



    Private Sub Aciers_longitudinaux_inferieurs_semelle_2_pieux_HA(ByVal Ainf As Double, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter, Optional ByRef d As Double = 0)
        'OK
        'Dimensionnement des aciers longitudinaux inférieurs des semelles sur 2 pieux à partir de la section d'armatures obtenue
        'On retient la plus petite section satisfaisante parmi les nombres de barres compris entre
        'l'espacement maximal et l'espacement minimal

        Dim i As Integer 'nombre de barres
        Dim uu As Integer 'indice du diamètre maximal autorisé
        Dim ii As Integer    'indice du type de barres HA d'acier
        Dim iii As Integer   'nombre de barres pour l'espacement min
        Dim Ap As Double = 0.1 'Valeur de test section mini
        Dim A As Double 'Section de barre (utilisé pour les tests seulement).
        Dim txt As String = String.Empty 'Message à l'utilisateur

        Dim Haciers As New Ferraillage_HA


        With Semel
            ' The layer list is rebuilt on every call. After success it holds exactly one layer,
            ' LitInf(0), which Calcul_Ancrage_LitInf and Lscel_droit read. On failure it stays
            ' empty.
            .LitInf.Clear()


            ' Bar counts run from the one set by the maximum spacing to the one set by the minimum
            ' spacing, over the width by − 2·enrLat. Example: width 0.90 m with EspMax 0.25 gives
            ' Int(3.6) + 1 = 4 bars, and with Espmin 0.08 gives Int(11.25) + 1 = 12 bars.
            ii = Int((.by - 2 * .enrLat) / .EspMax)
            ii += 1
            If (((.by - 2 * .enrLat) / .EspMax) - ii) > 0 Then
                ii += 1
            End If

            iii = Int((.by - 2 * .enrLat) / .Espmin)
            iii += 1

            ' At least two bars are always tried. iii is raised to 2 only in this case.
            If ii <= 1 Then
                ii = 2
                If iii <= 1 Then
                    iii = 2
                End If
            Else
            End If


            'Diamètre maximal selon la section à atteindre
            If Ainf > 0.01 Then
                ' Ainf is in m², so the limit 0.01 is 100 cm². uu caps the aci.Ø_Norm index that
                ' the search below can reach.
                uu = 9 'dernier indice de Ø_Norm et Ha_Lg (HA40)
            Else
                uu = 8
            End If

            For i = ii To iii
                ' ii is reused here as the diameter index. It restarts for each bar count and is
                ' incremented before use, so the first index tried is 2. The inner loop stops at
                ' the first diameter whose total area reaches Ainf, or at uu.
                ii = 1
                Do
                    ii += 1
                    'Calcul de la valeur de la section potentielle
                    'On ne prend que les barres autorisées
                    If aci.Ha_Lg(ii) = True Then
                        A = i * Math.PI * (aci.Ø_Norm(ii)) ^ 2 / (4)
                    End If

                    '- on s'arrête lorsque A est >= Ainf ou que l'on est arrivé au diamètre max.
                Loop Until (A >= Ainf) Or ii = uu
                'On ne garde que la valeur de section la plus petite
                If A >= Ainf And A < Ap Then
                    ' Ap starts at 0.1 m² (1000 cm²) as a sentinel. Only a smaller area that still
                    ' covers Ainf replaces it, so the lightest combination across all bar counts
                    ' is kept.
                    Ap = A
                    Haciers.nbar = i
                    Haciers.ØHA = aci.Ø_Norm(ii)
                End If


            Next

            'Pas de solution avec les hypothèses fixées :
            If Ap = 0.1 Then
                A = iii * aci.Ø_Norm(uu) ^ 2 / 4 * Math.PI

                ' If Ap still holds its starting value, no bar count and diameter reached Ainf.
                ' The user is told, and Verif is set to False so the caller stops.
                txt = "Section" & (Ainf * 10000).ToString("#0.00") & "cm², impossible à satisfaire avec les hypothèses renseignées." & Environment.NewLine & "Calcul arrêté. Cliquez sur la touche OK pour sortir du module"
                MessageBox.Show(txt, "Module de calcul: Aciers_longitudinaux_inferieurs_semelle_2_pieux",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Verif = False 'Arrêt du calcul
                Exit Sub
            Else

                ' d is ByRef, so the caller receives the effective depth for the chosen diameter.
                ' For example, h 1.00, enrInf 0.05 and Ø 0.025 give 0.929 m.
                .LitInf.Add(Haciers)
                'Mise à jour de la hauteur utile avec le diamètre choisi
                d = .h - .enrInf - (.LitInf(0).ØHA / 3) - (.LitInf(0).ØHA / 2)


                rtf.WriteStartGroup()
                rtf.FontSize = 12
                rtf.FontSize = 9
                ' ØHA is in metres, and × 1000 prints millimetres.
                rtf.WriteString("Armatures inférieures retenues: 1 lit composé de " & .LitInf(0).nbar.ToString("#0") & " barres HA" & (.LitInf(0).ØHA * 1000).ToString("#0"))
                rtf.NewLine()
                rtf.NewLine()
                rtf.WriteEndGroup()
            End If
        End With
    End Sub
    Private Sub Calcul_Ancrage_LitInf(ByVal Ainf As Double, ByRef Verif As Boolean, ByRef rtf As RtfAnsiTextWriter, Optional ByRef d As Double = 0)
        'Ok
        'Calcul la longueur d'ancrage des aciers inf
        '* D'abord pour des barres droites
        '* Si insuffisance, ancrage courbe

        Dim Ecart As Double 'Distance entre le bord de la semelle et le nu extérieur des pieux
        Dim Sacier As Double 'Section des barres
        Dim σs As Double 'contrainte de traction de l'acier dans la semelle
        Dim σpieu As Double 'Contrainte sur le pieu
        Dim Ancrage_droit As Boolean = True 'Ancrage suffisant sans barres courbes (= True)
        Dim Lmax As Double 'Longueur droite disponible pour l'ancrage


        With Semel
            ' Taking pieuLx as the centre spacing, this is the distance from the edge to the outer
            ' face of a pile. For example, bx 3.40, Øpieu 0.60 and pieuLx 2.40 give 0.20 m.
            Ecart = (.bx - Pieu.Øpieu - Pieu.pieuLx) / 2

            'Section des barres du lit
            Sacier = (.LitInf(0).nbar * Math.PI * .LitInf(0).ØHA ^ 2) / 4

            'Contrainte de traction des aciers dans la semelle
            σs = aci.fyk / aci.γsd * (Ainf / Sacier)

            Call Contrainte_Sur_Pieu(rtf, σpieu, 0) 'Pour l'ancrage seulement

            ' Only the values 1 and 2 set up the layer. Any other value leaves Lmax at 0, so the
            ' straight length (at least 0.11 m) always exceeds it and a bent anchorage is
            ' computed.
            Select Case .Ancrage
                Case 1
                    .LitInf(0).Ancrage = 1
                    'Position max du lit d'acier dans la semelle
                    .LitInf(0).X1acier = Pieu.Øpieu + Ecart
                    .LitInf(0).X2acier = .bx - Pieu.Øpieu - Ecart
                    'Longueur disponible jusqu'à l'arête de la semelle
                    Lmax = Pieu.Øpieu + Ecart - .enrLat - 0.01

                ' Case 2 makes the available length half a pile diameter shorter than case 1.
                Case 2
                    .LitInf(0).Ancrage = 2
                    'Position max du lit d'acier dans la semelle
                    .LitInf(0).X1acier = (Pieu.Øpieu / 2) + Ecart
                    .LitInf(0).X2acier = .bx - (Pieu.Øpieu / 2) - Ecart
                    'Longueur disponible jusqu'à l'arête de la semelle
                    Lmax = (Pieu.Øpieu / 2) + Ecart - .enrLat - 0.01
            End Select


            'Ancrage des barres HA dans la semelle béton
            'Si longueur de scellement droit > longueur disponible, ancrage courbe.
            If Lscel_droit(0, 1, σs, σpieu, 1) > Lmax Then
                Ancrage_courbe(Lmax, 0, 1, σs, .LitInf(0).L11acier, .LitInf(0).L12acier, .LitInf(0).L13acier, σpieu, 1)
                Ancrage_droit = False

                'On réduit en conséquence le plateau
                .LitInf(0).X1acier -= .LitInf(0).L13acier
                .LitInf(0).X2acier += .LitInf(0).L13acier

            Else
                ' Sinon une barre droite suffit
                Ancrage_droit = True
                .LitInf(0).L13acier = Lscel_droit(0, 1, σs, σpieu, 1)
                .LitInf(0).L12acier = 0
                .LitInf(0).L11acier = 0
                ' This is truncated to the centimetre, not rounded. For example, enrLat 0.055
                ' gives 0.065 and then 0.06 m.
                .LitInf(0).X1acier = Math.Round(Fix((.enrLat + 0.01) * 100)) / 100
                .LitInf(0).X2acier = .bx - .LitInf(0).X1acier
            End If


            'Symétrie du modèle X/Y => La longueur d'acier en X sera la même en Y
            .LitInf(0).L23acier = .LitInf(0).L13acier
            .LitInf(0).L22acier = .LitInf(0).L12acier
            .LitInf(0).L21acier = .LitInf(0).L11acier

            'Longueur totale des barres

            Select Case Ancrage_droit
                Case True
                    ' With the example above, the bars span 3.40 − 1.60 = 1.80 m between the inner
                    ' pile faces, plus 2 × L13.
                    .LitInf(0).Lacier1 = ((.bx - (2 * (Pieu.Øpieu + Ecart))) + (2 * (.LitInf(0).L13acier)))
                Case Else
                    .LitInf(0).Lacier1 = ((.bx - (2 * (Pieu.Øpieu + Ecart))) + (2 * (.LitInf(0).L13acier +
                                                                        .LitInf(0).L12acier + .LitInf(0).L11acier)))
            End Select

            'Mise à jour de la hauteur utile avec barre choisie et disposée dans le ferraillage final
            d = .h - .enrInf - .CadreHA.ØHA - (.LitInf(0).ØHA / 2)
        End With
    End Sub
    Private Function Lscel_droit(ByVal nLit As Integer, ByVal j As Integer, ByVal σsd As Double, Optional ByVal σpieu As Double = 0, Optional ByVal ELU_ELS As Integer = 1) As Double
        'Ok
        'Calcule la longueur d'ancrage d'une barre droite à partir de la contrainte de calcul dans l'acier
        '-------------------------------------------------------------------------------------------------

        Dim haut As Boolean = True
        Dim LS0,
            LSscel0,
            Ls,
            Lsmin As Double

        Dim A As Double
        Dim ks2 As Double
        Dim Ha As Double
        Dim c As Double
        Dim esp As Double
        Dim indA As Integer


        With Semel
            Select Case j
                ' Only j = 1 is handled. For any other j, indA and Ha stay at 0.
                Case 1
                    indA = Indice_Acier(.LitInf(nLit).ØHA)
                    Ha = 1
            End Select

            'Coefficient lié au diamètre de la barre (barres de diamètre > 32 mm)
            If General.aci.Ø_Norm(indA) > 0.032 Then
                ' Above 32 mm the bond factor falls linearly. For example, 40 mm gives (132 −
                ' 40)/100 = 0.92.
                LS0 = (132 - (General.aci.Ø_Norm(indA) * 1000)) / 100
            Else
                LS0 = 1
            End If


            'Valeur max de la fctk05
            Dim fctk05 As Double

            fctk05 = General.bet.fctk05

            If General.bet.fctk05 > 3.1 Then
                fctk05 = 3.1
            End If


            'Valeur de calcul de la contrainte d'adhérence acier / béton
            Dim fbd As Double
            Dim γ As Double
            Const ELU As Integer = 1
            Const ELS As Integer = 2

            'Si la longueur est calculée à l'ELU, coefficient de sécurité du béton γcd
            'Si la longueur est calculée à l'ELS, coefficient de sécurité du béton γca
            Select Case ELU_ELS
                Case ELU
                    γ = General.bet.γcd
                Case ELS
                    γ = General.bet.γca
            End Select
            ' Example: fctk05 2.0 MPa and γ 1.5, with Ha and LS0 at 1, give fbd = 3.0 MPa. An
            ' ELU_ELS value other than 1 or 2 leaves γ at 0.
            fbd = 2.25 * Ha * LS0 * fctk05 / γ

            'Longueur d'ancrage de référence
            LSscel0 = General.aci.Ø_Norm(indA) / 4 * (σsd / fbd)

            ' Reference length example: Ø 0.025, σsd 435 MPa and fbd 3.0 MPa give 0.025/4 × 145 =
            ' 0.906 m.
            A = 1
            Select Case j
                Case 1
                    'Enrobage minimal
                    c = Math.Min(.enrInf + 0.01, .enrLat + 0.01)

                    'Espacement entre barres
                    esp = .by - 0.02 - 2 * .enrLat - .LitInf(nLit).nbar * .LitInf(nLit).ØHA
                    ' When nbar comes from the bar selection it is at least 2, so this divisor is
                    ' non-zero. Example: by 1.00, enrLat 0.05 and 6 bars of 0.025 give (1.00 −
                    ' 0.02 − 0.10 − 0.15)/5 = 0.146 m clear spacing.
                    esp /= (.LitInf(nLit).nbar - 1)
            End Select

            'On retient la plus petite valeur entre le demi espacement et l'enrobage
            c = Math.Min(esp / 2, c)

            'Coefficient lié à l'enrobage
            ks2 = 1 - 0.15 * (c - General.aci.Ø_Norm(indA)) / General.aci.Ø_Norm(indA)

            'Prise en compte des valeurs limites (0.7 ≤ ks2 ≤ 1)
            If ks2 < 0.7 Then
                ks2 = 0.7
            ElseIf ks2 > 1 Then
                ks2 = 1
            End If

            'Coefficient lié aux armatures transversales
            Dim ks3 As Double
            Dim ks4 As Double

            Select Case .AncragePieu
                Case False
                    ks3 = 1
                ' haut is a local set to True, so this branch runs when AncragePieu is True and
                ' the stirrups then shorten the length.
                Case haut
                    Dim A_t As Double
                    ' A_t counts two legs per stirrup per metre of spacing St. It adds one leg per
                    ' pin for Cadre_Modele 1 and two legs per pin for Cadre_Modele 2. ks3 is only
                    ' floored, at 0.7.
                    Dim St As Double = .CadreHA.st(1) ' Espacement des cadres
                    'Section d'un cadre par mètre
                    A_t = 2 * Math.PI * .CadreHA.ØHA ^ 2 / 4 / St
                    'Ajoute la section des épingles
                    If .Cadre_Modele = 1 Then A_t += .CadreHA.nepingleY * (Math.PI * .CadreHA.ØHA ^ 2 / 4) / St
                    If .Cadre_Modele = 2 Then A_t += .CadreHA.nepingleY * (2 * Math.PI * .CadreHA.ØHA ^ 2 / 4) / St

                    Dim ratio As Double = A_t / (Math.PI * General.aci.Ø_Norm(indA) ^ 2 / 4)
                    Dim K_t As Double
                    K_t = 0.1

                    ks3 = 1 - K_t * ratio

                    If ks3 < 0.7 Then
                        ks3 = 0.7
                    End If
            End Select


            'Coefficient lié à la pression transversale sur le pieu
            If σpieu > 0 Then
                ' σpieu is in MPa. A pressure of 5 MPa gives ks4 = 0.80, and from 7.5 MPa upward
                ' the floor of 0.7 applies.
                ks4 = 1 - (0.04 * σpieu)

                If ks4 < 0.7 Then
                    ks4 = 0.7
                End If
                If ks4 > 1 Then
                    ks4 = 1
                End If
            Else
                ks4 = 1
            End If


            'Produit des coefficients limité à 0.7
            If (ks2 * ks3 * ks4) < 0.7 Then
                ' The 0.7 floor applies to the product, not only to each factor. For example, 0.8
                ' × 0.8 × 1 = 0.64 is raised to 0.7.
                Ls = A * 0.7 * LSscel0
            Else
                Ls = A * ks2 * ks3 * ks4 * LSscel0
            End If

        End With

        'Longueur d'ancrage minimale
        Lsmin = Math.Max(0.3 * LSscel0, 10 * General.aci.Ø_Norm(indA))
        ' The lower bound is the larger of 0.3 × LSscel0 and ten diameters, and never below 0.10
        ' m.
        If Lsmin < 0.1 Then Lsmin = 0.1
        If Ls < Lsmin Then Ls = Lsmin

        ' This truncates to the centimetre and then adds one. For example, 0.906 m gives 0.91 m,
        ' and an exact 0.90 m also gives 0.91 m.
        Return Fix(Ls * 100 + 1) / 100
    End Function


End Module
