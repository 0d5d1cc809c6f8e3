' Works out the secondary reinforcement of a pile cap on two piles and writes each step as French
' text into an RTF report. Rigidite_semelle classifies the cap from the ratio of pile spacing to
' 0.9·d. It returns a rigidity code and a weight λrigid that blends strut-and-tie and bending
' results. The three Armature_secondaire routines turn the strut force F = R/sin θ into a
' splitting force T, using Eq. 6.58, Eq. 6.59 or a blend of both. They then divide T by fyk/γsd
' and a spread length to get At/St ratios. Semelle_2_pieux_Acier_repartition_horizontal turns such
' a ratio into a count and spacing of horizontal frames, and Metre_Cadre measures frame and pin
' lengths; both store their results in General.Semel, and each routine wraps its output in one RTF
' group.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports To_Rtf
Imports Section_Acier

Partial Module Calcul_Semelle_Pieux_EC2
   ''' <summary>
   ''' Sizes the horizontal frames from the required ratio AtSt, printed ×10000 as cm²/ml, reusing
   ''' the vertical frame diameter. It stores the spacing list st, the count nAt and the developed
   ''' length LtCadre in .CadreHA_H. It reads .CadreHA.ØHA, .LitInf(0) and .LitSup(0), so those must
   ''' already be set.
   ''' </summary>
   Private Sub Semelle_2_pieux_Acier_repartition_horizontal(AtSt As Double, ByRef Verif As Boolean, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
      Dim text As String = String.Empty
      With General.Semel
         rtf.WriteStartGroup()
         rtf.FontSize = 12
         rtf.FontSize = 9
         'Pour un diamètre identique au cadre vertical pour le cadre horizontal
         Dim a As Int32 = 2 'nbr de coté de la section d'armature
         .CadreHA_H.ØHA = .CadreHA.ØHA
         Dim Ncad As Int32 = 1
         Dim a1, Li, ept, first As Double
         ' Ncad is incremented before the first test, so at least two frames are placed even when
         ' AtSt is zero or negative. Each frame gives a·π·Ø²/4 of steel spread over the height h.
         ' With Ø = 0.01 m, h = 1.0 m and AtSt = 5e-4, three frames give 4.71e-4 and four give
         ' 6.28e-4, so Ncad = 4.
         Do
            Ncad += 1
            a1 = Ncad * a * PI * Math.Pow(.CadreHA_H.ØHA, 2) / 4 / .h
         Loop Until a1 >= AtSt
         ' Bottom starting offset: cover, vertical frame, bottom bar and 3 cm, truncated down to
         ' the centimetre; 0.05 + 0.01 + 0.016 + 0.03 = 0.106 becomes 0.10.
         first = .enrInf + .CadreHA.ØHA + .LitInf(0).ØHA + 0.03
         first = Math.Truncate(first * 100) / 100
         ' Li is the height left between the bottom offset and the matching top offset, which is
         ' not truncated; the Ncad − 1 gaps share it.
         Li = .h - first - (.enrSup + .CadreHA.ØHA + .LitSup(0).ØHA + 0.03)
         .CadreHA_H.st.Clear()
         .CadreHA_H.st.Add(first) 'Ajout du pas de départ
         ' The gap is truncated down to the centimetre, so the listed spacings can add up to
         ' slightly less than the offset plus Li. Ncad is at least 2, so the divisor is never
         ' zero.
         ept = Math.Truncate((Li / (Ncad - 1)) * 100) / 100
         For i As Integer = 1 To Ncad - 1
            .CadreHA_H.st.Add(ept)
         Next
         ' st holds the start offset plus Ncad − 1 gaps, so nAt equals Ncad and st(1) always
         ' exists for the report lines below.
         .CadreHA_H.nAt = .CadreHA_H.st.Count
         'RAPPEL DE LA VALEUR DE At POUR LE Ferraillage TRANSVERSAL
         a1 = .CadreHA_H.nAt * a * PI * Math.Pow(.CadreHA_H.ØHA, 2) / 4 / .h
         ' Since nAt equals Ncad, the recomputed ratio is the one the loop stopped on, so it is
         ' never below AtSt.
         rtf.WriteString("La valeur de répartition pour un diamètre de cadre identique à celui vertical, est égal à " & (a1 * 10000).ToString("#0.00") & " cm²/ml pour une valeur théorique de " & (AtSt * 10000).ToString("#0.00") & " cm²/ml.")
         rtf.NewLine()
         rtf.WriteString("Soit " & .CadreHA_H.nAt.ToString("#0") & " cadres HA " & (.CadreHA_H.ØHA * 1000).ToString("#0") & " avec espacement initial de " & (.CadreHA_H.st(0) * 100).ToString("#0.00") & " cm complété par ")
         rtf.WriteString((.CadreHA_H.nAt - 1).ToString("#0") & " espacements courants de " & (.CadreHA_H.st(1) * 100).ToString("#0.00") & " cm.")
         rtf.NewLine()
         'ajout de la longueur des cadres HA (vertical dans une semelle) - soit le développement total de 2 épingles réunies
         Li = .LitInf(0).X2acier - .LitInf(0).X1acier
         ' Li is reused here as the lateral span of the bottom layer, X2acier − X1acier. The frame
         ' length is twice the span plus the cap width, less the two side covers, plus bend terms
         ' built from Dm_At for this diameter and from ØHA.
         .CadreHA_H.LtCadre = 2 * (Li + .by) - .enrLat * 2 + 1.426 * Dm_At(Indice_Acier(.CadreHA_H.ØHA)) / 2 + 16.713 * .CadreHA_H.ØHA
         ' Adding 1 cm before truncating rounds up to the next centimetre, and adds a full
         ' centimetre when the value is already whole: 3.456 m becomes 3.46 and 3.46 becomes 3.47.
         .CadreHA_H.LtCadre = Math.Truncate((.CadreHA_H.LtCadre + 0.01) * 100) / 100
         rtf.WriteEndGroup()
      End With
   End Sub
   ''' <summary>
   ''' Measures the developed length of the vertical frames and, for the chosen Cadre_Modele, the
   ''' number and length of pins or stirrups per frame row, then writes the frame schedule. It reads
   ''' .CadreHA.st(0) and st(1), so the vertical frames must already hold at least two spacings.
   ''' </summary>
   Private Sub Metre_Cadre(ByRef rtf As To_Rtf.RtfAnsiTextWriter)
      rtf.WriteStartGroup()
      rtf.FontSize = 12
      rtf.FontSize = 9
      With General.Semel
         ' The frame perimeter runs over the full height h and width by, less the side, bottom and
         ' top covers, plus the same kind of bend terms as the horizontal frame; it is then
         ' rounded up to the centimetre.
         .CadreHA.LtCadre = 2 * (.h + .by) - .enrLat * 2 - .enrInf - .enrSup + 1.426 * Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + 16.713 * .CadreHA.ØHA
         .CadreHA.LtCadre = Math.Truncate((.CadreHA.LtCadre + 0.01) * 100) / 100
         ' X-direction pins are always cleared, since no model here places any.
         .CadreHA.nepingleX = 0 : .CadreHA.LtEpingleX = 0
         Select Case .Cadre_Modele
            Case 1
               rtf.WriteString(.CadreHA.nAt.ToString("#0") & " cadres HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " avec espacement initial de " & (.CadreHA.st(0) * 100).ToString("#0.00") & " cm complété par ")
               rtf.WriteString((.CadreHA.nAt - 1).ToString("#0") & " espacements courants de " & (.CadreHA.st(1) * 100).ToString("#0.00") & " cm.")
               rtf.NewLine()
               ' Intermediate bottom bars get ties: a layer of 5 bars gives 5 − 2 = 3 per frame
               ' row. When nbar is 2 or less, nepingleY and LtEpingleY keep whatever values were
               ' already stored.
               If .LitInf(0).nbar > 2 Then
                  .CadreHA.nepingleY = .LitInf(0).nbar - 2
                  ' A single pin spans the height between covers plus hook terms from Dm_At and
                  ' ØHA, rounded up to the centimetre as above.
                  .CadreHA.LtEpingleY = .h - .enrInf - .enrSup + 2.142 * Dm_At(Indice_Acier(.CadreHA.ØHA)) + 11.142 * .CadreHA.ØHA
                  .CadreHA.LtEpingleY = Math.Truncate((.CadreHA.LtEpingleY + 0.01) * 100) / 100
                  rtf.WriteString(" complété par " & .CadreHA.nAt.ToString("#0") & " x " & .CadreHA.nepingleY.ToString("#0") & " épingles HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " avec espacement initial de " & (.CadreHA.st(0) * 100).ToString("#0.00") & " cm complété par ")
                  rtf.WriteString((.CadreHA.nAt - 1).ToString("#0") & " espacements courants de " & (.CadreHA.st(1) * 100).ToString("#0.00") & " cm.")
                  rtf.NewLine()
               End If
            Case 2 'un seul cadre + des epingles horizontales
               rtf.WriteString(.CadreHA.nAt.ToString("#0") & " cadres HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " avec espacement initial de " & (.CadreHA.st(0) * 100).ToString("#0.00") & " cm complété par ")
               rtf.WriteString((.CadreHA.nAt - 1).ToString("#0") & " espacements courants de " & (.CadreHA.st(1) * 100).ToString("#0.00") & " cm.")
               rtf.NewLine()
               If .LitInf(0).nbar > 2 Then
                  .CadreHA.nepingleY = .LitInf(0).nbar - 2
                  ' Model 2 stirrups run up and down, hence twice the clear height, with larger
                  ' bend terms than the model 1 pin.
                  .CadreHA.LtEpingleY = 2 * (.h - .enrInf - .enrSup) + 2.7123889803846897 * Dm_At(Indice_Acier(.CadreHA.ØHA)) + 10.71238898038469 * .CadreHA.ØHA
                  .CadreHA.LtEpingleY = Math.Truncate((.CadreHA.LtEpingleY + 0.01) * 100) / 100
                  rtf.WriteString(" complété par " & .CadreHA.nAt.ToString("#0") & " x " & .CadreHA.nepingleY.ToString("#0") & " étriers HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " avec espacement initial de " & (.CadreHA.st(0) * 100).ToString("#0.00") & " cm complété par ")
                  rtf.WriteString((.CadreHA.nAt - 1).ToString("#0") & " espacements courants de " & (.CadreHA.st(1) * 100).ToString("#0.00") & " cm.")
                  rtf.NewLine()
               End If
            Case 3
               ' Model 3 has frames only, so both pin values are reset to zero. Any other
               ' Cadre_Modele writes no schedule and only stores the frame length.
               .CadreHA.nepingleY = 0 : .CadreHA.LtEpingleY = 0
               rtf.WriteString(.CadreHA.nAt.ToString("#0") & " cadres HA " & (.CadreHA.ØHA * 1000).ToString("#0") & " avec espacement initial de " & (.CadreHA.st(0) * 100).ToString("#0.00") & " cm complété par ")
               rtf.WriteString((.CadreHA.nAt - 1).ToString("#0") & " espacements courants de " & (.CadreHA.st(1) * 100).ToString("#0.00") & " cm.")
               rtf.NewLine()
         End Select
      End With
      rtf.NewLine()
      rtf.WriteEndGroup()
   End Sub

   ''' <summary>
   ''' Classifies the cap from η = pile spacing / (0.9·d) and returns Rigidite (1 rigid, 2
   ''' semi-rigid, 3 flexible) with λrigid. λrigid is the weight of the bending method: 0 for
   ''' strut-and-tie only, 1 for bending only. The routine then describes the column-face model
   ''' chosen by General.Poto.FlexionX.
   ''' </summary>
   Private Sub Rigidite_semelle(d As Double, ByRef Rigidite As Int32, ByRef λrigid As Double, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
      rtf.WriteStartGroup()
      rtf.FontSize = 12
      rtf.FontSize = 9
      With General.Semel
         'détermination de la rigidité de la semelle
         Dim d_ef As Double = 0.9 * d
         Dim η As Double = General.Pieu.pieuLx / d_ef
         rtf.WriteString("   ● Rigidité de la semelle :")
         Select Case .SemelPoutre
            Case False 'semelle sur pieux (autre cas)
               ' For ordinary caps λrigid rises linearly from 0 at η = 1 to 1 at η = 4, so η = 2.5
               ' gives (2.5 − 1)/3 = 0.5. Both bounds count as the rigid and flexible ends, so the
               ' weight is continuous.
               Select Case η
                  Case Is <= 1
                     rtf.WriteString(" le rapport L/z est égal à " & η.ToString("#0.00") & " < 1. La semelle est considérée comme Rigide.")
                     rtf.NewLine()
                     rtf.WriteString("   ● Dimensionnement par méthode BT.")
                     rtf.NewLine()
                     Rigidite = 1 : λrigid = 0
                  Case Is >= 4
                     rtf.WriteString(" le rapport L/z est égal à " & η.ToString("#0.00") & " > 4. La semelle est considérée comme Flexible.")
                     rtf.NewLine()
                     rtf.WriteString("   ● Dimensionnement par méthode flexionnelle.")
                     rtf.NewLine()
                     Rigidite = 3 : λrigid = 1
                  Case Else
                     rtf.WriteString(" le rapport L/z est égal à " & η.ToString("#0.00") & ", soit > 1 et < 4. La semelle est considérée comme Semi-Rigide.")
                     rtf.NewLine()
                     rtf.WriteString("   ● Dimensionnement suivant pondération par méthode BT et méthode flexionnelle.")
                     rtf.NewLine()
                     Rigidite = 2 : λrigid = (η - 1) / 3
               End Select
            Case True 'semelle poutre
               ' Beam caps use the span-to-height test pieuLx ≥ 3h rather than η ≥ 4 for the
               ' flexible case. They also use the steeper weight (η − 1)/2 in the semi-rigid case,
               ' so η = 2 gives 0.5.
               Select Case η
                  Case Is <= 1
                     rtf.WriteString(" le rapport L/z est égal à " & η.ToString("#0.00") & " < 1. La semelle est considérée comme Rigide.")
                     rtf.NewLine()
                     rtf.WriteString("   ● Dimensionnement par méthode BT.")
                     rtf.NewLine()
                     Rigidite = 1 : λrigid = 0
                  Case Else
                     If General.Pieu.pieuLx >= .h * 3 Then 'l'entraxe pieux est >= 3 * hauteur de la semelle
                        rtf.WriteString(" le rapport L/h (portée entre pieux/hauteur semelle) est égal à " & (General.Pieu.pieuLx / .h).ToString("#0.00") & " > 3. La semelle est considérée comme poutre suivant les conditions de l'article 5.3.1(3) de l'EN1992-1-1")
                        rtf.NewLine()
                        rtf.WriteString("   ● Dimensionnement par méthode flexionnelle.")
                        rtf.NewLine()
                        Rigidite = 3 : λrigid = 1
                     Else
                        ' Clamping η at 2.9 keeps λrigid at 0.95 or below, so
                        ' a beam cap shorter than 3h never gets λrigid = 1 from this branch. For
                        ' example, η = 3.2 is reported as 2.90 and gives λrigid = 0.95.
                        If η >= 2.9 Then η = 2.9
                        rtf.WriteString(" le rapport L/z est égal à " & (η).ToString("#0.00") & ", soit > 1 et le rapport (portée entre pieux/hauteur semelle) = " & (General.Pieu.pieuLx / .h).ToString("#0.00") & "< 3. La semelle est considérée comme Semi-Rigide.")
                        rtf.NewLine()
                        rtf.WriteString("   ● Dimensionnement suivant pondération par méthode BT et méthode flexionnelle.")
                        rtf.NewLine()
                        Rigidite = 2 : λrigid = (η - 1) / 2
                     End If
               End Select
         End Select
         'existence ou non d'aciers tendus sur la face sous poteau ou non
         Select Case General.Poto.FlexionX
            ' FlexionX selects how the column face is modelled for strut-and-tie; values other
            ' than 0, 1 or 2 add nothing to the report.
            Case 0
               rtf.WriteString("   ● Pour la méthode Bielles et Tirant: modélisation avec section sous poteau entièrement comprimée sans aciers tendus.")
               rtf.NewLine()
            Case 1
               rtf.WriteString("   ● Pour la méthode Bielles et Tirant: modélisation avec section sous poteau partiellement comprimée sans aciers tendus.")
               rtf.NewLine()
            Case 2
               rtf.WriteString("   ● Pour la méthode Bielles et Tirant: modélisation avec section sous poteau partiellement comprimée avec aciers tendus.")
               ' With tension reinforcement, the report warns that a pile goes into tension when
               ' .Traction is set; otherwise it states that both piles stay compressed.
               If General.Semel.Traction Then
                  rtf.WriteString(" Sous l'effet du moment, un pieu se retrouve soumis à un effort de traction. Cette méthode de calcul n'est pas appropriée pour le dimensionnement de ce type de semelle.") : rtf.NewLine()
               Else
                  rtf.WriteString(" Les deux pieux restent comprimés avec des valeurs de réaction différentes.") : rtf.NewLine()
               End If
         End Select
      End With
      rtf.WriteEndGroup()
   End Sub

   ''' <summary>
   ''' Transverse splitting check for a cap whose column carries no moment. From the pile reaction
   ''' and strut angle θ it derives the splitting force T and returns the vertical (AtStv) and
   ''' horizontal (AtSth) steel ratios. Region picks the formula: 1 uses Eq. 6.58, 2 uses the Eq.
   ''' 6.59 variant chosen by Traction_659, and 3 blends both.
   ''' </summary>
   Private Sub Armature_secondaire_BT_2_pieux(Region As Integer, bef As Double, ap As Double, Z As Double, RmaxU As Double, RmaxUPP As Double, θ As Double, ByRef AtStv As Double, ByRef AtSth As Double, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
      Dim T As Double, F As Double, Vt As Double, longV As Double, Ht As Double, longH As Double
      Dim text As String = String.Empty
      Dim a1, b, h, T1, T2, Rmax As Double

      ' The reaction including self-weight is used when .PoidsPropre is set. F is the strut
      ' compression and h the strut length along its axis, Z / sin θ.
      If General.Semel.PoidsPropre Then Rmax = RmaxUPP Else Rmax = RmaxU
      F = Rmax / Sin(θ)
      h = Z / Sin(θ) 'hauteur suivant l'axe de la bielle
      a1 = h / 2
      ' a1 = h/2, so the Traction_659 = 1 form reads 0.25·(1 − 1.4·b/h)·F. b averages the
      ' column-side width ap with the pile or barrette width projected by sin θ; any other cap
      ' type leaves b at zero.
      Select Case General.Semel.type
         Case 2 'semelle filante sur pieux
            b = (ap + General.Pieu.Øpieu * Sin(θ)) / 2
         Case 3 'semelle filante sur barettes
            b = (ap + General.Barrette.Bar_x * Sin(θ)) / 2
      End Select
      ' Region values other than 1 to 3, or Traction_659 values outside the listed cases, leave T
      ' at zero, so both ratios come out zero.
      Select Case Region
         Case 1 'Partie Discontinue Partielle
            'détermination de l'effort de traction dans les bielles T
            T = 0.25 * ((bef - b) / bef) * F
         Case 2 'Partie Discontinue Totale (bef=bw)
            Select Case General.Semel.Traction_659
               Case 1
                  T = 0.25 * (1 - 0.7 * b / a1) * F
               Case 2
                  ' The square applies to (1 − 0.7·b/h) only, since ^ binds tighter than *. With b
                  ' = 0.3 and h = 1.4 this gives 0.25·F·0.85² ≈ 0.181·F.
                  T = 0.25 * (F * (1 - 0.7 * (b / h)) ^ 2)
               Case 3
                  T = 0.25 * ((bef - b) / bef) * F

            End Select

         Case 3 'Partie Intermédiaire
            'détermination de l'effort de traction dans les bielles T par interpolation linéaire Eq-6.58 et Eq-6.59
            Dim bx As Double
            Select Case General.Semel.Traction_659
               Case 1
                  bx = Z * Cos(θ)
                  T1 = 0.25 * ((bef - b) / bef) * F
                  T2 = 0.25 * (1 - 0.7 * b / a1) * F
                  ' Linear blend from T1 towards T2 by bx/bef, with bx = Z·cos θ: T1 = 0.10, T2 =
                  ' 0.16 and bx/bef = 0.5 give 0.13 MN. Only this region fills text for the
                  ' report.
                  T = T1 + ((T2 - T1) * (bx / bef))
                  text = "   Soit largeur b = " & bx.ToString("#0.00") & " < bef = " & bef.ToString("#0.00") & " m, T (suivant Eq6.58) = " & (T1 * 1000).ToString("#0.00") & " KN  <  T (suivant Eq6.59) = " & (T2 * 1000).ToString("#0.00") & " KN"
               Case 2
                  bx = Z * Cos(θ)
                  T1 = 0.25 * ((bef - b) / bef) * F
                  T2 = 0.25 * (F * (1 - 0.7 * (b / h)) ^ 2)
                  T = T1 + ((T2 - T1) * (bx / bef))
                  text = "   Soit largeur b = " & bx.ToString("#0.00") & " < bef = " & bef.ToString("#0.00") & " m, T (suivant Eq6.58) = " & (T1 * 1000).ToString("#0.00") & " KN  <  T (suivant Eq6.59) = " & (T2 * 1000).ToString("#0.00") & " KN"
               Case 3
                  'detrmination de l'effort de traction dans les bielles suivant Eq6.58
                  T = 0.25 * ((bef - b) / bef) * F
                  text = "   Soit largeur bef = " & bef.ToString("#0.00") & " m, T (suivant Eq6.58) = " & (T * 1000).ToString("#0.00") & " KN"
            End Select
      End Select

      'détermination du ferraillage vertical par épingle
      Vt = T * Cos(θ)
      ' The vertical component T·cos θ is spread over 0.4·h·cos θ and the horizontal component
      ' T·sin θ over 0.4·Z; each is divided by the design yield fyk/γsd. Forces are printed ×1000
      ' as kN and ratios ×10000 as cm²/ml, so the code works in MN and m²/m.
      longV = 0.4 * h * Cos(θ)
      AtStv = Vt / (General.aci.fyk / General.aci.γsd) / longV
      'détermination du ferraillage horizontal
      Ht = T * Sin(θ)
      longH = 0.4 * Z
      AtSth = Ht / (General.aci.fyk / General.aci.γsd) / longH

      rtf.WriteStartGroup()
      rtf.FontSize = 12
      rtf.FontSize = 9
      rtf.WriteString("Détermination de l'effort de traction T : ")
      rtf.NewLine()
      rtf.WriteString("   ▪ Effort de compression maximum dans la bielle - F : " & (F * 1000).ToString("#,##0.0") & " KN.")
      rtf.NewLine()
      rtf.WriteString("   ▪ Hauteur bielle - H : " & h.ToString("#0.00") & " m.")
      rtf.NewLine()
      rtf.WriteString("   ▪ Largeur maximale de la bielle - bef : " & bef.ToString("#0.00") & " m.")
      rtf.NewLine()
      rtf.WriteString("   ▪ Largeur moyenne de la bielle à ses 2 extrémités - a : " & b.ToString("#0.00") & " m.")
      rtf.NewLine()
      Select Case Region
         Case 1
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b<h/2 → Bielles en région de discontinuité partielle, détermination de T suivant Eq.6.58 ") : rtf.NewLine()
         Case 2
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b>h/2 et b>bef → Bielles en région de discontinuité totale, détermination de T suivant Eq.6.59 ") : rtf.NewLine()
         Case 3
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b>h/2 et b<bef → Bielles en région de discontinuité intermédiaire, interpolation de T suivant Eq.6.58 et Eq.6.59") : rtf.NewLine()
            rtf.WriteString(text) : rtf.NewLine()
      End Select
      rtf.WriteString("Effort de traction dans la bielle - T : " & (T * 1000).ToString("#,##0.0") & " KN.") : rtf.NewLine()
      rtf.WriteString("Armatures verticales secondaires :") : rtf.NewLine()
      rtf.WriteString("Effort vertical de traction à reprendre : " & (Vt * 1000).ToString("#,##0.0") & " KN sur une longueur de " & longV.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("Soit un ratio At/St de : " & (AtStv * 10000).ToString("#0.00") & " cm²/ml.") : rtf.NewLine()
      rtf.WriteString("Armatures horizontales secondaires :") : rtf.NewLine()
      rtf.WriteString("Effort horizontal de traction à reprendre : " & (Ht * 1000).ToString("#,##0.0") & " KN sur une longueur de " & longH.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("Soit un ratio At/St de : " & (AtSth * 10000).ToString("#0.00") & " cm²/ml.")
      rtf.NewLine() : rtf.NewLine()
      rtf.WriteEndGroup()
   End Sub
   ''' <summary>
   ''' Same splitting check for one pile side when the column carries a moment: Npieu = 1 is the
   ''' left side, and any other value the right. The strut width a comes from the compressed zone
   ''' under the column. Only Regions 1 and 2 are handled, so Region 3, or Traction_659 = 3 in
   ''' Region 2, leaves T and both ratios at zero.
   ''' </summary>
   Private Sub Armature_secondaire_BT_2_pieux_PoteauAvecFlexion(Npieu As Int32, Region As Integer, bef As Double, Y0 As Double, Rmax As Double, θ As Double, ByRef AtStv As Double, ByRef AtSth As Double, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
      Dim T As Double, F As Double, Vt As Double, longV As Double, Ht As Double, longH As Double
      Dim text As String = String.Empty
      Dim a, h, tc, η, fcd, fck, Xu As Double
      Dim Ind As Int32
      Dim di As Double, Dliv As Double
      With General.Semel

         Ind = 1 ';  pour BT= 1, avec entorse à la règle solage des henches = 0.8
         ' Node stress limit tc = (1 − fck/250)·fck/γcd, raised by 10 % for a confined node: fck =
         ' 25 and γcd = 1.5 give 0.9 · 16.67 = 15.0, or 16.5 when confined.
         fck = General.bet.fck
         fcd = General.bet.fck / General.bet.γcd
         η = (1 - fck / 250)
         tc = Ind * η * fcd
         If General.Semel.ConfinementNoeud Then tc = tc * 1.1
         ' Xu is the depth of the zone that carries Rmax at stress tc over the column width py:
         ' Rmax = 1.5 and py = 0.4 with tc = 15 give 0.25 m. The strut width a is then the
         ' diagonal of Xu and Y0.
         Xu = Rmax / (General.Poto.py * tc)  'Rmax : il faut prendre le chargement à l'ELU
         a = Sqrt(Xu ^ 2 + Y0 ^ 2)

         F = Rmax / Sin(θ)
         ' h first holds the effective depth to the bottom layer, and Dliv lowers it by half of
         ' Y0. di is the strut length Dliv / sin θ, and h is then reused as di/2 for the Eq. 6.59
         ' form.
         h = .h - .enrInf - .LitInf(0).ØHA - .CadreHA.ØHA
         Dliv = h - (Y0) / 2
         di = Dliv / Sin(θ)
         h = di / 2
         Select Case General.Semel.type
            Case 2
               ' As in the no-moment case, a is averaged with the pile or barrette width projected
               ' by sin θ; other cap types keep the diagonal alone.
               a = (a + General.Pieu.Øpieu * Sin(θ)) / 2
            Case 3
               a = (a + General.Barrette.Bar_x * Sin(θ)) / 2
         End Select
         Select Case Region
            Case 1 'Partie Discontinue Partielle
               'détermination de l'effort de traction dans les bielles T
               T = 0.25 * ((bef - a) / bef) * F
            Case 2 'Partie Discontinue Totale (bef=bw)
               Select Case General.Semel.Traction_659
                  Case 1
                     ' Traction_659 = 1 divides by h = di/2 and Traction_659 = 2 by di, matching
                     ' the two forms used without moment.
                     T = 0.25 * (1 - 0.7 * a / h) * F
                  Case 2
                     T = 0.25 * (F * (1 - 0.7 * (a / di)) ^ 2)
               End Select
         End Select

         'détermination du ferraillage vertical par épingle
         Vt = T * Cos(θ)
         ' The vertical share is spread over 0.4·di·cos θ and the horizontal share over 0.4·Dliv,
         ' both divided by fyk/γsd.
         longV = 0.4 * di * Cos(θ)
         AtStv = Vt / (General.aci.fyk / General.aci.γsd) / longV
         'détermination du ferraillage horizontal
         Ht = T * Sin(θ)
         longH = 0.4 * Dliv
         AtSth = Ht / (General.aci.fyk / General.aci.γsd) / longH
      End With

      rtf.WriteStartGroup()
      rtf.FontSize = 12
      rtf.FontSize = 9
      rtf.Underline = True : rtf.Bold = True
      If Npieu = 1 Then text = "gauche" Else text = "droit"
      rtf.WriteString("Détermination de l'effort de traction T pour le coté pieu " & text & ": ")
      rtf.Underline = False : rtf.Bold = False
      rtf.NewLine()
      rtf.WriteString("   ▪ Effort de compression maximum dans la bielle - F : " & (F * 1000).ToString("#,##0.0") & " KN.")
      rtf.NewLine()
      rtf.WriteString("   ▪ Hauteur bielle - H : " & di.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("   ▪ Largeur maximale de la bielle - bef : " & bef.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("   ▪ Largeur moyenne de la bielle à ses 2 extrémités - a : " & a.ToString("#0.00") & " m.") : rtf.NewLine()
      Select Case Region
         Case 1
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b<h/2 → Bielles en région de discontinuité partielle, détermination de T suivant Eq.6.58 ") : rtf.NewLine()
         Case 2
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b>h/2 et b>bef → Bielles en région de discontinuité totale, détermination de T suivant Eq.6.59 ") : rtf.NewLine()
      End Select
      rtf.WriteString("Effort de traction dans la bielle - T : " & (T * 1000).ToString("#,##0.0") & " KN.") : rtf.NewLine()
      rtf.WriteString("Armatures verticales secondaires :") : rtf.NewLine()
      rtf.WriteString("Effort vertical de traction à reprendre : " & (Vt * 1000).ToString("#,##0.0") & " KN sur une longueur de " & longV.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("Soit un ratio At/St de : " & (AtStv * 10000).ToString("#0.00") & " cm²/ml.") : rtf.NewLine()
      rtf.WriteString("Armatures horizontales secondaires :") : rtf.NewLine()
      rtf.WriteString("Effort horizontal de traction à reprendre : " & (Ht * 1000).ToString("#,##0.0") & " KN sur une longueur de " & longH.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("Soit un ratio At/St de : " & (AtSth * 10000).ToString("#0.00") & " cm²/ml.")
      rtf.NewLine() : rtf.NewLine()
      rtf.WriteEndGroup()
   End Sub

   ''' <summary>
   ''' Splitting check across the cap width for one pile side under a moment. It uses the cap width
   ''' .by in Eq. 6.58 and takes a as the mean of column py and the pile diameter or barrette Bar_y,
   ''' with no sin θ projection. It returns one ratio AtSthT from the full force T rather than a
   ''' component; bef only appears in the report.
   ''' </summary>
   Private Sub Armature_secondaire_Transversale_BT_2_pieux_PoteauAvecFlexion(Npieu As Int32, Region As Integer, bef As Double, Y0 As Double, RmaxU As Double, θ As Double, ByRef AtSthT As Double, ByRef rtf As To_Rtf.RtfAnsiTextWriter)
      Dim T As Double, F As Double, longV As Double
      Dim text As String = String.Empty
      Dim a As Double, h As Double
      Dim di As Double, Dliv As Double
      Dim fy As Double
      With General.Semel

         F = RmaxU / Sin(θ)
         ' Dliv and di are built as in the in-plane routine: the effective depth less Y0/2, then
         ' divided by sin θ.
         Dliv = .h - .enrInf - .LitInf(0).ØHA - .CadreHA.ØHA - Y0 / 2
         di = Dliv / Sin(θ)
         h = di / 2
         longV = 0.4 * di * Cos(θ)
         ' Other cap types leave a at zero.
         Select Case General.Semel.type
            Case 2
               a = (General.Poto.py + General.Pieu.Øpieu) / 2
            Case 3
               a = (General.Poto.py + General.Barrette.Bar_y) / 2
         End Select
         Select Case Region
            Case 1 'Partie Discontinue Partielle
               'détermination de l'effort de traction dans les bielles T
               T = 0.25 * ((.by - a) / .by) * F
            Case 2 'Partie Discontinue Totale (bef=bw)
               ' Only Traction_659 values 1 and 2 are handled; other values, or Regions other than
               ' 1 and 2, leave T and AtSthT at zero.
               Select Case General.Semel.Traction_659
                  Case 1
                     T = 0.25 * (1 - 0.7 * a / h) * F
                  Case 2
                     T = 0.25 * (F * (1 - 0.7 * (a / di)) ^ 2)
               End Select
         End Select
         ' T is spread over 0.4·di·cos θ: T = 0.15 MN, fy = 434.8 and longV = 0.5 m give about
         ' 6.9e-4, printed as 6.90 cm²/ml.
         fy = General.aci.fyk / General.aci.γsd
         'détermination du ferraillage transversal vertical suivant la longueur longV du ferraillage transversal
         AtSthT = (T / fy) * (1 / longV)

      End With

      rtf.WriteStartGroup()
      rtf.FontSize = 12
      rtf.FontSize = 9
      rtf.Underline = True : rtf.Bold = True
      If Npieu = 1 Then text = "gauche" Else text = "droit"
      rtf.WriteString("Détermination de l'effort de traction T pour le coté pieu " & text & ": ")
      rtf.Underline = False : rtf.Bold = False
      rtf.NewLine()
      rtf.WriteString("   ▪ Effort de compression maximum dans la bielle - F : " & (F * 1000).ToString("#,##0.0") & " KN.")
      rtf.NewLine()
      rtf.WriteString("   ▪ Hauteur bielle - H : " & di.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("   ▪ Largeur b - b : " & General.Semel.by.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("   ▪ Largeur maximale de la bielle - bef : " & bef.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("   ▪ Largeur moyenne de la bielle à ses 2 extrémités - a : " & a.ToString("#0.00") & " m.") : rtf.NewLine()
      Select Case Region
         Case 1
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b<H/2 → Bielles en région de discontinuité partielle, détermination de T suivant Eq.6.58 ") : rtf.NewLine()
         Case 2
            Select Case General.Semel.Traction_659
               Case 1
                  text = " détermination de T suivant Eq.6.59 "
               Case 2
                  text = " détermination de T suivant Eq.6.59 corrigée suivant addendum 2011 - voir FD P18-717"
            End Select
            rtf.WriteString("   ▪ Modèle de région de discontinuité :  b>H/2 → Bielles en région de discontinuité totale," & text) : rtf.NewLine()
      End Select
      rtf.WriteString("Effort horizontal de traction à reprendre : " & (T * 1000).ToString("#,##0.0") & " KN sur une longueur de " & longV.ToString("#0.00") & " m.") : rtf.NewLine()
      rtf.WriteString("Soit un ratio At/St de : " & (AtSthT * 10000).ToString("#0.00") & " cm²/ml.")
      rtf.NewLine() : rtf.NewLine()
      rtf.WriteEndGroup()
   End Sub

End Module
