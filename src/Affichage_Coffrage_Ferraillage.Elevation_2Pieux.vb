' Draws the elevation view of a pile-cap footing on a Graphics surface: the footing outline, the
' embedded top of its piles or barrettes, the column stub above it, and dimension lines with
' labels. All geometry comes from the module-level Semel, Pieu, Barrette and Poto records, scaled
' by red from the origin (oriX, oriY), the footing's bottom-left corner. Line weight and offsets
' depend on Support.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing
Partial Module Affichage_Coffrage_Ferraillage
    Private Sub Dessin_Semelle_Elevation(g As Graphics, Support As Integer, mypen As Pen, myBrush As SolidBrush, myFont As Font,
                                       oriX As Single, oriY As Single, red As Double)
        Dim x1, x2, x3, x4, x5, x6, x7 As Single
        Dim y, y1, y2, y3, y4 As Single
        Dim modulo As Integer
        Dim dec As Integer
        Dim ep As Integer
        Dim pen As Pen = New Pen(Color.Black, 1)
        Dim Text As String = String.Empty
        Dim charWid As SizeF

        ' Support 1 or 2 gives a thick pen and large offsets, 3 a thin pen and small ones; any
        ' other value keeps the 1-pixel pen with modulo, dec and ep at 0.
        Select Case Support
            Case 1, 2
                pen.Dispose()
                pen = New Pen(Color.Black, 2)
                modulo = 15
                dec = 30
                ep = 4
            Case 3
                pen.Dispose()
                pen = New Pen(Color.Black, 0.2)
                modulo = 2
                dec = 4
                ep = 1
        End Select

        With Semel
            ' Screen Y grows downward, so the footing top is oriY minus the scaled height.
            x4 = oriX + red * .bx
            y4 = oriY - red * .h
            g.DrawLine(pen, oriX, oriY, oriX, y4)
            g.DrawLine(pen, x4, oriY, x4, y4)
            g.DrawLine(pen, oriX, y4, x4, y4)
            g.DrawLine(pen, oriX, oriY, x4, oriY)
            ' Width label in centimetres, e.g. bx = 2.4 gives "240".
            Text = (.bx * 100).ToString("#0")

            '   amorce
            Select Case .type
                ' The width dimension sits 0.2 below the anchorage depth, under the pile cut-off
                ' lines; if .type is not 1–4, y1 stays 0.
                Case 1, 2, 4 : y1 = oriY + red * (Pieu.amorce + 0.2)
                Case 3 : y1 = oriY + red * (Barrette.amorce + 0.2)
            End Select
            g.DrawLine(mypen, oriX, y1, x4, y1)
            g.DrawLine(mypen, oriX, y1 + ep, oriX, y1 - ep)
            g.DrawLine(mypen, x4, y1 + ep, x4, y1 - ep)
            charWid = g.MeasureString(Text, myFont)
            g.DrawString(Text, myFont, myBrush, (oriX + x4) / 2 - charWid.Width / 2, (y1 - charWid.Height))

            '   pieux
            Select Case .type
                Case 1
                    ' A single pile is centred: with bx = 1.2, Øpieu = 0.6 and red = 100, x1 =
                    ' oriX + 30 and x7 = oriX + 90; x2 stays 0 so the second pile is skipped
                    ' below.
                    x1 = oriX + red * (.bx - Pieu.Øpieu) / 2
                    x7 = x1 + red * Pieu.Øpieu
                    x2 = 0
                    x3 = 0
                    y1 = oriY + red * Pieu.amorce
                Case 2, 4
                    ' Two piles whose left faces are pieuLx apart, the pair centred: bx = 3, Øpieu
                    ' = 0.6, pieuLx = 1.8, red = 100 gives x1 = oriX + 30, x7 = oriX + 90, x2 =
                    ' oriX + 210, x3 = oriX + 270.
                    x1 = oriX + red * (.bx - Pieu.Øpieu - Pieu.pieuLx) / 2
                    x7 = x1 + red * Pieu.Øpieu
                    x2 = x1 + red * Pieu.pieuLx
                    x3 = x2 + red * Pieu.Øpieu
                    y1 = oriY + red * Pieu.amorce
                Case 3
                    x1 = oriX + red * (.bx - Barrette.Bar_x - Barrette.Bar_L) / 2
                    x7 = x1 + red * Barrette.Bar_x
                    x2 = x1 + red * Barrette.Bar_L
                    x3 = x2 + red * Barrette.Bar_x
                    y1 = oriY + red * Barrette.amorce
            End Select

            g.DrawLine(pen, x1, oriY, x1, y1)
            g.DrawLine(pen, x7, oriY, x7, y1)

            ' Dash-dot break lines, extended by modulo past each face, mark where the piles are
            ' cut off.
            mypen.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(mypen, x1 - modulo, y1, x7 + modulo, y1)


            ' Only the single-pile case leaves x2 at 0, so this draws the second pile for the
            ' other types.
            If x2 > 1.0E-05 Then
                g.DrawLine(pen, x2, oriY, x2, y1)
                g.DrawLine(pen, x3, oriY, x3, y1)
                g.DrawLine(mypen, x2 - modulo, y1, x3 + modulo, y1)
            End If

            ' mypen belongs to the caller, so its DashStyle is set back to Solid after each dashed
            ' use.
            mypen.DashStyle = Drawing2D.DashStyle.Solid

            If .type = 3 Then
                ' The size label is placed at 80% of the anchorage depth below the footing.
                y2 = oriY + red * 8 * Barrette.amorce / 10
                Text = "Barrette : " & (Barrette.Bar_x * 100).ToString("#0") & " x " & (Barrette.Bar_y * 100).ToString("#0")
            Else
                y2 = oriY + red * 8 * Pieu.amorce / 10
                Text = "Ø pieu: " & (Pieu.Øpieu * 100).ToString("#0")
            End If
            charWid = g.MeasureString(Text, myFont)
            ' The leader runs dec plus the text width past the right face so the label sits on it;
            ' slashes tick each face.
            g.DrawLine(mypen, x1, y2, x7 + dec + charWid.Width, y2)
            g.DrawLine(mypen, x1 - 4, y2 + 4, x1 + 4, y2 - 4)
            g.DrawLine(mypen, x7 - 4, y2 + 4, x7 + 4, y2 - 4)
            g.DrawString(Text, myFont, myBrush, x7 + dec, y2)

            '   poteau
            x1 = oriX + red * (.bx - Poto.px) / 2
            x2 = x1 + red * Poto.px
            y4 = oriY - red * .h
            y1 = oriY - red * (.h + Poto.amorce)

            g.DrawLine(pen, x1, y4, x1, y1)
            g.DrawLine(pen, x2, y4, x2, y1)
            mypen.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(mypen, x1 - modulo, y1, x2 + modulo, y1)
            mypen.DashStyle = Drawing2D.DashStyle.Solid

            y2 = oriY - red * (.h + Poto.amorce / 2)

            ' If CoffragePoteau is not 1–3, Text keeps the previous pile label.
            Select Case Poto.CoffragePoteau
                Case 1 ' poteau carré
                    Text = "poteau carré: " & (Poto.px * 100).ToString("#0") & " x " & (Poto.py * 100).ToString("#0")
                Case 2 ' poteau rectangulaire
                    Text = "poteau rectangulaire: " & (Poto.px * 100).ToString("#0") & " x " & (Poto.py * 100).ToString("#0")
                Case 3 ' poteau circulaire
                    Text = "poteau circulaire diamètre: " & (Poto.px * 100).ToString("#0")
            End Select

            charWid = g.MeasureString(Text, myFont)
            g.DrawLine(mypen, x1, y2, x2 + dec + charWid.Width, y2)
            g.DrawLine(mypen, x1 - 4, y2 + 4, x1 + 4, y2 - 4)
            g.DrawLine(mypen, x2 - 4, y2 + 4, x2 + 4, y2 - 4)
            g.DrawString(Text, myFont, myBrush, x2 + dec, y2 - charWid.Height)

            '   hauteur semelle
            y4 = oriY - red * .h
            ' Height dimension 1.5 × dec left of the footing, e.g. 45 px when dec = 30.
            x1 = oriX - 1.5 * dec
            g.DrawLine(mypen, x1, oriY, x1, y4)
            g.DrawLine(mypen, x1 - ep, oriY, x1 + ep, oriY)
            g.DrawLine(mypen, x1 - ep, y4, x1 + ep, y4)
            Text = (.h * 100).ToString("#0")
            charWid = g.MeasureString(Text, myFont)
            g.DrawString(Text, myFont, myBrush, x1 - charWid.Width, (oriY + y4) / 2 + charWid.Height / 2)

        End With
        ' Only the local pen is disposed; mypen, myBrush and myFont stay with the caller.
        pen.Dispose()
    End Sub
End Module
