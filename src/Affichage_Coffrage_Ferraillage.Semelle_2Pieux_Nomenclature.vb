' Draws, with GDI+, the reinforcement sheet of a footing on two piles. Dessin_semelle_2_pieux
' writes the title, places a transverse section and a longitudinal elevation at a common scale,
' then calls Nomenclature_Semelle for the bar schedule. Nomenclature_Epingle, Nomenclature_Etrier
' and Nomenclature_Mod_Inf each draw one table row. They share a ByRef counter i_tot that both
' numbers the row and fixes its vertical position, so rows appear in call order.
' Nomenclature_Mod_Inf hands its bar sketch to Figure8 or Figure2, and every routine takes a
' Support value of 1, 2 or 3 that picks one of three size presets.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Drawing2D

Partial Module Affichage_Coffrage_Ferraillage


    ''' <summary>
    ''' Draws one schedule row for a hooked bar: the row number in the first column, the caller's
    ''' text msg1 in the second, a bar with a return and half-circle at each end labelled with its
    ''' two lengths in the third, a diameter in the fourth, and finally the line closing the row.
    ''' Each call moves one row down because the position comes from i_tot.
    ''' </summary>
    Private Sub Nomenclature_Epingle(ByVal g As Graphics, _
                                  ByVal oriX As Single, ByVal oriY As Single, _
                                  ByVal L_col1 As Single, ByVal L_col2 As Single, _
                                  ByVal L_col3 As Single, ByVal L_col4 As Single, _
                                  ByVal H_lig1 As Single, ByVal H_Lig2 As Single, _
                                  ByRef i_tot As Integer, ByVal Support As Integer, _
                                  ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, _
                                  ByVal msg1 As String, ByVal L1Acier As Double, ByVal L2acier As Double)

        Dim msg As String = String.Empty
        Dim TailleText As SizeF

        'affiche le prefixe de la pastille
        'incrémente le compteur i_tot
        i_tot = i_tot + 1
        ' i_tot is ByRef, so incrementing it here both numbers this row and leaves the caller with
        ' the count of rows drawn so far; "#" prints it as a plain integer.
        msg = i_tot.ToString("#")


        'ecrit le numéro de la pastille
        Dim XT As Single, YT As Single
        ' Row centre: header height H_lig1, plus i_tot - 1 full rows, plus half a row. Example:
        ' oriY 100, H_lig1 30, H_Lig2 20 and i_tot 3 give 100 + 30 + 40 + 10 = 180.
        YT = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)
        TailleText = g.MeasureString(msg, myFont)
        ' Centres the number in the first column; the next line centres it vertically by
        ' subtracting half the measured text height.
        XT = oriX + (L_col1 / 2) - (TailleText.Width / 2)
        YT = YT - (TailleText.Height / 2)

        g.DrawString(msg, myFont, myBrush, XT, YT)

        'Ecrit les données à droite
        YT = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)
        ' Measured with the caller's font, before myFont is replaced below, so the row text keeps
        ' the table's font.
        TailleText = g.MeasureString(msg1, myFont)
        ' The text starts just past the first column's border: 2 units in for preset 1, 1 unit for
        ' the two smaller presets.
        Select Case Support
            Case 1
                XT = oriX + L_col1 + 2
                YT = YT - (TailleText.Height / 2)
            Case 2
                XT = oriX + L_col1 + 1
                YT = YT - (TailleText.Height / 2)
            Case 3
                XT = oriX + L_col1 + 1
                YT = YT - (TailleText.Height / 2)
        End Select
        g.DrawString(msg1, myFont, myBrush, XT, YT)

        Dim x1 As Single, y1 As Single, x2 As Single, y2 As Single
        Dim offset As Integer, longeur As Integer
        Dim largeurText As Integer

        ' The sketch starts at the left border of the third column, on the row's centre line.
        x1 = oriX + L_col1 + L_col2
        y1 = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)


        ' offset is both the inset from the column border and the height of each return; longeur
        ' is the drawn bar length. For presets 1–3 the font parameter is replaced by a local 8, 7
        ' or 6 point font, so the lengths and diameter below use it while the caller's font object
        ' is not touched.
        Select Case Support
            Case 1
                offset = 8 ' valeur du retour
                longeur = 60
                largeurText = 20
                myFont = New Font("Times New Roman", 8, FontStyle.Regular)
            Case 2
                offset = 6 ' valeur du retour
                longeur = 40
                largeurText = 20
                myFont = New Font("Times New Roman", 7, FontStyle.Regular)
            Case 3
                offset = 2 ' valeur du retour
                longeur = 15
                largeurText = 5
                myFont = New Font("Times New Roman", 6, FontStyle.Regular)
        End Select

        'Tracé de la ligne avec les retours
        x1 = x1 + offset
        ' Example, preset 1: the bar runs from the column border + 8 to + 68, 60 units long.
        x2 = x1 + longeur
        y2 = y1
        'trace le trait d'attache
        g.DrawLine(mypen, x1, y1, x2, y2)

        Dim x3 As Single, x4 As Single
        Dim yt3 As Single, yt4 As Single

        '------------------------------------------------------
        'trace le retour 2 à gauche
        x3 = x1
        yt3 = y1 - offset
        ' Each return is 2 × offset long at offset above the bar (16 units, 8 up, for preset 1).
        ' The following arc has an offset × offset box from yt3 down to the bar, centred on x3.
        ' GDI+ angles run clockwise from the positive x-axis, so starting at 90° (bottom) and
        ' sweeping 180° through the left side reaches the top, joining bar end and return.
        g.DrawLine(mypen, x3, yt3, x3 + 2 * offset, yt3)
        '--------------------------
        'trace l'arc à gauche
        g.DrawArc(mypen, CSng(x3 - offset / 2), yt3, offset, offset, 90, 180)

        '------------------------------------------------------
        'trace le retour 2 à droite
        x4 = x2 - 2 * offset
        yt4 = y1 - offset
        ' The right return mirrors the left one and ends at x2. Its arc starts at 270° (top) and
        ' sweeps 180° through the right side down to the bar's right end.
        g.DrawLine(mypen, x4, yt4, x2, yt4)
        '--------------------------
        'trace l'arc à droite
        g.DrawArc(mypen, CSng(x2 - offset / 2), y2 - offset, offset, offset, 270, 180)


        'ecrit L1acier
        msg = (L1Acier * 100).ToString("#0")
        ' L1Acier is scaled by 100 and rounded by "#0" (1.234 gives "123"), then centred under the
        ' bar's middle, half a text height below the centre line.
        TailleText = g.MeasureString(msg, myFont)
        g.DrawString(msg, myFont, myBrush, x3 + longeur / 2 - TailleText.Width / 2, y2 + TailleText.Height / 2)

        'ecrit L2acier
        msg = (L2acier * 100).ToString("#0")
        ' L2acier is written above the left return, starting half an offset in from the bar end.
        TailleText = g.MeasureString(msg, myFont)
        g.DrawString(msg, myFont, myBrush, x3 + offset / 2, yt3 - TailleText.Height)

        'Redessine OE
        Dim OE As Double
        ' The diameter shown depends on the footing type, not on this row's arguments. Type 1
        ' reads the RenfortVertHA diameter and any other type the CadreHA diameter, each looked up
        ' through Indice_Acier and Dm_At.
        Select Case General.Semel.type
            Case 1
                OE = Dm_At(Indice_Acier(General.Semel.RenfortVertHA.ØHA))
            Case Else
                OE = Dm_At(Indice_Acier(General.Semel.CadreHA.ØHA))
        End Select
        ' Only preset 1 gets the "Ø = … cm" wording; the others print the bare number. With "#.0",
        ' 1.2 prints "1.2" and a value below 1 such as 0.8 prints ".8".
        If Support = 1 Then
            msg = "Ø = " & (OE * 100).ToString("#.0") & " cm"
        Else
            msg = (OE * 100).ToString("#.0")
        End If
        ' All three presets centre the text on the middle of the fourth column: oriX + col1 + col2
        ' + col3 + col4 / 2, minus half the text width.
        Select Case Support
            Case 1
                TailleText = g.MeasureString(msg, myFont)
                x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                g.DrawString(msg, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
            Case 2
                TailleText = g.MeasureString(msg, myFont)
                x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                g.DrawString(msg, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
            Case 3
                TailleText = g.MeasureString(msg, myFont)
                x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                g.DrawString(msg, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
        End Select

        'Trace la ligne horizontale
        y1 = oriY + H_lig1 + i_tot * H_Lig2
        ' The closing line lies at the row's bottom edge, which is also the top of the next row.
        ' With the example above that is 100 + 30 + 3 × 20 = 190, spanning all four columns.
        g.DrawLine(mypen, oriX, y1, oriX + L_col1 + L_col2 + L_col3 + L_col4, y1)
        ' myFont now refers to the local preset font, so only that font is disposed and the
        ' caller's font survives. For other Support values nothing was created and nothing is
        ' disposed.
        If Support >= 1 AndAlso Support <= 3 Then myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a row with the same steps and geometry as Nomenclature_Epingle: number, caller's
    ''' label, a bar with two returns and arcs labelled L1Acier below and L2acier above, the
    ''' footing-type diameter, then the bottom line. Rows from either routine therefore look alike
    ''' and advance the same i_tot counter.
    ''' </summary>
    Private Sub Nomenclature_Etrier(ByVal g As Graphics, _
                              ByVal oriX As Single, ByVal oriY As Single, _
                              ByVal L_col1 As Single, ByVal L_col2 As Single, _
                              ByVal L_col3 As Single, ByVal L_col4 As Single, _
                              ByVal H_lig1 As Single, ByVal H_Lig2 As Single, _
                              ByRef i_tot As Integer, ByVal Support As Integer, _
                              ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, _
                              ByVal msg1 As String, ByVal L1Acier As Double, ByVal L2acier As Double)

        Dim msg As String = String.Empty
        Dim TailleText As SizeF

        'affiche le prefixe de la pastille
        'incrémente le compteur i_tot
        i_tot = i_tot + 1
        ' Same numbering as the hooked-bar row: the ByRef counter gives this row its number and
        ' its height.
        msg = i_tot.ToString("#")

        'ecrit le numéro de la pastille
        Dim XT As Single, YT As Single
        ' Centre of row i_tot, counted below the header of height H_lig1.
        YT = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)
        TailleText = g.MeasureString(msg, myFont)
        XT = oriX + (L_col1 / 2) - (TailleText.Width / 2)
        YT = YT - (TailleText.Height / 2)

        g.DrawString(msg, myFont, myBrush, XT, YT)

        'Ecrit les données à droite
        YT = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)
        TailleText = g.MeasureString(msg1, myFont)
        ' Label inset of 2 units for preset 1 and 1 unit for presets 2 and 3.
        Select Case Support
            Case 1
                XT = oriX + L_col1 + 2
                YT = YT - (TailleText.Height / 2)
            Case 2
                XT = oriX + L_col1 + 1
                YT = YT - (TailleText.Height / 2)
            Case 3
                XT = oriX + L_col1 + 1
                YT = YT - (TailleText.Height / 2)
        End Select
        g.DrawString(msg1, myFont, myBrush, XT, YT)


        Dim x1 As Single, y1 As Single, x2 As Single, y2 As Single
        Dim offset As Integer, longeur As Integer
        Dim largeurText As Integer

        x1 = oriX + L_col1 + L_col2
        y1 = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)

        ' Same presets as the hooked-bar row: hook height and inset 8/6/2, bar length 60/40/15,
        ' local font 8/7/6 point.
        Select Case Support
            Case 1
                offset = 8 ' valeur du retour
                longeur = 60
                largeurText = 20
                myFont = New Font("Times New Roman", 8, FontStyle.Regular)
            Case 2
                offset = 6 ' valeur du retour
                longeur = 40
                largeurText = 20
                myFont = New Font("Times New Roman", 7, FontStyle.Regular)
            Case 3
                offset = 2 ' valeur du retour
                longeur = 15
                largeurText = 5
                myFont = New Font("Times New Roman", 6, FontStyle.Regular)
        End Select

        'Tracé de la ligne avec les retours
        x1 = x1 + offset
        x2 = x1 + longeur
        y2 = y1
        'trace le trait d'attache
        g.DrawLine(mypen, x1, y1, x2, y2)

        Dim x3 As Single, x4 As Single
        Dim yt3 As Single, yt4 As Single

        '------------------------------------------------------
        'trace le retour 2 à gauche
        x3 = x1
        yt3 = y1 - offset
        ' Left return of length 2 × offset at height offset, closed by a half-circle drawn
        ' clockwise from the bottom through the left side.
        g.DrawLine(mypen, x3, yt3, x3 + 2 * offset, yt3)
        '--------------------------
        'trace l'arc à gauche
        g.DrawArc(mypen, CSng(x3 - offset / 2), yt3, offset, offset, 90, 180)

        '------------------------------------------------------
        'trace le retour 2 à droite
        x4 = x2 - 2 * offset
        yt4 = y1 - offset
        ' Right return ending at the bar's right end, closed by a half-circle from the top through
        ' the right side.
        g.DrawLine(mypen, x4, yt4, x2, yt4)
        '--------------------------
        'trace l'arc à droite
        g.DrawArc(mypen, CSng(x2 - offset / 2), y2 - offset, offset, offset, 270, 180)


        'ecrit L1acier
        msg = (L1Acier * 100).ToString("#0")
        ' Bar length ×100, centred below the bar; the second length goes above the left return.
        TailleText = g.MeasureString(msg, myFont)
        g.DrawString(msg, myFont, myBrush, x3 + longeur / 2 - TailleText.Width / 2, y2 + TailleText.Height / 2)

        'ecrit L2acier
        msg = (L2acier * 100).ToString("#0")
        TailleText = g.MeasureString(msg, myFont)
        g.DrawString(msg, myFont, myBrush, x3 + offset / 2, yt3 - TailleText.Height)

        'Redessine OE
        Dim OE As Double
        ' Diameter chosen from the footing type: RenfortVertHA for type 1, CadreHA otherwise.
        Select Case General.Semel.type
            Case 1
                OE = Dm_At(Indice_Acier(General.Semel.RenfortVertHA.ØHA))
            Case Else
                OE = Dm_At(Indice_Acier(General.Semel.CadreHA.ØHA))
        End Select
        If Support = 1 Then
            msg = "Ø = " & (OE * 100).ToString("#.0") & " cm"
        Else
            msg = (OE * 100).ToString("#.0")
        End If
        Select Case Support
            Case 1
                TailleText = g.MeasureString(msg, myFont)
                x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                g.DrawString(msg, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
            Case 2
                TailleText = g.MeasureString(msg, myFont)
                x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                g.DrawString(msg, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
            Case 3
                TailleText = g.MeasureString(msg, myFont)
                x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                g.DrawString(msg, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
        End Select

        'Trace la ligne horizontale
        y1 = oriY + H_lig1 + i_tot * H_Lig2
        ' Bottom edge of the row, at oriY + H_lig1 + i_tot × H_Lig2.
        g.DrawLine(mypen, oriX, y1, oriX + L_col1 + L_col2 + L_col3 + L_col4, y1)
        ' Releases the local preset font only.
        If Support >= 1 AndAlso Support <= 3 Then myFont.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one row for the lower bars: number, a label built from bar count, diameter, length and
    ''' spacing, then either a straight bar via Figure8 with "S.O." in the last column when L12acier
    ''' is 0, or a hooked bar via Figure2 with ØDM1 in the last column when L12acier exceeds 0.001.
    ''' </summary>
    Private Sub Nomenclature_Mod_Inf(ByVal g As Graphics, _
                                  ByVal oriX As Single, ByVal oriY As Single, _
                                  ByVal L_col1 As Single, ByVal L_col2 As Single, _
                                  ByVal L_col3 As Single, ByVal L_col4 As Single, _
                                  ByVal H_lig1 As Single, ByVal H_Lig2 As Single, _
                                  ByRef i_tot As Integer, ByVal Support As Integer, _
                                  ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, _
                                  Optional ByVal nbar As Integer = 0, Optional ByVal ØHA As Double = 0, Optional ByVal Lacier1 As Double = 0, _
                                  Optional ByVal Scourant As Double = 0, Optional ByVal L11Acier As Double = 0, Optional ByVal L12acier As Double = 0, Optional ByVal L13acier As Double = 0, Optional ByVal ØDM1 As Double = 0)

        Dim msg1 As String = String.Empty
        Dim TailleText As SizeF
        Dim x1 As Single, y1 As Single, x2 As Single
        ' MyFont1 serves presets 2 and 3 in place of the caller's font for the label and sketches;
        ' this call owns it and disposes it at the end.
        Dim MyFont1 As New Font("Times New Roman", 8, FontStyle.Regular) ' Pour les petites nomenclatures Modèle2

        'affiche le prefixe de la pastille
        'incrémente le compteur i_tot
        i_tot = i_tot + 1
        msg1 = i_tot.ToString("#")

        'ecrit le msg1
        Dim XT As Single, YT As Single
        ' Row centre from the shared counter, as in the other row routines.
        YT = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)
        TailleText = g.MeasureString(msg1, myFont)
        XT = oriX + (L_col1 / 2) - (TailleText.Width / 2)
        YT = YT - (TailleText.Height / 2)

        g.DrawString(msg1, myFont, myBrush, XT, YT)

        ' The label is built only when Type_Acier is 2. Example: nbar 6, ØHA 0.012, Lacier1 2.5
        ' and Scourant 0.15 give "6 HA12 x 250 - e = 15.0".
        With General.Semel
            Select Case .Type_Acier
                Case 1
                Case 2
                    ' i_tot is the running row number of the whole table, not an index into
                    ' LitInf. Once it exceeds the number of LitInf entries the label gets " -
                    ' Axé"; with two entries, row 3 onward is marked.
                    If (i_tot > .LitInf.Count) Then
                        msg1 = nbar.ToString & " HA" & (ØHA * 1000).ToString("#") & " x " & (Lacier1 * 100).ToString("#") & " - e = " & (Scourant * 100).ToString("#.0") & " - Axé"
                    Else
                        msg1 = nbar.ToString & " HA" & (ØHA * 1000).ToString("#") & " x " & (Lacier1 * 100).ToString("#") & " - e = " & (Scourant * 100).ToString("#.0")
                    End If
            End Select
        End With

        'Ecrit les données à droite
        YT = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)
        ' Preset 1 writes with the caller's font; presets 2 and 3 use the 8-point MyFont1.
        Select Case Support
            Case 1
                TailleText = g.MeasureString(msg1, myFont)
                XT = oriX + L_col1 + 2
                YT = YT - (TailleText.Height / 2)
                g.DrawString(msg1, myFont, myBrush, XT, YT)
            Case 2
                TailleText = g.MeasureString(msg1, MyFont1)
                XT = oriX + L_col1 + 1
                YT = YT - (TailleText.Height / 2)
                g.DrawString(msg1, MyFont1, myBrush, XT, YT)
            Case 3
                TailleText = g.MeasureString(msg1, MyFont1)
                XT = oriX + L_col1 + 1
                YT = YT - (TailleText.Height / 2)
                g.DrawString(msg1, MyFont1, myBrush, XT, YT)
        End Select


        ' x1 is the middle of the third column, the centre point Figure8 expects. Figure2 instead
        ' starts from the column's left edge, hence x1 - L_col3 / 2 below.
        x1 = oriX + L_col1 + L_col2 + L_col3 / 2
        y1 = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + (H_Lig2 / 2)

        ' Exactly 0 selects the straight bar and values above 0.001 the hooked bar. Anything
        ' between, or negative, draws neither sketch nor fourth-column text, only the number,
        ' label and bottom line.
        If L12acier = 0 Then
            ' plan tableau L12Acier non renseigné 

            Select Case Support
                Case 1
                    ' Figure8 gets no L1 or L2 here, so only the bar and its length label appear;
                    ' preset 3 passes MyFont1.
                    Figure8(g, Support, mypen, myBrush, myFont, Lacier1, x1, y1)
                Case 2
                    Figure8(g, Support, mypen, myBrush, myFont, Lacier1, x1, y1)
                Case 3
                    Figure8(g, Support, mypen, myBrush, MyFont1, Lacier1, x1, y1)
            End Select

            msg1 = "S.O."

            'ecrit sur le 5ème Cadre S.O.
            TailleText = g.MeasureString(msg1, myFont)
            XT = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
            g.DrawString(msg1, myFont, myBrush, XT, y1 - TailleText.Height / 2)

        End If

        If L12acier > 0.001 Then

            With General.Semel
                ' The bar length passed to Figure2 is recomputed from the first LitInf entry,
                ' replacing the Lacier1 argument: X2acier − X1acier + ØDM1 + 2 × ØHA. Example:
                ' 0.2, 2.6, 0.05, 0.012 give 2.4 + 0.05 + 0.024 = 2.474. LitInf needs at least one
                ' entry on this path.
                Lacier1 = .LitInf(0).X2acier - .LitInf(0).X1acier + .LitInf(0).ØDM1 + 2 * .LitInf(0).ØHA

                Select Case Support
                    Case 1
                        ' L11Acier is passed for both end lengths, so both hooks carry the same
                        ' value.
                        Figure2(g, Support, mypen, myBrush, myFont, Lacier1, x1 - L_col3 / 2, y1, L11Acier, L11Acier)
                    Case 2
                        Figure2(g, Support, mypen, myBrush, MyFont1, Lacier1, x1 - L_col3 / 2, y1, L11Acier, L11Acier)
                    Case 3
                        Figure2(g, Support, mypen, myBrush, MyFont1, Lacier1, x1 - L_col3 / 2, y1, L11Acier, L11Acier)
                End Select

            End With
            ' ØDM1 uses the same wording and "#.0" format as the diameters in the other row
            ' routines, drawn with the caller's font for every preset.
            If Support = 1 Then
                msg1 = "Ø = " & (ØDM1 * 100).ToString("#.0") & " cm"
            Else
                msg1 = (ØDM1 * 100).ToString("#.0")
            End If
            Select Case Support
                Case 1
                    TailleText = g.MeasureString(msg1, myFont)
                    x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                    g.DrawString(msg1, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
                Case 2
                    TailleText = g.MeasureString(msg1, myFont)
                    x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                    g.DrawString(msg1, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
                Case 3
                    TailleText = g.MeasureString(msg1, myFont)
                    x2 = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - TailleText.Width / 2
                    g.DrawString(msg1, myFont, myBrush, x2, (y1 - TailleText.Height / 2))
            End Select

        End If

        'Trace la ligne horizontale
        y1 = oriY + H_lig1 + i_tot * H_Lig2
        ' Closing line at the row's bottom edge, across all four columns.
        g.DrawLine(mypen, oriX, y1, oriX + L_col1 + L_col2 + L_col3 + L_col4, y1)


        ' Only the font created in this call is released.
        MyFont1.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a bar starting at (OriX, OriY) and running right, with an upturned hook at each end.
    ''' It prints the bar length under the bar and one end length above each hook. Presets 1 and 2
    ''' use a 50-unit bar with hooks of radius 5; preset 3 uses a 10-unit bar with radius 1.
    ''' </summary>
    Private Sub Figure2(ByVal g As Graphics, ByVal Support As Integer,
                        ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, _
                        ByVal Longacier As Double, ByVal OriX As Single, ByVal OriY As Single, _
                        ByVal L1acier_1 As Double, ByVal L1acier_2 As Double)

        Dim msg1 As String, dtx As String
        Dim rayon As Single, teta1 As Single
        Dim startangle As Single, sweepangle As Single
        Dim PtLeft As Single, PtLeft2 As Single, PtTop As Single, PtTop2 As Single
        Dim TailleText As SizeF
        Dim largeurPente As Single
        Dim moitieFer As Single
        Dim longueurFer As Single


        ' largeurPente is the straight length, moitieFer the hook radius and longueurFer the
        ' length of the right-hand tail.
        Select Case Support
            Case 1
                largeurPente = 50
                moitieFer = 5
                longueurFer = 10
            Case 2
                largeurPente = 50
                moitieFer = 5
                longueurFer = 10
            Case 3
                largeurPente = 10
                moitieFer = 1
                longueurFer = 2
        End Select


        'Trace la ligne de largeur largeurPente
        g.DrawLine(mypen, OriX, OriY, OriX + largeurPente, OriY)

        'ecrit Longacier
        msg1 = Format(Longacier * 100, "##,00")
        TailleText = g.MeasureString(msg1, myFont)
        ' The length label is centred under the bar, 1 unit below it.
        PtLeft = OriX + largeurPente / 2 - TailleText.Width / 2
        PtTop = OriY + 1
        g.DrawString(msg1, myFont, myBrush, PtLeft, PtTop)

        'Trace le premier arc
        startangle = 90
        sweepangle = 120
        ' rayon is the width and height of the arc's box, so the radius is half of it. The 10 × 10
        ' box at (OriX − 5, OriY − 10) is a circle of radius 5 centred at (OriX, OriY − 5).
        ' Starting at 90°, its bottom, which is the bar's left end, and sweeping 120° clockwise
        ' ends at 210°, the point (OriX − 4.33, OriY − 7.5).
        Select Case Support
            Case 1
                PtLeft = OriX - 5
                PtTop = OriY - 10
                rayon = 10
            Case 2
                PtLeft = OriX - 5
                PtTop = OriY - 10
                rayon = 10
            Case 3
                PtLeft = OriX - 1
                PtTop = OriY - 2
                rayon = 2
        End Select
        g.DrawArc(mypen, PtLeft, PtTop, rayon, rayon, startangle, sweepangle)


        '-----------------------
        'trace le BOUT 1 à left 
        teta1 = PI / 6
        'Trace le petit bout 1
        Select Case Support
            ' The tail starts where the arc ended, 5·cos 30° = 4.33 left and 5 + 5·sin 30° = 7.5
            ' up. It then runs 10 units up and to the right at 30°, ending at about (OriX + 4.33,
            ' OriY − 12.5). Preset 3 repeats this with radius 1 and a 1-unit tail.
            Case 1
                PtLeft = OriX - 5 * Math.Cos(teta1)
                PtLeft2 = PtLeft + Math.Cos(teta1) * 10
                PtTop = OriY - 5 - 5 * Math.Sin(teta1)
                PtTop2 = PtTop - Math.Sin(teta1) * 10
            Case 2
                PtLeft = OriX - 5 * Math.Cos(teta1)
                PtLeft2 = PtLeft + Math.Cos(teta1) * 10
                PtTop = OriY - 5 - 5 * Math.Sin(teta1)
                PtTop2 = PtTop - Math.Sin(teta1) * 10
            Case 3
                PtLeft = OriX - Math.Cos(teta1)
                PtLeft2 = PtLeft + Math.Cos(teta1) * 1
                PtTop = OriY - 1 - Math.Sin(teta1)
                PtTop2 = PtTop - Math.Sin(teta1) * 1
        End Select
        g.DrawLine(mypen, PtLeft, PtTop, PtLeft2, PtTop2)
        dtx = Format(L1acier_1 * 100, "###")
        TailleText = g.MeasureString(dtx, myFont)

        ' Presets 1–2 put the left end label so its right edge sits 6 units left of OriX, 20 units
        ' up. Preset 3 puts it 1 unit above the bar, shifted left by half its width.
        Select Case Support
            Case 1
                PtLeft = OriX - 6 - TailleText.Width
                PtTop = OriY - 20
            Case 2
                PtLeft = OriX - 6 - TailleText.Width
                PtTop = OriY - 20
            Case 3
                PtLeft = OriX - 2 - TailleText.Width / 2
                PtTop = OriY - 1 - TailleText.Height
        End Select
        g.DrawString(dtx, myFont, myBrush, PtLeft, PtTop)


        '-----------------------
        'Trace le deuxième arc
        startangle = 90
        sweepangle = -120
        ' The negative sweep draws counterclockwise. For presets 1–2 the box at OriX + 45 gives a
        ' centre at OriX + 50, the bar's right end. Starting at the bottom and sweeping −120° ends
        ' at 330°, the point (OriX + 54.33, OriY − 7.5).
        Select Case Support
            Case 1
                PtLeft = OriX + 45
                PtTop = OriY - 10
                rayon = 10
            Case 2
                PtLeft = OriX + 45
                PtTop = OriY - 10
                rayon = 10
            Case 3
                PtLeft = OriX + 9
                PtTop = OriY - 2
                rayon = 2
        End Select
        g.DrawArc(mypen, PtLeft, PtTop, rayon, rayon, startangle, sweepangle)

        '-----------------------
        'trace le BOUT 2 à right
        teta1 = PI / 6
        ' Mirror of the left tail: it starts at the second arc's end and runs up and to the left.
        ' For preset 1 it goes from (OriX + 54.33, OriY − 7.5) to about (OriX + 45.67, OriY −
        ' 12.5).
        PtLeft = OriX + largeurPente + moitieFer * Math.Cos(teta1)
        PtLeft2 = PtLeft - Math.Cos(teta1) * longueurFer
        PtTop = OriY - moitieFer - moitieFer * Math.Sin(teta1)
        PtTop2 = PtTop - Math.Sin(teta1) * longueurFer
        g.DrawLine(mypen, PtLeft, PtTop, PtLeft2, PtTop2)
        dtx = Format(L1acier_2 * 100, "###")
        TailleText = g.MeasureString(dtx, myFont)
        ' The right label starts 52 units right of OriX (10 for preset 3), 2 units past the bar's
        ' end.
        Select Case Support
            Case 1
                PtLeft = OriX + 52
                PtTop = OriY - 20
            Case 2
                PtLeft = OriX + 52
                PtTop = OriY - 20
            Case 3
                PtLeft = OriX + 10
                PtTop = OriY - 1 - TailleText.Height
        End Select
        g.DrawString(dtx, myFont, myBrush, PtLeft, PtTop)


    End Sub

    ''' <summary>
    ''' Draws a straight bar centred on (OriX, OriY), 60, 50 or 15 units wide for presets 1, 2 and
    ''' 3, with its length printed underneath. When L1 or L2 exceeds 0.01, a tick marks 20 % of the
    ''' width left or right of centre, and the value is written above the bar on the outer side of
    ''' the tick.
    ''' </summary>
    Private Sub Figure8(ByVal g As Graphics, ByVal support As Integer, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByVal Longacier As Double, ByVal OriX As Single, ByVal OriY As Single, Optional ByVal L1 As Double = 0, Optional ByVal L2 As Double = 0, Optional ByVal L3 As Double = 0)

        Dim msg As String
        Dim PtLeft As Single, PtTop As Single
        Dim largeurPente As Integer
        Dim TailleText As SizeF

        Select Case support
            Case 1
                largeurPente = 60
            Case 2
                largeurPente = 50
            Case 3
                largeurPente = 15
        End Select

        ' Half the width on each side of OriX, e.g. OriX − 30 to OriX + 30 for preset 1. CSng is
        ' needed because the division yields a Double.
        g.DrawLine(mypen, CSng(OriX - largeurPente / 2), OriY, CSng(OriX + largeurPente / 2), OriY)

        ' Scaled by 100 and rounded to an integer: 2.347 gives "235".
        msg = (Longacier * 100).ToString("#0")

        TailleText = g.MeasureString(msg, myFont)
        PtLeft = OriX - TailleText.Width / 2
        PtTop = OriY + 2
        g.DrawString(msg, myFont, myBrush, PtLeft, PtTop)

        'Affichache L1
        If L1 > 0.01 Then
            ' The tick spans 2 units above and below the bar at OriX − 0.2 × width, 12 units left
            ' of centre for preset 1. The label is placed so its right edge meets the tick.
            g.DrawLine(mypen, CSng(OriX - 0.2 * largeurPente), OriY + 2, CSng(OriX - 0.2 * largeurPente), OriY - 2)
            msg = (L1 * 100).ToString("##0")
            TailleText = g.MeasureString(msg, myFont)
            PtLeft = OriX - 0.2 * largeurPente - TailleText.Width
            PtTop = OriY - TailleText.Height
            g.DrawString(msg, myFont, myBrush, PtLeft, PtTop)
        End If


        'Affichache L2
        If L2 > 0.01 Then
            ' The right tick mirrors the left one, and its label starts at the tick.
            g.DrawLine(mypen, CSng(OriX + 0.2 * largeurPente), OriY + 2, CSng(OriX + 0.2 * largeurPente), OriY - 2)
            msg = (L2 * 100).ToString("##0")
            TailleText = g.MeasureString(msg, myFont)
            PtLeft = OriX + 0.2 * largeurPente
            PtTop = OriY - TailleText.Height
            g.DrawString(msg, myFont, myBrush, PtLeft, PtTop)
        End If

    End Sub

    ''' <summary>
    ''' Builds the whole drawing: title, transverse section on the left, longitudinal elevation on
    ''' the right (with reinforcement when Type_Acier is 2), then the schedule. red multiplies the
    ''' footing dimensions bx, by and h and the heading offsets.
    ''' </summary>
    Private Sub Dessin_semelle_2_pieux(ByVal g As Graphics, ByVal Support As Integer, ByVal largeur As Integer, ByVal Hauteur As Integer, ByVal red As Double)

        Dim mypen As New Pen(Color.Black, 1)
        Dim myFont As New Font("Times New Roman", 24)
        Dim largeurDessin, hauteurDessin As Integer
        Dim myBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim XT, YT As Single
        Dim Msg As String = String.Empty
        Dim TailleText As SizeF

        'Première ligne du dessin : Nom de l'échelle
        '-------------------------------------------
        With General.Semel
            ' The title line is "Semelle " followed by the footing's name.
            Msg = "Semelle " & .Nom
        End With

        ' Preset 3 uses a 0.1-wide pen and a 16-point title 5 units from the top; presets 1–2 use
        ' a bold 24-point title at 25. Each pen or font is disposed before being replaced.
        Select Case Support
            Case 1, 2
                mypen.Dispose()
                mypen = New Pen(Color.Black, 1)
                myFont.Dispose()
                myFont = New Font("Times New Roman", 24, FontStyle.Bold)
                YT = 25
            Case 3
                mypen.Dispose()
                mypen = New Pen(Color.Black, 0.1)
                myFont.Dispose()
                myFont = New Font("Times New Roman", 16, FontStyle.Bold)
                YT = 5
        End Select

        TailleText = g.MeasureString(Msg, myFont)
        ' Centres the title across the full width largeur.
        XT = (largeur - TailleText.Width) / 2
        g.DrawString(Msg, myFont, myBrush, XT, YT)

        'Calcul de la taille du tableau de nomenclature
        '----------------------------------------------
        Largeur_Tableau_Nomenclature(Support, largeur, largeurDessin, 0, 0, 0, 0, 0, 0, 0)

        'Deuxième ligne du dessin : Coupe transversale et semelle de coffrage
        '--------------------------------------------------------------------
        Select Case Support
            Case 1
                Dim centreX As Single
                With General.Semel
                    ' centreX is half of largeurDessin as it stands after the table-size call. The
                    ' left view is centred in the left half (centreX / 2) and the right view in
                    ' the right half (1.5 × centreX).
                    centreX = largeurDessin / 2
                    ' Left origin = centre of the left half minus half the scaled width bx.
                    largeurDessin = centreX / 2 - red * 0.5 * .bx
                    ' If that leaves less than 20 units of margin, red shrinks by 1 % per pass
                    ' until it fits, and the reduced red is used for every view. Example: centreX
                    ' 300, bx 3 and red 120 give 150 − 180 = −30; the loop stops once red is at
                    ' most about 86.7.
                    Do While largeurDessin < 20
                        red = red * 0.99
                        largeurDessin = centreX / 2 - red * 0.5 * .bx
                    Loop
                    ' Adds 40 units of space before the transverse section.
                    largeurDessin = largeurDessin + 40
                    ' hauteurDessin is the vertical middle plus half the scaled height h. Both
                    ' views receive it, so they sit on the same baseline.
                    hauteurDessin = Hauteur / 2 + red * .h / 2
                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 12, FontStyle.Regular)
                    Msg = "COUPE TRANSVERSALE"
                    TailleText = g.MeasureString(Msg, myFont)
                    ' The transverse heading is centred over the scaled width by, the width of
                    ' that section, even though the margin test above used bx.
                    XT = largeurDessin + red * .by / 2
                    XT = XT - TailleText.Width / 2
                    ' The heading sits above the footing's top edge (Hauteur / 2 − red·h / 2) by
                    ' the scaled Poto.amorce plus 0.2; CInt rounds it to whole units.
                    YT = CInt(Hauteur / 2 - red * (.h / 2 + Poto.amorce + 0.2))
                    g.DrawString(Msg, myFont, myBrush, XT, YT)


                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 9, FontStyle.Regular)
                    'Tracer la coupe transversale
                    Coupe_Transversale(g, Support, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red)

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 12, FontStyle.Regular)
                    Msg = "COUPE LONGITUDINALE"
                    TailleText = g.MeasureString(Msg, myFont)
                    ' The longitudinal heading is centred on 1.5 × centreX, the middle of the
                    ' right half.
                    XT = centreX + centreX / 2 - TailleText.Width / 2
                    YT = CInt(Hauteur / 2 - red * (.h / 2 + Poto.amorce + 0.2))
                    g.DrawString(Msg, myFont, myBrush, XT, YT)
                    'Décaler le point pour se placer sur la droite
                    largeurDessin = centreX + centreX / 2 - red * 0.5 * .bx

                    ' The drawing routines get a 9-point font, while headings use 12 point.
                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 9, FontStyle.Regular)
                    'Tracer l'élévation de la semelle et l'armature
                    Dessin_Semelle_Elevation(g, Support, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red)

                    ' The longitudinal reinforcement is drawn only for Type_Acier 2, with the full
                    ' sheet size passed along.
                    Select Case .Type_Acier
                        Case 1
                        Case 2
                            Armature_Vue_Longitudinale(g, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red, Support, largeur, Hauteur)
                    End Select
                End With
            ' Same layout and scale adjustment as preset 1; after both views, the Pyramide
            ' resource image is drawn at (10, 10).
            Case 2
                Dim centreX As Single
                With General.Semel
                    centreX = largeurDessin / 2
                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 12, FontStyle.Regular)
                    largeurDessin = centreX / 2 - red * 0.5 * .bx

                    Do While largeurDessin < 20
                        red = red * 0.99
                        largeurDessin = centreX / 2 - red * 0.5 * .bx
                    Loop
                    largeurDessin = largeurDessin + 40
                    hauteurDessin = Hauteur / 2 + red * .h / 2
                    Msg = "COUPE TRANSVERSALE"
                    TailleText = g.MeasureString(Msg, myFont)
                    XT = largeurDessin + red * .by / 2
                    XT = XT - TailleText.Width / 2
                    YT = CInt(Hauteur / 2 - red * (.h / 2 + Poto.amorce + 0.2))
                    g.DrawString(Msg, myFont, myBrush, XT, YT)

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 9, FontStyle.Regular)
                    'Tracer la coupe transversale
                    Coupe_Transversale(g, Support, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red)

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 12, FontStyle.Regular)
                    Msg = "COUPE LONGITUDINALE"
                    TailleText = g.MeasureString(Msg, myFont)
                    XT = centreX + centreX / 2 - TailleText.Width / 2
                    YT = CInt(Hauteur / 2 - red * (.h / 2 + Poto.amorce + 0.2))
                    g.DrawString(Msg, myFont, myBrush, XT, YT)
                    'Décaler le point pour se placer sur la droite
                    largeurDessin = centreX + centreX / 2 - red * 0.5 * .bx

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 9, FontStyle.Regular)
                    'Tracer l'élévation de la semelle et l'armature
                    Dessin_Semelle_Elevation(g, Support, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red)

                    Select Case .Type_Acier
                        Case 1
                        Case 2
                            Armature_Vue_Longitudinale(g, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red, Support, largeur, Hauteur)

                    End Select
                End With
                'Dessin des pyramides
                '--------------------
                g.DrawImage(My.Resources.Pyramide, 10, 10)

            ' Fixed layout with red left unchanged: transverse origin at x 20, baseline at 170,
            ' headings at y 65.
            Case 3
                largeurDessin = 20
                hauteurDessin = 170
                With General.Semel
                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 12, FontStyle.Regular)
                    Msg = "COUPE TRANSVERSALE"
                    TailleText = g.MeasureString(Msg, myFont)
                    XT = largeurDessin
                    YT = 65
                    g.DrawString(Msg, myFont, myBrush, XT, YT)

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 9, FontStyle.Regular)
                    'Tracer la coupe transversale
                    Coupe_Transversale(g, Support, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red)

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 12, FontStyle.Regular)
                    Msg = "COUPE LONGITUDINALE"
                    TailleText = g.MeasureString(Msg, myFont)
                    ' The longitudinal origin follows the transverse section plus a 35-unit gap,
                    ' and its heading is centred over red·bx. Example: red 50 and by 0.6 give 20 +
                    ' 30 + 35 = 85.
                    largeurDessin = largeurDessin + red * .by + 35
                    XT = largeurDessin + red * .bx / 2 - TailleText.Width / 2
                    YT = 65
                    g.DrawString(Msg, myFont, myBrush, XT, YT)

                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 9, FontStyle.Regular)
                    'Tracer l'élévation de la semelle et l'armature
                    Dessin_Semelle_Elevation(g, Support, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red)

                    Select Case .Type_Acier
                        Case 1
                        Case 2
                            Armature_Vue_Longitudinale(g, mypen, myBrush, myFont, largeurDessin, hauteurDessin, red, Support, largeur, Hauteur)

                    End Select

                End With
                'Dessin des pyramides
                '--------------------
                g.DrawImage(My.Resources.Pyramide, 5, 5)
        End Select

        ' The schedule is drawn last with the same Support and sheet size; the pen, font and brush
        ' created here are then released.
        Nomenclature_Semelle(g, Support, largeur, Hauteur)
        mypen.Dispose()
        myFont.Dispose()
        myBrush.Dispose()


    End Sub

End Module
