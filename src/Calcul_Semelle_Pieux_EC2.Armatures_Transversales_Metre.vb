' Eurocode 2 pile-cap routines: the transverse tension in the struts of a two-pile cap, the shear
' reinforcement between column and pile, the number of transverse pins, the stress at the pile
' head, and the steel and concrete quantities. The procedures read the shared records Semel, Pieu,
' Poto, Barrette, aci and bet, and return results through ByRef arguments or by writing into
' Semel. Each one appends its derivation to the RtfAnsiTextWriter, and warnings go into
' Aff.msg_Avertiss. The displayed conversions show the units: forces in MN (×1000 for kN), lengths
' in m, stresses in MPa and steel ratios in m²/m (×10000 for cm²/ml). Metre_Semelle reads the pin
' count and length that FerraillageHA_Transversal_Secondaire stores in Semel.SecondaireTransHA, so
' the quantities include them only when that routine has run first.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports To_Rtf
Imports Section_Acier
Partial Module Calcul_Semelle_Pieux_EC2

#Region "Procedures de Saisie Ferraillage Semelle_S_Pieu_EC2"


    ''' <summary>
    ''' Computes the transverse tension T across a strut of a two-pile cap and the steel ratio
    ''' AtSthT (m²/m) needed over the spreading length, then writes the derivation. The caller picks
    ''' Region: 1 partial, 2 total, 3 intermediate discontinuity (as labelled in the printed text),
    ''' and passes bef, the maximum strut width.
    ''' </summary>
    Private Sub Armature_secondaire_Transversale_BT_2_pieux(ByVal Region As Integer, ByVal bef As Double, ByVal Z As Double, ByVal RmaxU As Double, _
                                                 ByVal θ As Double, ByRef AtSthT As Double, ByRef rtf As RtfAnsiTextWriter)
        Dim It_tr As Double
        Dim Ft_bt As Double
        Dim Ϭsdt_tr As Double
        Dim dm As Double
        Dim Z2T As Double
        Dim T_bt As Double
        ' tiret carries an extra text line: Region 3 builds it during the calculation, and Region
        ' 2 replaces it during the annotation.
        Dim tiret As String = String.Empty

        ' The strut force F is the pile reaction divided by sin θ, the strut length H is Z/sin θ,
        ' and dm is H/2. Example: RmaxU=0.5 MN, θ=45°, Z=1.0 m gives F≈0.707 MN, H≈1.414 m,
        ' dm≈0.707 m.
        Ft_bt = RmaxU / Math.Sin(θ)
        It_tr = Z / Math.Sin(θ)
        dm = It_tr / 2.0#
        ' The tension is spread over 0.4·H·cos θ; with the numbers above, 0.4×1.414×0.707≈0.40 m.
        ' This value divides the steel ratio at the end.
        Z2T = 0.4 * It_tr * Math.Cos(θ)
        ' b_p is the mean width of the strut at its two ends: the column py with the pile diameter
        ' (type 2) or with the barrette y dimension (type 3).
        Dim b_p As Double
        With Semel
            Select Case .type
                Case 2
                    b_p = (Poto.py + Pieu.Øpieu) / 2
                Case 3
                    b_p = (Poto.py + Barrette.Bar_y) / 2
            End Select

            Select Case Region
                Case 1
                    ' Region 1 (Eq.6.58): T = 0.25·(b−a)/b·F. With by=1.0 m, a=0.5 m and F=0.707
                    ' MN, T≈0.088 MN.
                    T_bt = 0.25 * ((.by - b_p) / .by) * Ft_bt
                Case 2
                    ' Traction_659 picks the form of Eq.6.59: form 1 uses dm linearly, and form 2
                    ' uses the full H squared (printed as the corrected form).
                    Select Case .Traction_659
                        Case 1
                            'Ferraillage
                            T_bt = 0.25 * (1 - 0.7 * b_p / dm) * Ft_bt
                        Case 2
                            T_bt = 0.25 * Ft_bt * (1 - 0.7 * b_p / It_tr) ^ 2

                    End Select
                ' Region 3 scales the Eq.6.59 value by α = (b−dm)/(bef−dm), which runs from 0 at
                ' b=dm to 1 at b=bef. Example: b=0.9, dm=0.7, bef=1.1 gives α=0.5, so T is half
                ' the Eq.6.59 value.
                Case 3
                    'Ferraillage
                    Dim ΩtT As Double
                    Dim α3T As Double
                    ΩtT = 0.25 * (1 - 0.7 * b_p / dm) * Ft_bt
                    α3T = (.by - dm) / (bef - dm)
                    T_bt = ΩtT * α3T
                    tiret = "   Soit largeur b = " & .by.ToString("#0.00") & " < bef = " & bef.ToString("#0.00") & " m, T (suivant Eq6.59) = " _
                          & (ΩtT * 1000).ToString("#0.00") & " KN  et coefficient d'interpolation α = " & α3T.ToString("#0.000") & " ."

            End Select
        End With

        Ϭsdt_tr = aci.fyk / aci.γsd
        ' The design stress is fyk/γsd, e.g. 500/1.15≈434.8 MPa. Then T=0.088 MN with Z2T=0.40 m
        ' gives ≈5.08e-4 m²/m, printed as 5.08 cm²/ml.
        AtSthT = T_bt / Ϭsdt_tr * (1 / Z2T)

        'ANNOTATION
        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.FontSize = 9
        rtf.WriteString("Détermination de l'effort de traction T : ")
        rtf.NewLine()
        rtf.WriteString("   ▪ Effort de compression maximum dans la bielle - F : " & (Ft_bt * 1000).ToString("#,##0.0") & " KN.")
        rtf.NewLine()
        rtf.WriteString("   ▪ Hauteur bielle - H : " & It_tr.ToString("#0.00") & " m.")
        rtf.NewLine()
        rtf.WriteString("   ▪ Largeur b - b : " & Semel.by.ToString("#0.00") & " m.")
        rtf.NewLine()

        rtf.WriteString("   ▪ Largeur maximale de la bielle - bef : " & bef.ToString("#0.00") & " m.")
        rtf.NewLine()
        rtf.WriteString("   ▪ Largeur moyenne de la bielle à ses 2 extrémités - a : " & b_p.ToString("#0.00") & " m.")
        rtf.NewLine()
        Select Case Region
            Case 1
                rtf.WriteString("   ▪ Modèle de région de discontinuité :  b<H/2 → Bielles en région de discontinuité partielle, détermination de T suivant Eq.6.58 ")
                rtf.NewLine()
            Case 2
                ' For Region 2 the text naming the Eq.6.59 variant must match the branch chosen
                ' above from the same Traction_659 value.
                Select Case Semel.Traction_659
                    Case 1
                        tiret = " détermination de T suivant Eq.6.59 "
                    Case 2
                        tiret = " détermination de T suivant Eq.6.59 corrigée suivant addendum 2011 - voir FD P18-717"
                End Select

                rtf.WriteString("   ▪ Modèle de région de discontinuité :  b>H/2 → Bielles en région de discontinuité totale," & tiret)
                rtf.NewLine()
            Case 3
                rtf.WriteString("   ▪ Modèle de région de discontinuité :  b>H/2 et b<bef → Bielles en région de discontinuité intermédiaire, interpolation de T suivant Eq.6.58 et Eq.6.59")
                rtf.NewLine()
                ' Prints the interpolation line (T from Eq.6.59 and α) that was built during the
                ' Region 3 calculation.
                rtf.WriteString(tiret)
                rtf.NewLine()

        End Select

        rtf.WriteString("Effort horizontal de traction à reprendre : " & (T_bt * 1000).ToString("#,##0.0") & " KN sur une longueur de " & Z2T.ToString("#0.00") & " m.")
        rtf.NewLine()

        rtf.WriteString("Soit un ratio At/St de : " & (AtSthT * 10000).ToString("#0.00") & " cm²/ml.")
        rtf.NewLine()
        rtf.NewLine()
        rtf.WriteEndGroup()

    End Sub
    ''' <summary>
    ''' Computes the shear steel ratio AtStv (m²/m) between the column and a pile of a two-pile cap,
    ''' with d the effective depth. RmaxUPP is used when Semel.PoidsPropre is set, otherwise RmaxU.
    ''' </summary>
    Private Sub Armature_Tranchant_2_pieux(ByVal d As Double, ByVal RmaxU As Double _
                                    , ByVal RmaxUPP As Double _
                                    , ByRef AtStv As Double _
                                     , ByRef rtf As RtfAnsiTextWriter)

        Dim by As Double, bpx As Double, bpy As Double


        Dim Z2 As Double

        Dim Asw As Double
        Dim fcd As Double
        Dim β As Double
        Dim τmax As Double
        Dim ν As Double
        Dim i As Integer
        Dim VEdleMax As Double

        With Semel

            Select Case .type
                Case 2
                    ' A circular pile is replaced by the square of equal area, whose side is
                    ' Ø·√π/2; Ø=0.6 m gives 0.532 m. A barrette uses its x dimension.
                    by = Pieu.Øpieu * Math.Sqrt(Math.PI) * 0.5
                Case 3
                    by = Barrette.Bar_x
            End Select

            ' Coffrage codes 1 and 2 take px and py directly. Code 3 turns px into an equal-area
            ' square side for x and keeps px itself for y.
            i = Poto.CoffragePoteau
            Select Case i
                Case 1, 2
                    bpx = Poto.px
                    bpy = Poto.py
                Case 3
                    bpx = Poto.px * Math.Sqrt(Math.PI) * 0.5
                    bpy = Poto.px
            End Select
            '[10]
            Z2 = Pieu.pieuLx - bpx / 2 - by / 2

            β = Z2 / (2 * d)
            ' Z2 is Pieu.pieuLx less half the column width and half the pile width, i.e. the clear
            ' span between their faces. β = Z2/(2d) is then held within 0.25..1. Example:
            ' pieuLx=2.0, bpx=0.4, by=0.532, d=0.9 gives Z2≈1.534 m and β≈0.852.
            If β < 0.25 Then β = 0.25
            If β > 1 Then β = 1

            'ferraillage effort tranchant
            ν = 0.6 * (1 - bet.fck / 250)
            fcd = bet.fck / bet.γcd


            τmax = 0.5 * System.Math.Min(bpy, by) * d * ν * fcd

            ' The limit 0.5·bw·d·ν·fcd uses the narrower of the column (bpy) and the pile as bw,
            ' and it is compared with the reduced force β·VEd.
            If .PoidsPropre Then
                VEdleMax = RmaxUPP
            Else
                VEdleMax = RmaxU
            End If
            ' Going over the limit only adds a warning; the steel is still computed and printed.
            If (β * VEdleMax) > τmax Then
                Dim msg As String = String.Empty
                msg = "Calcul Effort Tranchant: β.Ved > 0,5.bw.d.ν.fcd"
                Aff.msg_Avertiss.Add(msg)
            End If
            ' With VEd in MN and fyk in MPa the result is in m². Example:
            ' 0.852×0.5/(0.8×500)≈1.065e-3 m², printed as 10.65 cm².
            Asw = β * VEdleMax / (0.8 * aci.fyk)

            'Calcul de l'effort tranchant
            Z2 = 0.75 * Z2 'On restraint l'espace
            ' Z2 now holds the reduced span, so both the ratio and the printed length use 75% of
            ' it. Example: 1.065e-3/(0.75×1.534)≈9.26e-4 m²/m.
            AtStv = Asw / Z2

            'ANNOTATION 
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            rtf.WriteString("Effort tranchant Ved: " & (VEdleMax * 1000).ToString("#,##0.0") & " KN.")
            rtf.NewLine()
            rtf.WriteString("Coefficient β : " & β.ToString("#0.000") & " .")
            rtf.NewLine()

            rtf.WriteString("Armature d'effort tranchant (=β.Ved/fywd) - Asw : " & (Asw * 10000).ToString("#0.00") & " cm².")
            rtf.NewLine()

            rtf.WriteString("Soit un ratio At/St de : " & (AtStv * 10000).ToString("#0.00") & " cm²/ml sur une longueur de " & Z2.ToString("#0.00") & " m, centrée entre poteau et pieu.")
            rtf.NewLine()
            rtf.NewLine()
            rtf.WriteEndGroup()

        End With

    End Sub
    ''' <summary>
    ''' Chooses how many rows of transverse pins, each row with CadreHA.nAt−2 pins of the CadreHA
    ''' diameter, are needed to exceed the ratio AtStT. The result goes into
    ''' Semel.SecondaireTransHA, and nAt=0 marks that no choice reaches it. It also sets the pin
    ''' developed length LtEpingleY: by − 2·enrLat + (π−1)·mandrel diameter + (π+8)·Ø.
    ''' </summary>
    Private Sub FerraillageHA_Transversal_Secondaire(ByVal AtStT As Double, _
                                                     ByRef rtf As RtfAnsiTextWriter)

        Dim nAtC_X As Integer
        Dim n_AtC_X As Integer
        Dim Stx As Double
        Dim Sty As Double


        Dim i As Integer
        'Epingle HA transversale 
        With Semel
            'disposition d'un acier longitudinal sur 2 en X
            nAtC_X = .CadreHA.nAt - 2
            ' n_AtC_X is the pin count with every one of the CadreHA_H.nAt rows; it is used only
            ' to report the highest reachable ratio on failure. Sty is the width between the
            ' construction bars less 0.02 m.
            n_AtC_X = (.CadreHA.nAt - 2) * .CadreHA_H.nAt
            Sty = .Ha_Construct.X2acier - .Ha_Construct.X1acier - 0.02

            ' The result fields are reset first so that an earlier result cannot remain.
            ' Metre_Semelle multiplies by nAt, so nAt=0 adds no pins there.
            .SecondaireTransHA.ØHA = .CadreHA.ØHA
            .SecondaireTransHA.nepingleX = 0
            .SecondaireTransHA.nepingleY = 0
            .SecondaireTransHA.nAt = 0

            'Antre choisi
            i = 1
            ' Each pass adds one row and compares the provided ratio i·n·πØ²/4/Sty with the
            ' target. Example: 4 pins of Ø0.010 over Sty=0.5 give 6.28 cm²/ml per row; a target of
            ' 10 fails at i=1 and passes at i=2 (12.57), giving 2 rows and 8 pins.
            Do

                Stx = (i * nAtC_X) * PI * .SecondaireTransHA.ØHA ^ 2 / 4 / Sty
                ' The test is strict: a provided ratio exactly equal to AtStT does not stop the
                ' search.
                If Stx > AtStT Then
                    .SecondaireTransHA.nepingleX = nAtC_X
                    .SecondaireTransHA.nepingleY = i
                    .SecondaireTransHA.nAt = nAtC_X * i
                    Exit Do
                End If
                i = i + 1
                ' At most CadreHA_H.nAt rows are tried (row 1 is always tested); if none exceeds
                ' the target, nAt stays 0.
                If i > .CadreHA_H.nAt Then
                    'sort de la boucle
                    Exit Do
                End If
            Loop

            'Annotation
            rtf.WriteStartGroup()
            rtf.FontSize = 12
            rtf.FontSize = 9
            ' Failure branch: it reports the ratio obtained with all rows and adds a warning. The
            ' calculation goes on with no pins.
            If .SecondaireTransHA.nAt = 0 Then
                Stx = (n_AtC_X) * PI * .SecondaireTransHA.ØHA ^ 2 / 4 / Sty
                rtf.WriteString("La valeur de répartition maximale pour un diamètre d'épingle HA" & (.SecondaireTransHA.ØHA * 1000).ToString("#0") & _
                                ", est égal à " & (Stx * 10000).ToString("#0.00"))
                rtf.WriteString(" cm²/ml inférieur à la valeur théorique de " & (AtStT * 10000).ToString("#0.00") & " cm²/ml. Non Satisfaisant")
                rtf.NewLine()
                rtf.WriteString("Le calcul est prolongé mais aucune armature transversale ne sera affichée sur le plan de ferraillage.")
                rtf.NewLine()

                .SecondaireTransHA.nAt = 0
                Dim msg As String = String.Empty
                msg = "Module de calcul du ferraillage transversal pour la reprise des efforts de traction dans les bielles: " & _
                      "aucun ferraillage possible pour la reprise des efforts de traction. "
                Aff.msg_Avertiss.Add(msg)

            Else
                ' The reported ratio is recomputed from the chosen pin count, so it is the first
                ' value above the target.
                Stx = (.SecondaireTransHA.nAt) * PI * .SecondaireTransHA.ØHA ^ 2 / 4 / Sty

                rtf.WriteString("La valeur de répartition pour un diamètre d'épingle HA" & (.SecondaireTransHA.ØHA * 1000).ToString("#0") & _
                                ", est égal à " & (Stx * 10000).ToString("#0.00") & " cm²/ml pour une valeur théorique de " & (AtStT * 10000).ToString("#0.00") & " cm²/ml.")
                rtf.NewLine()
                rtf.WriteString("Soit un total de " & .SecondaireTransHA.nAt.ToString("#0") & " épingles HA " & (.CadreHA_H.ØHA * 1000).ToString("#0") _
                                & " avec " & .SecondaireTransHA.nepingleY.ToString("#0") & " rangs de ")
                rtf.WriteString(.SecondaireTransHA.nepingleX.ToString("#0") & " épingles chacunes.")
                rtf.NewLine()
            End If

            rtf.NewLine()
            rtf.WriteEndGroup()


            'Longueur développé épingle
            .SecondaireTransHA.LtEpingleY = .by - 2 * .enrLat + (PI - 1) * Dm_At(Indice_Acier(.SecondaireTransHA.ØHA)) + (PI + 8) * .SecondaireTransHA.ØHA

        End With
    End Sub

    ''' <summary>
    ''' Computes the compressive stress at the pile head, N/(πØ²/4) in MPa, and returns the ULS
    ''' value through σpieuU. The report is written only when i_chap, the chapter number, is
    ''' non-zero; σpieuU is set either way.
    ''' </summary>
    Private Sub Contrainte_Sur_Pieu(ByRef rtf As RtfAnsiTextWriter, _
        Optional ByRef σpieuU As Double = 0, Optional ByVal i_chap As Integer = 0)

        Dim NU_pi As Double
        Dim NS_pi As Double
        Dim Ns_car_pi As Double

        With Semel
            Select Case .type
                ' Type 1 takes the maximum ULS normal force from Effort_Normal_Max_ELU. Example:
                ' N=2 MN on Ø0.6 m gives about 7.07 MPa.
                Case 1


                    'Avec efforts à l'ELU pondéré
                    'Effort de compression dans le pieu
                    Effort_Normal_Max_ELU(NU_pi)

                    'Vérification de la Contrainte dans le pieu
                    σpieuU = NU_pi / (PI * Pieu.Øpieu ^ 2 / 4)

                Case 2

                    'Calcul des efforts
                    If .PoidsPropre Then
                        ' The two ByRef result slots passed to Effort_Pieu depend on PoidsPropre:
                        ' positions 5 and 6 with self-weight, positions 3 and 4 without. Either
                        ' way NU_pi gets the ULS force and NS_pi the characteristic SLS force.
                        Effort_Pieu(0, 0, 0, 0, NU_pi, NS_pi)
                    Else
                        Effort_Pieu(0, 0, NU_pi, NS_pi, 0, 0)
                    End If

                    'Annotations
                    σpieuU = NU_pi / (PI * Pieu.Øpieu ^ 2 / 4) 'ELU
                    Ns_car_pi = NS_pi / (PI * Pieu.Øpieu ^ 2 / 4) 'ELS

            End Select

            ' The chapter heading is bold, underlined and at size 12, then the style is set back
            ' to plain size 9 for the body.
            If i_chap <> 0 Then
                rtf.WriteStartGroup()
                rtf.FontSize = 12
                rtf.Bold = True
                rtf.Underline = True
                rtf.WriteString(i_chap.ToString("#") & " - Contraintes sur la tête de pieu")
                rtf.Bold = False
                rtf.Underline = False
                rtf.FontSize = 9
                rtf.NewLine()
                rtf.NewLine()

                Select Case .type
                    Case 1
                        rtf.WriteString("  - Effort normal maximal N = " & NU_pi.ToString("#,##0.000") & " MN.")
                        rtf.NewLine()
                        rtf.WriteString("  - Contrainte sur la tête de pieu σ = " & σpieuU.ToString("#0.00") & " MPa.")
                        rtf.NewLine()

                        Select Case .Methode_de_Calcul

                            Case 1
                                ' 5 MPa is the threshold: method 1 mentions the alternative method
                                ' at or above it, and method 2 states whether it is inside its
                                ' domain.
                                If σpieuU >= 5 Then
                                    rtf.WriteString("La méthode de calcul préconisée par les Recommandations Professionnelles (Art. 9.8.4 de l'EN1992-1-1 = semelle sur rocher) peut aussi être utilisée.")
                                    rtf.NewLine()
                                End If
                            Case 2 'Semelle filante modèle bielle
                                If σpieuU >= 5 Then
                                    rtf.WriteString("La méthode de calcul utilisée est dans son domaine de définition.")
                                    rtf.NewLine()
                                Else
                                    rtf.WriteString("La méthode de calcul utilisée n'est pas dans son domaine de définition: σpieu < 5 MPa")
                                    rtf.NewLine()
                                End If
                        End Select
                    Case 2
                        rtf.WriteString("Les Contraintes de compression dans le pieu seront: ")
                        rtf.NewLine()
                        rtf.WriteString("   ► ELU structure : σ = " & σpieuU.ToString("#0.00") & " Mpa. ")
                        rtf.NewLine()
                        ' Aff.ELScar = 0 means no characteristic SLS combination exists, so
                        ' Ns_car_pi is not printed.
                        If Aff.ELScar = 0 Then
                            rtf.WriteString("   ► ELS caractéristique : aucune combinaison renseignée.")
                            rtf.NewLine()
                        Else
                            rtf.WriteString("   ► ELS caractéristique : σ = " & Ns_car_pi.ToString("#0.00") & " Mpa. Cette valeur est à comparer avec celle autorisée par la NF P94262 suivant le mode de réalisation du pieu.")
                            rtf.NewLine()
                        End If
                End Select
                rtf.NewLine()
                rtf.WriteEndGroup()
            End If
        End With


    End Sub
#End Region
    ''' <summary>
    ''' Returns the bend mandrel diameter for steel index i. It starts from dmT(6) and keeps that
    ''' value for i above 6 or for a Choix_MandrinT outside 1..4. Choice 1 uses dmT(i), choice 2
    ''' uses 5 times the nominal diameter, and choices 3 and 4 use dmR(i).
    ''' </summary>
    Function Dm_At(ByVal i As Integer) As Double

        With aci
            Dm_At = .dmT(6)
            If i > 6 Then Exit Function
            Select Case .Choix_MandrinT
                Case 1
                    Dm_At = .dmT(i)
                Case 2
                    Dm_At = 5 * .Ø_Norm(i)
                Case 3
                    Dm_At = .dmR(i)
                Case 4
                    Dm_At = .dmR(i)
            End Select
        End With
    End Function
    ''' <summary>
    ''' Searches the first 10 entries of aci.Ø_Norm for an exact match and returns its index. On a
    ''' miss it shows an error box, and the Integer result, never assigned, is 0, so callers then
    ''' add into slot 0.
    ''' </summary>
    Function Indice_Acier(ByVal Ø As Double) As Integer
        'Recherche indice acier suivant la table en vigueur
        Dim i As Integer = 0

        ' Floating-point equality means the diameter must be the very table value, not a
        ' recomputed one.
        While (i < 10)
            If Ø = aci.Ø_Norm(i) Then
                Indice_Acier = i
                Exit While
            End If
            i = i + 1
        End While

        If i > 9 Then
            MessageBox.Show("Erreur sur indice acier", "Recherche diamètre acier", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Function

#Region "METRE SEMELLE"

    ''' <summary>
    ''' Builds the quantity take-off into Semel: concrete volume, formwork area, steel length per
    ''' diameter slot, steel mass, density and total mass. The results are then passed to
    ''' Tableaux_Resultats_Metre for printing.
    ''' </summary>
    Sub Metre_Semelle(ByRef rtf As RtfAnsiTextWriter)
        Dim n As Integer
        With Semel

            ' The formwork covers the four sides only. Example: bx=2.5, by=1.0, h=1.0 gives 2.5 m³
            ' and 7.0 m².
            .MetreVolTotal = .bx * .by * .h
            .MetreCofTotal = (.bx + .by) * 2 * .h

            Select Case .type
                Case 1

                    ' The ten slots line up with the indices returned by Indice_Acier, one slot
                    ' per nominal diameter.
                    .MetreLongAcier.Clear()
                    For n = 1 To 10
                        .MetreLongAcier.Add(0)
                    Next

                    Select Case .Methode_de_Calcul
                        Case 1
                            Dim i As Integer
                            Dim j As Integer
                            Dim k As Integer

                            'nappe inf.
                            i = .LitInf.Count
                            For j = 1 To i
                                .MetreLongAcier(Indice_Acier(.LitInf(j - 1).ØHA)) += .LitInf(j - 1).nbar * .LitInf(j - 1).Lacier1
                            Next

                            'nappe inf. _Y
                            k = .LitInf_Y.Count
                            For j = 1 To k
                                .MetreLongAcier(Indice_Acier(.LitInf_Y(j - 1).ØHA)) += .LitInf_Y(j - 1).nbar * .LitInf_Y(j - 1).Lacier1
                            Next
                            ' The lengths sum every layer of LitInf and LitInf_Y, while the mass
                            ' lines below use the frames and the first layer of each direction.
                            .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += .CadreHA.nAt * .CadreHA.LtCadre
                            'Armature
                            .MetreArmaTotal = aci.MassVol * .CadreHA.nAt * .CadreHA.Aire() * .CadreHA.LtCadre
                            .MetreArmaTotal += aci.MassVol * .LitInf(0).Aire() * .LitInf(0).Lacier1
                            .MetreArmaTotal += aci.MassVol * .LitInf_Y(0).Aire() * .LitInf_Y(0).Lacier1

                        Case 2

                            ' The list was just zeroed, so assigning here gives the same result as
                            ' adding.
                            .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) = .CadreHA.nAt * .CadreHA.LtCadre
                            'Armature
                            .MetreArmaTotal = aci.MassVol * (.CadreHA.nAt * .CadreHA.Aire() * .CadreHA.LtCadre)

                            'Armature Enserrement
                            Dim nbar_enr As Integer
                            ' Enclosure pin model 21 adds X pins, 31 adds Y pins and 41 adds both,
                            ' each time per frame (CadreHA.nAt). The pins use the CadreHA
                            ' diameter.
                            Select Case Semel.Modele_Ferraillage_1pieu
                                Case 21
                                    nbar_enr = .CadreHA.nAt * .nepingleX
                                    .MetreArmaTotal += aci.MassVol * (nbar_enr * .CadreHA.Aire() * .CadreHA.LtEpingleX)
                                    .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += nbar_enr * .CadreHA.LtEpingleX
                                Case 31
                                    nbar_enr = .CadreHA.nAt * .nepingleY
                                    .MetreArmaTotal += aci.MassVol * (nbar_enr * .CadreHA.Aire() * .CadreHA.LtEpingleY)
                                    .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += nbar_enr * .CadreHA.LtEpingleY
                                Case 41
                                    .MetreArmaTotal += aci.MassVol * (.CadreHA.nAt * .CadreHA.Aire() * (.nepingleX * .CadreHA.LtEpingleX + .nepingleY * .CadreHA.LtEpingleY))
                                    .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += .CadreHA.nAt * (.nepingleX * .CadreHA.LtEpingleX + .nepingleY * .CadreHA.LtEpingleY)
                            End Select

                            ' The vertical bars are weighed with the CadreHA cross-section, and
                            ' their length goes into the CadreHA diameter slot.
                            .MetreArmaTotal += aci.MassVol * .RenfortVertHA.nbar * .CadreHA.Aire() * .RenfortVertHA.Lacier1
                            .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += .RenfortVertHA.nbar * .RenfortVertHA.Lacier1

                        Case 3

                            'Cadre supérieur
                            'nappe inf.
                            .MetreLongAcier(Indice_Acier(.LitInf(0).ØHA)) += .LitInf(0).nbar * .LitInf(0).Lacier1
                            .MetreLongAcier(Indice_Acier(.LitInf_Y(0).ØHA)) += .LitInf_Y(0).nbar * .LitInf_Y(0).Lacier1
                            .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += .CadreHA.nAt * .CadreHA.LtCadre

                            .MetreArmaTotal = aci.MassVol * .LitInf(0).Aire() * .LitInf(0).Lacier1
                            .MetreArmaTotal += aci.MassVol * .LitInf_Y(0).Aire() * .LitInf_Y(0).Lacier1
                            .MetreArmaTotal += aci.MassVol * (.CadreHA.nAt * .CadreHA.Aire() * .CadreHA.LtCadre)


                    End Select
                Case 2
                    ' Spacing over the width inside the cover and the frames: (by − 2·enrLat −
                    ' 2·Øframe − Øbar)/(nbar−1). Example: by=1.0, enrLat=0.05, Øframe=0.010,
                    ' Øbar=0.020, nbar=9 gives 0.1075 m, and S1 is 0.06 m.
                    .LitInf(0).Scourant = (.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA) / (.LitInf(0).nbar - 1)
                    .LitInf(0).S1 = .enrLat + .CadreHA.ØHA

                    .LitSup(0).Scourant = (.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitSup(0).ØHA) / (.LitSup(0).nbar - 1)
                    .LitSup(0).S1 = .enrLat + .CadreHA.ØHA

                    ' Construction bars are handled only when at least one exists. They sit one
                    ' lower-bar diameter further in on each side.
                    If Not .Ha_Construct.nbar < 1 Then
                        .Ha_Construct.Scourant = (.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .Ha_Construct.ØHA - 2 * .LitInf(0).ØHA) / (.Ha_Construct.nbar - 1)
                        .Ha_Construct.S1 = .enrLat + .CadreHA.ØHA + .LitInf(0).ØHA
                    End If

                    .MetreLongAcier.Clear()
                    For n = 1 To 10
                        .MetreLongAcier.Add(0)
                    Next

                    Dim i As Integer
                    Dim j As Integer

                    'nappe inf.
                    i = .LitInf.Count
                    For j = 1 To i
                        .MetreLongAcier(Indice_Acier(.LitInf(j - 1).ØHA)) += .LitInf(j - 1).nbar * .LitInf(j - 1).Lacier1
                    Next

                    'nappe sup.
                    Dim k As Integer
                    k = .LitSup.Count
                    For j = 1 To k
                        .MetreLongAcier(Indice_Acier(.LitSup(j - 1).ØHA)) += .LitSup(j - 1).nbar * .LitSup(j - 1).Lacier1
                    Next

                    If Not .Ha_Construct.nbar < 1 Then
                        .MetreLongAcier(Indice_Acier(.Ha_Construct.ØHA)) += .Ha_Construct.nbar * .Ha_Construct.Lacier1
                    End If
                    .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += .CadreHA.nAt * .CadreHA.LtCadre
                    ' Frame pins along y are counted only for Cadre_Modele 1 and 2.
                    If .Cadre_Modele < 3 Then .MetreLongAcier(Indice_Acier(.CadreHA.ØHA)) += .CadreHA.nAt * .CadreHA.nepingleY * .CadreHA.LtEpingleY

                    ' Only methods 1 and 3 add horizontal frames and transverse pins, when sized.
                    ' Methods 2 and 4 add none.
                    Select Case .Methode_de_Calcul
                        Case 1
                            ' The ØHA > 0 guards keep Indice_Acier from searching for a zero
                            ' diameter when these bars were never sized.
                            If .CadreHA_H.ØHA > 0 Then .MetreLongAcier(Indice_Acier(.CadreHA_H.ØHA)) += .CadreHA_H.nAt * .CadreHA_H.LtCadre
                            If .SecondaireTransHA.ØHA > 0 Then .MetreLongAcier(Indice_Acier(.SecondaireTransHA.ØHA)) += .SecondaireTransHA.nAt * .SecondaireTransHA.LtEpingleY
                        Case 2
                        Case 3
                            If .CadreHA_H.ØHA > 0 Then .MetreLongAcier(Indice_Acier(.CadreHA_H.ØHA)) += .CadreHA_H.nAt * .CadreHA_H.LtCadre
                            If .SecondaireTransHA.ØHA > 0 Then .MetreLongAcier(Indice_Acier(.SecondaireTransHA.ØHA)) += .SecondaireTransHA.nAt * .SecondaireTransHA.LtEpingleY
                        Case 4
                    End Select
                    'Armature
                    .MetreArmaTotal = 0
                    ' For type 2 the mass is rebuilt from zero with the same member set as the
                    ' length sums above.
                    .MetreArmaTotal += aci.MassVol * .LitInf(0).Aire() * .LitInf(0).Lacier1
                    .MetreArmaTotal += aci.MassVol * .LitSup(0).Aire() * .LitSup(0).Lacier1

                    If Not .Ha_Construct.nbar < 1 Then
                        .MetreArmaTotal += aci.MassVol * .Ha_Construct.Aire() * .Ha_Construct.Lacier1
                    End If
                    .MetreArmaTotal += aci.MassVol * .CadreHA.nAt * .CadreHA.Aire() * .CadreHA.LtCadre
                    If .Cadre_Modele < 3 Then .MetreArmaTotal += aci.MassVol * .CadreHA.nAt * .CadreHA.nepingleY * .CadreHA.Aire() * .CadreHA.LtEpingleY

                    Select Case .Methode_de_Calcul

                        Case 1
                            .MetreArmaTotal += aci.MassVol * .CadreHA_H.nAt * .CadreHA_H.Aire() * .CadreHA_H.LtCadre
                            .MetreArmaTotal += aci.MassVol * .SecondaireTransHA.nAt * .SecondaireTransHA.Aire() * .SecondaireTransHA.LtEpingleY
                        Case 2
                        Case 3
                            .MetreArmaTotal += aci.MassVol * .CadreHA_H.nAt * .CadreHA_H.Aire() * .CadreHA_H.LtCadre
                            .MetreArmaTotal += aci.MassVol * .SecondaireTransHA.nAt * .SecondaireTransHA.Aire() * .SecondaireTransHA.LtEpingleY
                        Case 4
                    End Select


            End Select

            ' The density is steel mass per m³ of concrete. The total mass adds the concrete
            ' weight, bet.MassVol × volume, to the steel.
            .MetreDensite = .MetreArmaTotal / .MetreVolTotal
            .MetrekgTotal = bet.MassVol * .MetreVolTotal + .MetreArmaTotal
        End With
        'Annotation
        Tableaux_Resultats_Metre(rtf)


    End Sub
#End Region




End Module
