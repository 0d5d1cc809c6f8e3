' Sizes and reports the anti-burst frames and related bars of a single-pile footing, reading and
' writing the shared General.Semel record. Determination_cadre_Anti_Eclatement picks a frame
' diameter and count that cover a required area. It writes the description to the RTF report and
' stores the spacings, frame length and tie lengths and counts on Semel.CadreHA.
' Semelle_sur_Rocher_Aciers_Verticaux reads the chosen CadreHA diameter, so that diameter must be
' set before it runs, and derives the corner and face vertical bars. Ferraillage_minimal_1pieu
' instead fills the bottom layers and frames with the smallest standard diameter on fixed pitches,
' writing nothing to the report; warnings go to General.Aff.msg_Avertiss.
Option Strict Off
Option Explicit On

Imports System.Math
Imports To_Rtf
Imports Section_Acier
Imports Outils
Imports RDM_Element_Poutre

''' <summary>
''' Module de calcul d'une semelle sur pieux
''' </summary>
Partial Module Calcul_Semelle_Pieux_EC2

    ''' <summary>
    ''' Méthode de détermination des cadres anti-éclatement des semelles
    ''' </summary>
    Private Sub Determination_cadre_Anti_Eclatement(ByVal As_reparti As Double, ByVal h As Double, ByRef rtf As RtfAnsiTextWriter)
        '--------------------------------------------------------------------------
        'Espacement entre cadre ( 0<st< h0/3 )
        '--------------------------------------------------------------------------
        Dim sm As String = String.Empty
        ' u is the height the frames are spread over. When the larger plan side is at least h, it
        ' is the depth less the top and bottom covers; otherwise it is the larger side less the
        ' side cover. Either way, Dm_At(1) is then subtracted.
        Dim u As Double
        Dim ns As Integer
        Dim i As Integer
        Dim As_eclateAct As Double
        With General.Semel
            '----------------------------
            'Hauteur utile des armatures
            '----------------------------
            If Math.Max(.bx, .by) >= .h Then
                '... si coté >= h ... 
                u = .h - .enrInf - .enrSup - Dm_At(1)
            Else
                '... si coté < h ... 
                u = Math.Max(.bx, .by) - .enrLat - Dm_At(1)
            End If

            With .CadreHA
                ' A projected diameter above 1 mm counts as imposed. Anything at or below it falls
                ' through to the automatic search over Ø_Norm(1) to Ø_Norm(3).
                If General.Semel.CadreHA_ØProj > 0.001 Then
                    '.... si diamètre Phi est imposé par l'utilisateur ...
                    If General.Semel.CadreHA_ØProj < 0.008 Then
                        ' An imposed diameter under 8 mm is still used below; the message only
                        ' warns.
                        sm = "Armatures pour cadre anti-éclatement: le diamètre imposé doit être à minima, égal à 8mm. " _
                           & "Celui imposé est égal à " & (General.Semel.CadreHA_ØProj * 1000.0#).ToString("#0") & "mm."
                        General.Aff.msg_Avertiss.Add(sm)
                    End If

                    .ØHA = General.Semel.CadreHA_ØProj
                    .nAt = 2
                    ' Each frame contributes two legs, so the area is 2·nAt bars of area Aire.
                    ' Aire is in m², since the report multiplies by 10000 to print cm².
                    As_eclateAct = (2 * .nAt) * .Aire
                    ' For model 41 with tie participation, each frame level also adds
                    ' min(nepingleX, nepingleY) ties of the same diameter. For example, nAt=3 with
                    ' counts 2 and 4 gives 6+3·2=12 bars.
                    If General.Semel.Modele_Ferraillage_1pieu = 41 And General.Semel.CalculRepriseTepingle Then
                        As_eclateAct = (2 * .nAt + .nAt * Min(General.Semel.nepingleX, General.Semel.nepingleY)) * .Aire
                    End If
                    ' Frames are added one at a time until the area reaches As_reparti. The
                    ' spacing check runs after the increment, so when it trips, the count that
                    ' broke the limit is kept. For example, u=0.9 m with stminCadreEclat=0.1 m
                    ' stops at nAt=11, giving a spacing of 0.09 m.
                    While As_eclateAct < As_reparti
                        .nAt += 1
                        As_eclateAct = (2 * .nAt) * .Aire
                        If General.Semel.Modele_Ferraillage_1pieu = 41 And General.Semel.CalculRepriseTepingle Then
                            As_eclateAct = (2 * .nAt + .nAt * Min(General.Semel.nepingleX, General.Semel.nepingleY)) * .Aire
                        End If
                        If General.Semel.stminCadreEclat > u / (.nAt - 1) Then
                            sm = "Armatures pour cadre anti-éclatement: le diamètre imposé implique un resserement des " _
                               & "cadres inférieur à la limite autorisée: " & (u / (.nAt - 1)).ToString("#0.000") & " < " _
                               & General.Semel.stminCadreEclat.ToString("#0.000") & " m (limite autorisée)."
                            General.Aff.msg_Avertiss.Add(sm)
                            Exit While
                        End If
                    End While

                Else
                    ' 10000 m² marks that no candidate has been found yet for the smallest area
                    ' across diameters. ns_min and i_min hold the count and diameter index that
                    ' produced that smallest area.
                    Dim As_min As Double = 10000.0#
                    Dim ns_min As Integer, i_min As Integer
                    Dim b As Boolean
                    i = 1
                    ' i only advances inside the branches that accept or reject a diameter, so
                    ' each pass must reach one of them for the search to move on to the next
                    ' diameter.
                    While i < 4
                        '.... on compare diamètre par diamètre
                        .nAt = 2
                        .ØHA = General.aci.Ø_Norm(i)

                        '... calcul du resserrement minima
                        While u / (.nAt - 1) > General.Semel.stMaxCadreEclat
                            .nAt += 1
                        End While

                        '... determination de nbar minima vérifiant la condition S>As_reparti
                        As_eclateAct = (2 * .nAt) * .Aire
                        If General.Semel.Modele_Ferraillage_1pieu = 41 And General.Semel.CalculRepriseTepingle Then
                            As_eclateAct = (2 * .nAt + .nAt * Min(General.Semel.nepingleX, General.Semel.nepingleY)) * .Aire
                        End If
                        b = False
                        ' Starting from the count set by the maximum spacing, frames are added
                        ' until the area exceeds As_reparti. A count whose spacing falls under
                        ' stminCadreEclat rejects this diameter without recording it. Otherwise,
                        ' the first sufficient area is compared with the best one so far.
                        While As_eclateAct < As_reparti
                            ' The area is recomputed first because the loop condition was tested
                            ' with the count as it stood before the last increment.
                            As_eclateAct = (2 * .nAt) * .Aire
                            If General.Semel.Modele_Ferraillage_1pieu = 41 And General.Semel.CalculRepriseTepingle Then
                                As_eclateAct = (2 * .nAt + .nAt * Min(General.Semel.nepingleX, General.Semel.nepingleY)) * .Aire
                            End If
                            If General.Semel.stminCadreEclat > u / (.nAt - 1) Then
                                b = True
                                i += 1
                                Exit While
                            ElseIf As_eclateAct > As_reparti Then
                                b = True
                                If As_eclateAct < As_min Then
                                    As_min = As_eclateAct
                                    ns_min = .nAt
                                    i_min = i
                                End If
                                i += 1
                                Exit While
                            Else
                                .nAt += 1
                            End If
                        End While
                        ' Covers the case where the spacing-driven count already gives enough
                        ' area, so the inner loop never ran (b stays False only then, since a
                        ' rejection also sets it). Only an area strictly above As_reparti is
                        ' recorded.
                        If b = False Then
                            If As_eclateAct > As_reparti Then
                                If As_eclateAct < As_min Then
                                    As_min = As_eclateAct
                                    ns_min = .nAt
                                    i_min = i
                                End If
                                i += 1
                            End If
                        End If
                    End While
                    ' The fallback takes Ø_Norm(3) with the count raised from 2 only to meet
                    ' stMaxCadreEclat, so the reported area may stay below As_reparti.
                    If As_min <> 10000.0# Then
                        ' The candidate with the lowest total area wins, whatever its diameter.
                        ' For example, areas of 5.0 and 4.7 cm² keep the second.
                        .nAt = ns_min
                        .ØHA = General.aci.Ø_Norm(i_min)
                    Else
                        .nAt = 2
                        While u / (.nAt - 1) > General.Semel.stMaxCadreEclat
                            .nAt += 1
                        End While
                        .ØHA = General.aci.Ø_Norm(3)
                        sm = "Armatures pour cadre anti-éclatement: aucun diamètre ne satisafit la condition S > " _
                           & "As_reparti. Dans ces conditions, il est pris " & .nAt.ToString("#0") & " cadres HA" _
                           & (.ØHA * 1000.0#).ToString("#0") & "mm."
                        General.Aff.msg_Avertiss.Add(sm)
                    End If
                    '... section d'acier d'eclatement active ...
                    As_eclateAct = (2 * .nAt) * .Aire
                    ' The area is recomputed from the retained count and diameter, because the
                    ' search left As_eclateAct at the value of the last diameter tried.
                    If General.Semel.Modele_Ferraillage_1pieu = 41 And General.Semel.CalculRepriseTepingle Then
                        As_eclateAct = (2 * .nAt + .nAt * Min(General.Semel.nepingleX, General.Semel.nepingleY)) * .Aire
                    End If
                End If

                '-------------
                'Description
                '-------------
                Dim craussement As Double

                ' Opens the RTF group that is closed after the CadreHA block. The size is set to
                ' 12 and then straight to 9, so the text is written at 9.
                rtf.WriteStartGroup()
                rtf.FontSize = 12
                '.. declaration des armatures anti-eclatement ..
                rtf.FontSize = 9
                rtf.WriteString("  - Cadres anti-éclatement: ")

                rtf.NewLine()
                ' The wording for ties uses the same min(nepingleX, nepingleY) term as the area,
                ' so the printed bar counts match the printed section.
                If General.Semel.Modele_Ferraillage_1pieu = 41 And General.Semel.CalculRepriseTepingle Then
                    rtf.WriteString("      . " & .nAt.ToString("#0") & " cadres HA" & (.ØHA * 1000.0#).ToString("#0") _
                                    & " et " & .nAt.ToString("#0") & " x " _
                                    & Min(General.Semel.nepingleX, General.Semel.nepingleY).ToString("#0") & " épingles HA" _
                                    & (.ØHA * 1000.0#).ToString("#0") & " pour une section totale de " _
                                    & (As_eclateAct * 10000.0#).ToString("#0.00") & " cm².")
                    rtf.WriteString(" Les épingles horizontales venant maintenir les épingles verticales, participent à " _
                                    & "la reprise de l'effort de traction.")
                    rtf.NewLine()
                Else
                    rtf.WriteString("      . " & .nAt.ToString("#0") & " cadres HA" & (.ØHA * 1000.0#).ToString("#0") _
                                    & " pour une section totale de " & (As_eclateAct * 10000.0#).ToString("#0.00") & " cm².")
                    rtf.NewLine()
                End If
                rtf.WriteString("      . hauteur sur laquelle s'applique l'effort de traction Fs: " & u.ToString("#0.000") _
                                & " m.")
                rtf.NewLine()

                rtf.WriteString("      . espacements depuis la surface supérieure de la semelle (cm): ")

                ' The first spacing is measured from the top face: enrSup plus the bar diameter in
                ' cm, truncated and then raised by a full centimetre. For example, 0.05+0.012 m
                ' gives 6.2, then 6, then 7 cm.
                craussement = (Truncate((General.Semel.enrSup + .ØHA) * 100.0#) + 1.0#) / 100.0#
                ' st is appended to and not cleared in this method. It receives nAt values: this
                ' first offset followed by nAt−1 equal gaps.
                .st.Add(craussement)
                rtf.WriteString((craussement * 100.0#).ToString("#0.0"))

                ' The gaps split u evenly between nAt frames and are truncated down to the
                ' centimetre. For example, u=0.85 m with nAt=4 gives 0.2833, stored as 0.28 m, so
                ' the gaps can sum to up to nAt−1 cm less than u.
                craussement = Truncate(u / (.nAt - 1) * 100.0#) / 100.0#
                For i = 1 To .nAt - 1
                    .st.Add(craussement)
                    rtf.WriteString(" + " & (craussement * 100.0#).ToString("#0.0"))
                Next

                rtf.NewLine()

                ' Models 21, 31 and 41 add ties linking the vertical bars. Faces Y use nepingleX
                ' and faces X use nepingleY. Inside this With, .nepingleX and .nepingleY are
                ' CadreHA fields, set to the per-face count times the frame count.
                Select Case General.Semel.Modele_Ferraillage_1pieu
                    Case 1
                        rtf.WriteString("      . aucun renfort vertical et aucune épingle")
                        rtf.NewLine()
                    Case 20, 21
                        rtf.WriteString("      . renforts verticaux sur face Y sous forme d'épingles verticales: " _
                                        & General.Semel.nepingleX.ToString("#") & " renfort(s) par face.")
                        rtf.NewLine()
                        If General.Semel.Modele_Ferraillage_1pieu = 21 Then
                            .nepingleX = General.Semel.nepingleX * General.Semel.CadreHA.nAt
                            rtf.WriteString("      . épingles solidarisant les renforts verticaux.")
                            rtf.NewLine()
                        End If
                    Case 30, 31
                        rtf.WriteString("      . renforts verticaux sur face X sous forme d'épingles verticales: " _
                                        & General.Semel.nepingleY.ToString("#") & " renfort(s) par face.")
                        rtf.NewLine()
                        If General.Semel.Modele_Ferraillage_1pieu = 31 Then
                            .nepingleY = General.Semel.nepingleY * General.Semel.CadreHA.nAt
                            rtf.WriteString("      . épingles solidarisant les renforts verticaux.")
                            rtf.NewLine()
                        End If
                    Case 40, 41
                        rtf.WriteString("      . renforts verticaux sur face Y sous forme d'épingles verticales: " _
                                        & General.Semel.nepingleX.ToString("#") & " renfort(s) par face.")
                        rtf.NewLine()
                        rtf.WriteString("      . renforts verticaux sur face X sous forme d'épingles verticales: " _
                                        & General.Semel.nepingleY.ToString("#") & " renfort(s) par face.")
                        rtf.NewLine()
                        If General.Semel.Modele_Ferraillage_1pieu = 41 Then
                            .nepingleX = General.Semel.nepingleX * General.Semel.CadreHA.nAt
                            .nepingleY = General.Semel.nepingleY * General.Semel.CadreHA.nAt
                            rtf.WriteString("      . épingles solidarisant les renforts verticaux.")
                            rtf.NewLine()
                        End If
                End Select

            End With
            ' Closes the report group once the CadreHA block has been left.
            rtf.WriteEndGroup()

            '-------------------------------------------------
            'Détermination des longueurs de recouvrement
            '-------------------------------------------------
            ns = Indice_Acier(.CadreHA.ØHA)
            ' The frame length is twice the plan sides inside four side covers, plus terms in
            ' Dm_At(ns) and the bar diameter. Here ns is the steel index of the retained diameter,
            ' and the result is not rounded.
            .CadreHA.LtCadre = (2.0# * (.bx + .by - 4.0# * .enrLat) + 1.426 * Dm_At(ns) / 2.0# + 16.713 * .CadreHA.ØHA)
            If .Modele_Ferraillage_1pieu = 21 Or .Modele_Ferraillage_1pieu = 41 Then
                ' Only models 21 and 41 get X ties. Their length spans bx inside both side covers,
                ' plus Dm_At and diameter terms.
                .CadreHA.LtEpingleX = (.bx - .enrLat * 2.0# + 2.142 * Dm_At(ns) + 11.142 * .CadreHA.ØHA)
                ' Adding 1 cm and then truncating to whole centimetres gives a result in (L,
                ' L+0.01]. For example, 0.834 m becomes 0.84 m.
                .CadreHA.LtEpingleX = Truncate((.CadreHA.LtEpingleX + 0.01) * 100.0#) / 100.0#
                ' The total X ties are the per-face count times the number of frames, the same
                ' product already set in the report section for these models.
                .CadreHA.nepingleX = .nepingleX * .CadreHA.nAt
            End If
            If .Modele_Ferraillage_1pieu = 31 Or .Modele_Ferraillage_1pieu = 41 Then
                .CadreHA.LtEpingleY = (.by - .enrLat * 2.0# + 2.142 * Dm_At(ns) + 11.142 * .CadreHA.ØHA)
                .CadreHA.LtEpingleY = Truncate((.CadreHA.LtEpingleY + 0.01) * 100.0#) / 100.0#
                .CadreHA.nepingleY = .nepingleY * .CadreHA.nAt
            End If

        End With
    End Sub

    ''' <summary>
    ''' Routine de déclaration des aciers verticaux dans le cas d'un semelle reposant sur le rocher.
    ''' </summary>
    ''' <remarks>
    ''' La routine traite la déclaration des renforts verticaux dit "renforts d'angles"
    ''' </remarks>
    Private Sub Semelle_sur_Rocher_Aciers_Verticaux(ByRef rtf As RtfAnsiTextWriter)
        '------------------------------------------------------------------------
        'Definition des aciers verticaux dans le cas ou la semelle est ancrée 
        'au rocher
        '------------------------------------------------------------------------
        Dim ia As Integer, nbar As Integer

        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.FontSize = 9
        rtf.WriteString("  - Renforts verticaux pour les Cadres anti-éclatement: ")
        rtf.NewLine()
        With General.Semel
            ' The vertical bars take the frame diameter, so CadreHA.ØHA must already be set when
            ' this routine runs.
            .RenfortVertHA.ØHA = .CadreHA.ØHA

            ia = Indice_Acier(.CadreHA.ØHA)
            ' The bar length is the depth between covers plus Dm_At and diameter terms. It is then
            ' raised by 1 cm and truncated to the centimetre, as for the ties.
            .RenfortVertHA.Lacier1 = Truncate((.h - .enrInf - .enrSup + 2.142 * Dm_At(ia) + 11.142 * .RenfortVertHA.ØHA + 0.01) * 100.0#) / 100.0#
            ' Each model keeps four corner bars and adds two bars per face count. For example,
            ' model 40 with nepingleX=2 and nepingleY=1 gives 4+2·3=10. These use the Semel
            ' per-face counts, not the totals stored on CadreHA. A model outside these cases
            ' leaves nbar at 0.
            Select Case General.Semel.Modele_Ferraillage_1pieu
                Case 1
                    nbar = 4
                    rtf.WriteString("      . uniquement dans les 4 angles du panier de ferraillage")
                    rtf.NewLine()
                Case 20, 21
                    nbar = 4 + 2 * .nepingleX
                    rtf.WriteString("      . dans les 4 angles du panier de ferraillage + renforts verticaux sur face Y " _
                                    & "sous forme d'épingles verticales: " & nbar.ToString("#") & " renforts verticaux.")
                    rtf.NewLine()
                Case 30, 31
                    nbar = 4 + 2 * .nepingleY
                    rtf.WriteString("      . dans les 4 angles du panier de ferraillage + renforts verticaux sur face X " _
                                    & "sous forme d'épingles verticales: " & nbar.ToString("#") & " renforts verticaux.")
                    rtf.NewLine()
                Case 40, 41
                    nbar = 4 + 2 * (.nepingleX + .nepingleY)
                    rtf.WriteString("      . dans les 4 angles du panier de ferraillage + renforts verticaux sur faces " _
                                    & "X et Y sous forme d'épingles verticales: " _
                                    & nbar.ToString("#") & " renforts verticaux.")
                    rtf.NewLine()
            End Select
            .RenfortVertHA.nbar = nbar
        End With
        rtf.WriteEndGroup()
    End Sub

    ''' <summary>
    ''' Routine de déclaration des aciers minimaux dans les cas ou l'utilisateur souhaiterait une semelle très peu ferraillée.
    ''' </summary>
    Private Sub Ferraillage_minimal_1pieu()
        Dim i As Integer
        Dim nbar As Integer
        Dim fer As New Ferraillage_HA

        With General.Semel
            '----------------------------
            'Disposition des armatures
            '----------------------------
            '.. armatures principales ..
            For i = 1 To 2
                ' A new object is created on each pass, so the two layers hold distinct bar sets.
                fer = New Ferraillage_HA
                fer.ØHA = General.aci.Ø_Norm(1)

                Select Case i
                    Case 1
                        ' Bars are placed along by at a 0.2 m pitch, with at least 2. CInt rounds
                        ' halves to even, so by=0.5 gives 2.5 and then 2.
                        nbar = CInt(.by / 0.2)
                        If nbar < 2 Then nbar = 2
                        fer.nbar = nbar
                    Case 2
                        ' The Y layer drops two bars from the 0.2 m count, floors the result at 0,
                        ' and keeps one bar when bx exceeds 0.4 m. For example, bx=0.5 gives 2,
                        ' then 0, then 1, while bx=1.0 gives 3.
                        nbar = CInt(.bx / 0.2)
                        nbar -= 2
                        If nbar < 0 Then nbar = 0
                        If .bx > 0.4 And nbar < 1 Then nbar = 1
                        fer.nbar = nbar
                End Select

                Select Case i
                    Case 1
                        ' Any earlier layers are discarded, leaving a single bar set in each
                        ' direction.
                        .LitInf.Clear()
                        .LitInf.Add(fer)
                        ' The length is twice the plan width plus depth inside the covers, plus
                        ' Dm_At(1) and diameter terms matching Ø_Norm(1). It is then rounded up to
                        ' the centimetre as elsewhere.
                        .LitInf(0).Lacier1 = (2.0# * (.bx + .h - 2.0# * .enrLat - .enrInf - .enrSup) + 1.426 * Dm_At(1) _
                                              / 2.0# + 16.713 * .LitInf(0).ØHA)
                        .LitInf(0).Lacier1 = Truncate((.LitInf(0).Lacier1 + 0.01) * 100.0#) / 100.0#
                    Case 2
                        .LitInf_Y.Clear()
                        .LitInf_Y.Add(fer)
                        .LitInf_Y(0).Lacier1 = (2.0# * (.by + .h - 2.0# * .enrLat - .enrInf - .enrSup) + 1.426 * Dm_At(1) _
                                                / 2.0# + 16.713 * .LitInf_Y(0).ØHA)
                        .LitInf_Y(0).Lacier1 = Truncate((.LitInf_Y(0).Lacier1 + 0.01) * 100.0#) / 100.0#
                End Select
            Next

            '.. cadres anti-eclatement ..
            .CadreHA.ØHA = General.aci.Ø_Norm(1)
            ' One frame is placed per 0.3 m of depth between covers, with at least 1; for example,
            ' 0.9 m gives 3. No spacings are added to st here.
            nbar = CInt((.h - .enrInf - .enrSup) / 0.3)
            If nbar <= 0 Then nbar = 1
            .CadreHA.nAt = nbar

            If nbar > 0 Then
                ' Uses the same frame-length formula as the anti-burst routine, but with Dm_At(1),
                ' and rounds the result to the centimetre.
                .CadreHA.LtCadre = (2.0# * (.bx + .by - .enrLat * 4.0#) + 1.426 * Dm_At(1) / 2.0# + 16.713 * .CadreHA.ØHA)
                .CadreHA.LtCadre = Truncate((.CadreHA.LtCadre + 0.01) * 100.0#) / 100.0#
            Else
                .CadreHA.LtCadre = 0.0#
            End If

        End With
    End Sub

End Module
