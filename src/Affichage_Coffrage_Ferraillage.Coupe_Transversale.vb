' Draws a transverse section of a footing onto a GDI+ surface: the concrete outline with its
' width, the piles or barrettes below and the column stub above with labelled leaders, then the
' reinforcement (lower and upper bar layers, the rounded stirrup, intermediate ties, horizontal
' frame bars and parallel bars), and finally blue dimension chains and numbered callouts. All
' geometry comes from the module-level objects Semel, Poto, Pieu and Barrette, multiplied by the
' scale red and offset from (oriX, oriY), the bottom-left corner of the section, with y decreasing
' upward. Support picks one of two size presets (1 and 2 versus 3) for pen widths, tick sizes and
' pixel offsets. The caller's pen has its DashStyle changed and set back to Solid, and the method
' creates, swaps and disposes its own pens, fonts and brushes as it goes.
Imports System.Drawing.Imaging

Partial Module Affichage_Coffrage_Ferraillage

    ''' <summary>
    ''' Support values 1 and 2 share the large preset and 3 the small one; any other value leaves
    ''' the preset sizes, c_barre and the corner arc boxes at zero, so the drawing collapses to
    ''' lines and zero-size shapes.
    ''' </summary>
    Private Sub Coupe_Transversale(ByVal g As Graphics, ByVal Support As Integer, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByVal oriX As Single, ByVal oriY As Single, ByVal red As Double)
        Dim xt, x2, oriX1 As Single
        Dim dx, dy, xcx, x1, y1, b1, h1, l1, c1, espace, oriY1 As Single, nb_index As Integer, libellé As String = String.Empty
        Dim c_barre As Double
        ' espF1 is the gap between a member's right face and its label, espF2 is the half-length
        ' of a tick mark, and nB_Espace is first the overhang of axis lines, later reused as the
        ' size of small bar marks.
        Dim myAiguillage, espF1, espF2, nB_Espace, ssAcad As Integer
        Dim r1, r2, dim1 As SizeF
        Dim x As Single
        Dim lx, ly As Single
        ' mypen2 draws the concrete outlines (footing, piles, column) and is disposed at the end
        ' of the method.
        Dim mypen2 As New Pen(Color.Black, 1)

        ' First preset, used for outlines, ticks and leaders; the reinforcement section further
        ' down applies a second preset.
        Select Case Support
            Case 1, 2
                mypen2.Width = 2
                nB_Espace = 15
                espF1 = 30
                espF2 = 4

            Case 3
                mypen2.Width = 0.2F
                nB_Espace = 2
                espF1 = 4
                espF2 = 1
        End Select

        '****************************************************
        '****************** Semelle *************************
        '****************************************************
        With Semel

            '************  les dimensions x sont indiquées *****************

            x1 = oriX + red * .by : y1 = oriY - red * .h
            ' Width is shown multiplied by 100 and rounded to a whole number by "#0".
            libellé = (.by * 100).ToString("#0")
            g.DrawLine(mypen2, oriX, oriY, oriX, y1)
            g.DrawLine(mypen2, x1, oriY, x1, y1)
            g.DrawLine(mypen2, oriX, y1, x1, y1)
            g.DrawLine(mypen2, oriX, oriY, x1, oriY)
            ' dx serves here as a y coordinate: the width dimension line sits one fifth of the
            ' column amorce above the top face, e.g. h = 1, amorce = 0.5, red = 100 gives dx =
            ' oriY - 110.
            dx = oriY - red * (.h + Poto.amorce / 5)
            g.DrawLine(mypen, oriX, dx, x1, dx)
            ' Slashes through each end of the dimension line, followed by short vertical ticks on
            ' the same ends.
            g.DrawLine(mypen, oriX - espF2, dx + espF2, oriX + espF2, dx - espF2)
            g.DrawLine(mypen, x1 - espF2, dx + espF2, x1 + espF2, dx - espF2)
            g.DrawLine(mypen, oriX, dx + espF2, oriX, dx - espF2)
            g.DrawLine(mypen, x1, dx + espF2, x1, dx - espF2)
            r1 = g.MeasureString(libellé, myFont)
            ' Label centred horizontally on the dimension line, with its bottom edge resting on
            ' the line.
            g.DrawString(libellé, myFont, myBrush, (oriX + x1) / 2 - r1.Width / 2, dx - r1.Height)
            ' Types 2 and 4 take their size from Pieu and type 3 from Barrette; the member is
            ' centred under the footing, e.g. by = 1.2, Øpieu = 0.6, red = 100 gives xt = oriX +
            ' 30 and x = oriX + 90, with dy drawn downward by amorce. Other type values set none
            ' of xt, x or dy.
            Select Case .type
                Case 2   '****************** semelle sur pieux *************************
                    xt = oriX + red * (.by - Pieu.Øpieu) / 2
                    x = xt + red * Pieu.Øpieu
                    dy = oriY + red * Pieu.amorce
                Case 3      '************ semelle sur barrettes********************************
                    xt = oriX + red * (.by - Barrette.Bar_y) / 2
                    x = xt + red * Barrette.Bar_y
                    dy = oriY + red * Barrette.amorce
                Case 4   '****************** semelle sur pieux *************************
                    ' Two piles: the pair spans Øpieu + pieuLy and is centred, pieuLy being the
                    ' distance between their left faces, so the second pile runs from xcx to x2.
                    xt = oriX + red * (.by - Pieu.Øpieu - Pieu.pieuLy) / 2
                    x = xt + red * Pieu.Øpieu
                    xcx = xt + red * Pieu.pieuLy
                    x2 = xcx + red * Pieu.Øpieu
                    dy = oriY + red * Pieu.amorce
            End Select
            ' Member sides go from the footing bottom down to dy, then a dash-dot axis line
            ' extends nB_Espace beyond each side.
            g.DrawLine(mypen2, xt, oriY, xt, dy)
            g.DrawLine(mypen2, x, oriY, x, dy)
            mypen.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(mypen, xt - nB_Espace, dy, x + nB_Espace, dy)
            ' xcx is still zero from its declaration unless type 4 set it, so this test detects
            ' the second pile.
            If xcx > 0.00001 Then
                g.DrawLine(mypen2, xcx, oriY, xcx, dy)
                g.DrawLine(mypen2, x2, oriY, x2, dy)
                g.DrawLine(mypen, xcx - nB_Espace, dy, x2 + nB_Espace, dy)
            End If
            'draw flèche
            mypen.DashStyle = Drawing2D.DashStyle.Solid
            ' The leader sits at 90% of the amorce below the footing and the label text switches
            ' between barrette size and pile diameter, both shown ×100.
            If .type = 3 Then
                y1 = oriY + red * Barrette.amorce * 0.9
                libellé = "Barrette : " & (Barrette.Bar_x * 100).ToString("#0") & " x " & (Barrette.Bar_y * 100).ToString("#0")
            Else
                y1 = oriY + red * Pieu.amorce * 0.9
                libellé = "Ø pieu: " & (Pieu.Øpieu * 100).ToString("#0")
            End If
            r2 = g.MeasureString(libellé, myFont)
            ' Leader runs from the left face past the right face by espF1 plus the label width, so
            ' the text drawn at x + espF1 fits above it; slashes mark both faces.
            g.DrawLine(mypen, xt, y1, x + espF1 + r2.Width, y1)
            g.DrawLine(mypen, xt - espF2, y1 + espF2, xt + espF2, y1 - espF2)
            g.DrawLine(mypen, x - espF2, y1 + espF2, x + espF2, y1 - espF2)
            g.DrawString(libellé, myFont, myBrush, x + espF1, y1 - r2.Height)
            '****************** poteau *************************
            xt = oriX + red * (.by - Poto.py) / 2
            x = xt + red * Poto.py
            y1 = oriY - red * .h
            dy = oriY - red * (.h + Poto.amorce)
            g.DrawLine(mypen2, xt, y1, xt, dy)
            g.DrawLine(mypen2, x, y1, x, dy)
            mypen.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(mypen, xt - nB_Espace, dy, x + nB_Espace, dy)
            'draw flèche
            mypen.DashStyle = Drawing2D.DashStyle.Solid
            ' Column leader is placed at half the stub height, using the same layout as the pile
            ' leader above.
            y1 = oriY - red * (.h + Poto.amorce / 2)
            ' CoffragePoteau 1 and 2 show px × py and 3 shows only px as a diameter; any other
            ' value keeps the previous label text.
            Select Case Poto.CoffragePoteau
                Case 1
                    libellé = "poteau carré: " & (Poto.px * 100).ToString("#0") & " x " & (Poto.py * 100).ToString("#0")
                Case 2
                    libellé = "poteau rectangulaire: " & (Poto.px * 100).ToString("#0") & " x " & (Poto.py * 100).ToString("#0")
                Case 3
                    libellé = "poteau circulaire diamètre: " & (Poto.px * 100).ToString("#0")
            End Select
            r2 = g.MeasureString(libellé, myFont)
            g.DrawLine(mypen, xt, y1, x + espF1 + r2.Width, y1)
            g.DrawLine(mypen, xt - espF2, y1 + espF2, xt + espF2, y1 - espF2)
            g.DrawLine(mypen, x - espF2, y1 + espF2, x + espF2, y1 - espF2)
            g.DrawString(libellé, myFont, myBrush, x + espF1, y1 - r2.Height)

            ' Second preset for reinforcement: c_barre turns a bar diameter into a drawn diameter
            ' (1.6 × red for Support 1 and 2, so bars look larger than true scale, and red for 3).
            ' Support 1 and 3 switch to a new black pen here, while Support 2 keeps the caller's
            ' pen.
            Select Case Support
                Case 1

                    mypen = New Pen(Color.Black, 1)
                    c_barre = 1.6 * red
                    nB_Espace = 4
                Case 2

                    c_barre = 1.6 * red
                    nB_Espace = 4
                Case 3

                    mypen = New Pen(Color.Black, 0.1)
                    c_barre = red
                    nB_Espace = 1
            End Select

            '*************************************************************
            '**************** Ferraillage ********************************
            '*************************************************************

            '************ lit inférieur *************************************

            c1 = CSng(.LitInf(0).ØHA * c_barre)
            y1 = oriY - CSng((.enrInf + .CadreHA.ØHA) * red)
            x1 = CSng(oriX + (.by - .enrLat - .CadreHA.ØHA) * red)
            g.DrawEllipse(mypen, x1, y1, -c1, -c1)
            x1 = CSng(oriX + (.enrLat + .CadreHA.ØHA) * red)
            g.DrawEllipse(mypen, x1, y1, c1, -c1)
            x1 = CSng(oriX + (.enrLat + .CadreHA.ØHA) * red + .LitInf(0).ØHA / 2 * red)
            If (.LitInf(0).nbar > 2) Then
                nb_index = .LitInf(0).nbar - 1
                ' nbar bars give nbar - 1 gaps between the centres of the outermost bars, e.g. by
                ' = 1.0, enrLat = 0.05, stirrup Ø 0.01, bar Ø 0.02, nbar = 5 gives (1.0 - 0.1 -
                ' 0.02 - 0.02) / 4 = 0.215.
                espace = CSng((.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA) / nb_index)
                ' Only the nbar - 2 inner bars are drawn here, stepping from the first bar centre
                ' and centring each circle on x1; with nbar of 2 or fewer only the two corner bars
                ' appear.
                For i = 1 To nb_index - 1
                    x1 = CSng(x1 + red * espace)
                    g.DrawEllipse(mypen, x1 - c1 / 2, y1, c1, -c1)
                Next
            End If

            '************ lit supérieur *************************************

            y1 = CSng(oriY - (.h - .CadreHA.ØHA - .enrInf) * red)             'position en hauteur du lit supérieur
            c1 = CSng(.LitSup(0).ØHA * c_barre)                             'dimension des barres tramées
            x1 = CSng(oriX + (.by - .CadreHA.ØHA - .enrLat) * red)             'recherche de la première position en largeur
            ' Upper bars are filled rather than outlined, which tells them apart from the lower
            ' layer; spacing uses the same gap rule as the lower layer with the LitSup diameter.
            g.FillEllipse(myBrush, x1, y1, -c1, c1)
            x1 = CSng(oriX + (.enrLat + .CadreHA.ØHA) * red)
            g.FillEllipse(myBrush, x1, y1, c1, c1)
            x1 = CSng(oriX + (.enrLat + .CadreHA.ØHA + .LitSup(0).ØHA / 2) * red)
            If (.LitSup(0).nbar > 2) Then
                nb_index = .LitSup(0).nbar - 1
                espace = CSng((.by - 2 * .CadreHA.ØHA - 2 * .enrLat - .LitSup(0).ØHA) / nb_index)
                For i = 1 To nb_index - 1
                    x1 = CSng(x1 + red * espace)
                    g.FillEllipse(myBrush, x1 - c1 / 2, y1, c1, c1)
                Next
            End If


            '************** cadre linéaire *****************************
            x1 = CSng(oriX + red * .enrLat - 1)
            xcx = CSng(oriX + red * (.by - .enrLat) + 1)
            y1 = CSng(oriY - red * .enrInf + 1)         'position en hauteur de l'enrobage bas
            dy = CSng(oriY - red * (.h - .enrInf) - 1)  'position en hauteur de l'enrobage haut
            'cadre en partant haut gauche vers bas gauche

            lx = 90
            ly = 90
            Select Case Support
                Case 1, 2
                    oriX1 = x1
                    oriY1 = y1 - 20
                    b1 = 20
                    h1 = 20
                Case 3
                    oriX1 = x1
                    oriY1 = y1 - 3
                    b1 = 3
                    h1 = 3
            End Select

            g.DrawArc(mypen, oriX1, oriY1, b1, h1, lx, ly)     'dessin du cadre
            'cadre en partant haut droit vers bas droit
            lx = 0
            ly = 90
            Select Case Support
                Case 1, 2
                    oriX1 = xcx - 20
                    oriY1 = y1 - 20
                    b1 = 20
                    h1 = 20
                Case 3
                    oriX1 = xcx - 3
                    oriY1 = y1 - 3
                    b1 = 3
                    h1 = 3
            End Select

            g.DrawArc(mypen, oriX1, oriY1, b1, h1, lx, ly)     'dessin du cadre

            ' Start 180, sweep 90 in a box starting at the top cover line dy rounds the top-left
            ' corner.
            lx = 180
            ly = 90
            Select Case Support
                Case 1, 2
                    oriX1 = x1
                    oriY1 = dy
                    b1 = 20
                    h1 = 20
                Case 3
                    oriX1 = x1
                    oriY1 = dy
                    b1 = 3
                    h1 = 3
            End Select

            g.DrawArc(mypen, oriX1, oriY1, b1, h1, lx, ly)          'dessin du cadre
            ' Start 270, sweep 90 rounds the top-right corner, which completes the four arcs that
            ' the straight sides below join.
            lx = 270
            ly = 90
            Select Case Support
                Case 1, 2
                    oriX1 = xcx - 20
                    oriY1 = dy
                    b1 = 20
                    h1 = 20
                Case 3
                    oriX1 = xcx - 3
                    oriY1 = dy
                    b1 = 3
                    h1 = 3
            End Select

            g.DrawArc(mypen, oriX1, oriY1, b1, h1, lx, ly)     'dessin du cadre
            ' Straight sides are shortened by half the arc box (10 or 1.5) at each end so they
            ' meet the arc ends.
            Select Case Support
                Case 1, 2
                    g.DrawLine(mypen, x1, y1 - 10, x1, dy + 10)         'dessin de la verticale gauche
                    g.DrawLine(mypen, xcx, y1 - 10, xcx, dy + 10)       'dessin de la verticale droite
                    g.DrawLine(mypen, x1 + 10, y1, xcx - 10, y1)       'dessin bas du cadre
                    g.DrawLine(mypen, x1 + 10, dy, xcx - 10, dy)       'dessin haute du cadre
                    ' Two hook lines leave the top-right corner at 45 degrees, each offset red ×
                    ' 0.07 × cos 45° on both axes, e.g. red = 100 gives about 4.95 px.
                    g.DrawLine(mypen, xcx - 10, dy, CSng(xcx - 10 - red * 0.07 * Math.Cos(45 * Math.PI / 180)), CSng(dy + red * 0.07 * Math.Cos(45 * Math.PI / 180)))
                    g.DrawLine(mypen, xcx, dy + 10, CSng(xcx - red * 0.07 * Math.Cos(45 * Math.PI / 180)), CSng(dy + 10 + red * 0.07 * Math.Cos(45 * Math.PI / 180)))
                Case 3
                    g.DrawLine(mypen, x1, CSng(y1 - 1.5), x1, CSng(dy + 1.5))       'dessin de la verticale gauche
                    g.DrawLine(mypen, xcx, CSng(y1 - 1.5), xcx, CSng(dy + 1.5))     'dessin de la verticale droite
                    g.DrawLine(mypen, CSng(x1 + 1.5), y1, CSng(xcx - 1.5), y1)     'dessin bas du cadre
                    g.DrawLine(mypen, CSng(x1 + 1.5), dy, CSng(xcx - 1.5), dy)     'dessin haute du cadre
                    g.DrawLine(mypen, CSng(xcx - 1.5), dy, CSng(xcx - 1.5 - red * 0.07 * Math.Cos(45 * Math.PI / 180)), CSng(dy + red * 0.07 * Math.Cos(45 * Math.PI / 180)))
                    g.DrawLine(mypen, xcx, CSng(dy + 1.5), CSng(xcx - red * 0.07 * Math.Cos(45 * Math.PI / 180)), CSng(dy + 1.5 + red * 0.07 * Math.Cos(45 * Math.PI / 180)))
            End Select

            '************ Cadres fermés intermédiaires *********************************
            Dim y_inf, y_sup, B_mil As Single
            ' Cadre_Modele 1 adds nepingleY ties, tie i placed at i / (nepingleY + 1) of the span
            ' between the outermost bar centres of each layer; e.g. nepingleY = 1 puts a single
            ' tie at mid-span.
            If .Cadre_Modele = 1 Then
                myAiguillage = .CadreHA.nepingleY + 1
                y_sup = CSng(.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitSup(0).ØHA)
                y_inf = CSng(.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA)

                For i = 1 To .CadreHA.nepingleY
                    ' c1 and B_mil are drawn radii of the upper and lower bars; shifting the ends
                    ' by a radius makes the diagonal meet the bar edges instead of their corners.
                    c1 = c_barre * .LitSup(0).ØHA / 2       'diamètre en tenant compte l'échelle
                    x1 = CSng(oriX + red * (.enrLat + .CadreHA.ØHA + .LitSup(0).ØHA / 2) + red * (i * y_sup / myAiguillage))
                    x1 = x1 - c1
                    y1 = CSng(oriY - red * (.h - .enrInf - .CadreHA.ØHA))
                    y1 = y1 + c1
                    B_mil = c_barre * .LitInf(0).ØHA / 2       'diamètre en tenant compte l'échelle
                    xcx = CSng(oriX + red * (.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2) + red * (i * y_inf / myAiguillage))
                    xcx = xcx - B_mil
                    dy = CSng(oriY - red * (.enrInf + .CadreHA.ØHA))
                    dy = dy - B_mil
                    g.DrawLine(mypen, x1, y1, xcx, dy)
                    ' dx keeps the lower end of the tie for the leader line drawn below.
                    dx = xcx
                    ' Ends move one diameter across each bar and get hooks five times the larger
                    ' radius long, pointing down from the upper bar and up from the lower bar.
                    x1 = x1 + 2 * c1
                    If B_mil > c1 Then c1 = B_mil
                    l1 = y1 + 5 * c1
                    g.DrawLine(mypen, x1, y1, x1, l1)
                    xcx = xcx + 2 * B_mil
                    l1 = dy - 5 * c1
                    g.DrawLine(mypen, xcx, dy, xcx, l1)
                    dy = oriY - red * .by / 2.5
                    Select Case Support
                        Case 1
                            dy = dy - 25
                            g.DrawLine(mypen, oriX - 10, dy, dx, dy)
                            g.DrawLine(mypen, dx - 2, dy - 2, dx + 2, dy + 2)
                        Case 2
                            dy = dy - 25
                            g.DrawLine(mypen, oriX - 10, dy, dx, dy)
                            g.DrawLine(mypen, dx - 2, dy - 2, dx + 2, dy + 2)
                        Case 3
                            dy = dy - 5
                            g.DrawLine(mypen, oriX - 5, dy, dx, dy)
                            g.DrawLine(mypen, dx - 1, dy - 1, dx + 1, dy + 1)
                    End Select
                Next
            End If

            '**************** ferraillage Cadre inférieur ******************

            If .CadreHA_H.nAt > 0 Then
                x1 = CSng(oriX + red * (.enrLat + .CadreHA.ØHA))
                xcx = CSng(oriX + red * (.by - .enrLat - .CadreHA.ØHA) - nB_Espace)
                y1 = CSng(oriY - red * .CadreHA_H.st(0))
                g.DrawEllipse(mypen, x1 - nB_Espace, y1 - nB_Espace, nB_Espace, nB_Espace)
                g.DrawEllipse(mypen, xcx, y1 - nB_Espace, nB_Espace, nB_Espace)
                ' At each level a small circle of size nB_Espace sits just inside each stirrup
                ' side; xcx was already reduced by nB_Espace so the right circle stays inside.
                For i = 1 To .CadreHA_H.st.Count - 1
                    y1 = CSng(y1 - red * .CadreHA_H.st(i))
                    g.DrawEllipse(mypen, x1 - nB_Espace, y1 - nB_Espace, nB_Espace, nB_Espace)
                    g.DrawEllipse(mypen, xcx, y1 - nB_Espace, nB_Espace, nB_Espace)
                Next
            End If

            '******************* Ferraillage parallèle ***************************
            If .SecondaireTransHA.nAt > 0 Then
                x1 = CSng(oriX + red * (.enrLat + .CadreHA.ØHA))
                xcx = CSng(oriX + red * (.by - .enrLat - .CadreHA.ØHA) - nB_Espace)
                Dim Myint As Integer
                ' Equal count: every level gets a bar, accumulating st(i - 1) starting from oriY.
                If (.SecondaireTransHA.nepingleY = .CadreHA_H.st.Count) Then
                    y1 = oriY
                    For i = 1 To .CadreHA_H.st.Count
                        y1 = CSng(y1 - red * .CadreHA_H.st(i - 1))
                        dy = y1 - nB_Espace
                        g.DrawLine(mypen, x1, dy, x1 + nB_Espace, dy)
                        g.DrawLine(mypen, xcx, dy, xcx - nB_Espace, dy)
                        g.DrawLine(mypen, x1, y1, xcx, y1)
                    Next
                ElseIf (.SecondaireTransHA.nepingleY = .CadreHA_H.st.Count - 1) Then
                    y1 = CSng(oriY - red * .CadreHA_H.st(0))
                    For i = 1 To .CadreHA_H.st.Count - 1
                        y1 = CSng(y1 - red * .CadreHA_H.st(i))
                        dy = y1 - nB_Espace
                        g.DrawLine(mypen, x1, dy, x1 + nB_Espace, dy)
                        g.DrawLine(mypen, xcx, dy, xcx - nB_Espace, dy)
                        g.DrawLine(mypen, x1, y1, xcx, y1)
                    Next
                ElseIf (.SecondaireTransHA.nepingleY = .CadreHA_H.st.Count - 2) Then
                    y1 = CSng(oriY - red * .CadreHA_H.st(0))
                    For i = 1 To .CadreHA_H.st.Count - 2
                        y1 = CSng(y1 - red * .CadreHA_H.st(i))
                        dy = y1 - nB_Espace
                        g.DrawLine(mypen, x1, dy, x1 + nB_Espace, dy)
                        g.DrawLine(mypen, xcx, dy, xcx - nB_Espace, dy)
                        g.DrawLine(mypen, x1, y1, xcx, y1)
                    Next
                ElseIf (.SecondaireTransHA.nepingleY = 1) Then
                    Myint = CInt(Math.Truncate(.SecondaireTransHA.nAt / 2))
                    y1 = CSng(oriY - red * .CadreHA_H.st(0))
                    If Myint > 1 Then
                        For i = 1 To Myint - 1
                            y1 = CSng(y1 - red * .CadreHA_H.st(i))
                        Next
                    End If
                    dy = y1 - nB_Espace
                    g.DrawLine(mypen, x1, dy, x1 + nB_Espace, dy)
                    g.DrawLine(mypen, xcx, dy, xcx - nB_Espace, dy)
                    g.DrawLine(mypen, x1, y1, xcx, y1)
                ElseIf (.CadreHA_H.st.Count Mod .SecondaireTransHA.nepingleY = 0) Then
                    y1 = CSng(oriY - red * .CadreHA_H.st(0))
                    For i = 1 To .SecondaireTransHA.nepingleY
                        Myint = 2 * i
                        y1 = CSng(y1 - red * .CadreHA_H.st(Myint - 1))
                        dy = y1 - nB_Espace
                        g.DrawLine(mypen, x1, dy, x1 + 2 * nB_Espace, dy)
                        g.DrawLine(mypen, xcx, dy, xcx - 2 * nB_Espace, dy)
                        g.DrawLine(mypen, x1, y1, xcx, y1)
                        If Myint < .CadreHA_H.st.Count Then y1 = CSng(y1 - red * .CadreHA_H.st(Myint))
                    Next
                    ' Undoes the last extra step when one was taken, so y1 ends on the last bar
                    ' drawn, where the dotted leader starts.
                    If Myint < .CadreHA_H.st.Count Then y1 = CSng(y1 + red * .CadreHA_H.st(Myint))
                Else
                    ' Remaining case: bars on levels 2 through nepingleY + 1.
                    y1 = CSng(oriY - red * .CadreHA_H.st(0))
                    For i = 1 To .SecondaireTransHA.nepingleY
                        y1 = CSng(y1 - red * .CadreHA_H.st(i))
                        dy = y1 - nB_Espace
                        g.DrawLine(mypen, x1, dy, x1 + nB_Espace, dy)
                        g.DrawLine(mypen, xcx, dy, xcx - nB_Espace, dy)
                        g.DrawLine(mypen, x1, y1, xcx, y1)
                    Next
                End If
                ' Dotted leader rises 2 × nB_Espace from the last bar, then runs right to 3 ×
                ' nB_Espace beyond the section's right face, where the callout circle is drawn.
                mypen.DashStyle = Drawing2D.DashStyle.Dot
                dy = CSng(y1 - 2 * nB_Espace)
                x1 = CSng(oriX + red * .by + 3 * nB_Espace)
                xcx = CSng(xcx - 3 * nB_Espace)
                g.DrawLine(mypen, xcx, y1, xcx, dy)
                g.DrawLine(mypen, x1, dy, xcx, dy)
                mypen.DashStyle = Drawing2D.DashStyle.Solid
                ' Callout number counts bar layers, the Ha_Construct bars when present, 2 or 1 for
                ' the stirrup model and 1 for the frame bars, then adds 1; e.g. one layer each, no
                ' Ha_Construct, Cadre_Modele 1 and frame bars present give 5, shown as 6.
                ssAcad = .LitInf.Count + .LitSup.Count

                If .Ha_Construct.nbar > 0 Then ssAcad += 1

                If (.Cadre_Modele < 3) Then
                    ssAcad += 2
                Else
                    ssAcad += 1
                End If

                If (.CadreHA_H.nAt >= 1) Then ssAcad += 1
                libellé = (ssAcad + 1).ToString
                dim1 = g.MeasureString(libellé, myFont)
                ' The circle is 1.5 times the larger text dimension so one- and two-digit numbers
                ' fit.
                h1 = CSng(Math.Max(dim1.Height, dim1.Width))
                g.DrawEllipse(mypen, x1, dy - h1, CSng(1.5 * h1), CSng(1.5 * h1))
                g.DrawString(libellé, myFont, myBrush, x1 + dim1.Width / 2, dy - dim1.Height / 2)
            End If
            ' Dimension annotations switch to a new blue brush and font; both are objects of this
            ' method, disposed before the end.
            myFont = New Font("Times New Roman", 9, FontStyle.Regular)
            myBrush = New SolidBrush(Color.Blue)

            libellé = Format(.h * 100, "###")
            dim1 = g.MeasureString(libellé, myFont)
            ' Height dimension sits 10 px left of the section with ±4 (±2) ticks, and its text is
            ' right-aligned before the line and centred at mid-height. Support 1 and 3 dispose the
            ' pen created in the reinforcement preset before making a blue one.
            Select Case Support
                Case 1
                    mypen.Dispose()
                    mypen = New Pen(Color.Blue, 1)
                    x1 = CSng(oriX - 10)
                    dy = oriY
                    y1 = CSng(oriY - red * .h)
                    g.DrawLine(mypen, x1, dy, x1, y1)                  'total verticale de la hauteur de la semelle
                    g.DrawLine(mypen, x1 - 4, dy, x1 + 4, dy)           'petit trat vertical bas
                    g.DrawLine(mypen, x1 - 4, y1, x1 + 4, y1)           'petit trat vertical haut
                    dim1 = g.MeasureString(libellé, myFont)             'SizeF
                    x1 = CSng(x1 - dim1.Width - 2)
                    dy = CSng(oriY - red * .h / 2 - dim1.Height / 2)
                Case 2
                    ' Support 2 swaps in the blue pen without disposing the previous one, which is
                    ' still the caller's pen.
                    mypen = New Pen(Color.Blue, 1)
                    x1 = CSng(oriX - 10)
                    dy = oriY
                    y1 = CSng(oriY - red * .h)
                    g.DrawLine(mypen, x1, dy, x1, y1)                  'total verticale de la hauteur de la semelle
                    g.DrawLine(mypen, x1 - 4, dy, x1 + 4, dy)           'petit trat vertical bas
                    g.DrawLine(mypen, x1 - 4, y1, x1 + 4, y1)           'petit trat vertical haut
                    dim1 = g.MeasureString(libellé, myFont)             'SizeF
                    x1 = CSng(x1 - dim1.Width - 2)
                    dy = CSng(oriY - red * .h / 2 - dim1.Height / 2)
                Case 3
                    mypen.Dispose()
                    mypen = New Pen(Color.Blue, 0.1)
                    x1 = CSng(oriX - 10)
                    dy = oriY
                    y1 = CSng(oriY - red * .h)
                    g.DrawLine(mypen, x1, dy, x1, y1)                  'total verticale de la hauteur de la semelle
                    g.DrawLine(mypen, x1 - 2, dy, x1 + 2, dy)           'petit trat vertical bas
                    g.DrawLine(mypen, x1 - 2, y1, x1 + 2, y1)           'petit trat vertical haut
                    dim1 = g.MeasureString(libellé, myFont)             'SizeF
                    x1 = CSng(x1 - dim1.Width - 1)
                    dy = CSng(oriY - red * .h / 2 - dim1.Height / 2)
            End Select
            g.DrawString(libellé, myFont, myBrush, x1, dy)               'message "h"
            libellé = Format(.by * 100, "###")
            dim1 = g.MeasureString(libellé, myFont)                        'SizeF
            x1 = oriX
            xcx = CSng(oriX + red * .by)
            ' Width dimension sits 26 px (8 px) below the bottom face, with its label centred just
            ' under the line.
            Select Case Support
                Case 1, 2

                    dy = CSng(oriY + 26)

                    g.DrawLine(mypen, x1, dy, xcx, dy)                   'trait horizontale de la longueur de la base 

                    g.DrawLine(mypen, x1, dy - 4, x1, dy + 4)           'petit trat vertical gauche
                    g.DrawLine(mypen, xcx, dy - 4, xcx, dy + 4)         'petit trat vertical droite
                    x1 = CSng(oriX + red * .by / 2 - dim1.Width / 2)
                    dy = CSng(oriY + 27)
                Case 3

                    dy = CSng(oriY + 8)
                    g.DrawLine(mypen, x1, dy, xcx, dy)                   'trait horizontale de la longueur de la base 

                    g.DrawLine(mypen, x1, dy - 2, x1, dy + 2)           'petit trat vertical gauche
                    g.DrawLine(mypen, xcx, dy - 2, xcx, dy + 2)     'petit trat vertical droite
                    x1 = CSng(oriX + red * .by / 2 - dim1.Width / 2)
                    dy = CSng(oriY + 9)
            End Select

            g.DrawString(libellé, myFont, myBrush, x1, dy)               'message "by"

            '************* ferraillage montage des barres *************************************'

            Select Case Support
                ' Bar spacing chain, drawn 8 px below the bottom face, closer than the width
                ' dimension: ticks at both edges, at the outermost bar centres and at each inner
                ' bar.
                Case 1, 2


                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 7, FontStyle.Regular)
                    x1 = oriX
                    dy = CSng(oriY + 8)
                    g.DrawLine(mypen, x1, dy + 2, x1, dy - 2)            'premier trait vertical à gauche
                    x1 = CSng(oriX + red * (.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2))
                    g.DrawLine(mypen, x1, dy + 2, x1, dy - 2)            'second trait vertical à gauche
                    libellé = Format((.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2) * 100, "##.0")
                    dim1 = g.MeasureString(libellé, myFont)                        'SizeF
                    x1 = CSng(x1 - dim1.Width)
                    g.DrawString(libellé, myFont, myBrush, x1, dy)       'message "enrobage latérale + .LitInf(0).ØHA / 2"
                    x1 = CSng(oriX + red * (.by - .CadreHA.ØHA - .enrLat - .LitInf(0).ØHA / 2))
                    g.DrawLine(mypen, x1, dy + 2, x1, dy - 2)            'second trait vertical à droite
                    g.DrawString(libellé, myFont, myBrush, x1, dy)       'message "enrobage latérale + .LitInf(0).ØHA / 2"
                    x1 = CSng(oriX + red * .by)
                    g.DrawLine(mypen, x1, dy + 2, x1, dy - 2)            'second trait vertical à droite
                    g.DrawLine(mypen, x1, dy, oriX, dy)                 'première trait horizontale base
                    myAiguillage = .LitInf(0).nbar - 2
                    x1 = CSng(oriX + (.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2) * red)
                    espace = CSng((.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA) / (myAiguillage + 1))
                    libellé = Format((.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA) / (myAiguillage + 1) * 100, "##.0")
                    dim1 = g.MeasureString(libellé, myFont)
                    ' Each inner bar tick gets the spacing label to its left; the label after the
                    ' loop covers the last gap to the right, or the single gap when nbar is 2.
                    For n_index = 1 To myAiguillage
                        x1 = CSng(x1 + red * espace)
                        g.DrawLine(mypen, x1, dy + 2, x1, dy - 2)        'second petit trait
                        g.DrawString(libellé, myFont, myBrush, CSng(x1 - dim1.Width), dy)  'message "milieu lit inf "
                    Next
                    g.DrawString(libellé, myFont, myBrush, x1 + 1, dy)

                ' Same chain in the small preset, 2 px below the bottom face with a 6-point font.
                Case 3


                    myFont.Dispose()
                    myFont = New Font("Times New Roman", 6, FontStyle.Regular)
                    x1 = oriX
                    dy = CSng(oriY + 2)
                    g.DrawLine(mypen, x1, dy + 1, x1, dy - 1)            'premier trait vertical à gauche
                    x1 = CSng(oriX + red * (.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2))
                    g.DrawLine(mypen, x1, dy + 1, x1, dy - 1)            'second trait vertical à gauche
                    libellé = Format((.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2) * 100, "##.0")
                    dim1 = g.MeasureString(libellé, myFont)                        'SizeF
                    x1 = CSng(x1 - dim1.Width)
                    g.DrawString(libellé, myFont, myBrush, x1, dy)       'message "enrobage latérale + .LitInf(0).ØHA / 2"
                    x1 = CSng(oriX + red * (.by - .CadreHA.ØHA - .enrLat - .LitInf(0).ØHA / 2))
                    g.DrawLine(mypen, x1, dy + 1, x1, dy - 1)            'second trait vertical à droite
                    g.DrawString(libellé, myFont, myBrush, x1, dy)       'message "enrobage latérale + .LitInf(0).ØHA / 2"
                    x1 = CSng(oriX + red * .by)
                    g.DrawLine(mypen, x1, dy + 2, x1, dy - 2)            'second trait vertical à droite
                    g.DrawLine(mypen, x1, dy, oriX, dy)                  'première trait horizontale base
                    myAiguillage = .LitInf(0).nbar - 2
                    x1 = CSng(oriX + (.enrLat + .CadreHA.ØHA + .LitInf(0).ØHA / 2) * red)
                    espace = CSng((.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA) / (myAiguillage + 1))
                    libellé = Format((.by - 2 * .enrLat - 2 * .CadreHA.ØHA - .LitInf(0).ØHA) / (myAiguillage + 1) * 100, "##.0")
                    dim1 = g.MeasureString(libellé, myFont)
                    For n_index = 1 To myAiguillage
                        x1 = CSng(x1 + red * espace)
                        g.DrawLine(mypen, x1, dy + 1, x1, dy - 1)        'second petit trait
                        g.DrawString(libellé, myFont, myBrush, CSng(x1 - dim1.Width), dy)  'message "milieu lit inf "
                    Next
                    g.DrawString(libellé, myFont, myBrush, x1 + 1, dy)


            End Select


            'message pour les cadres, les épingles...
            'font for message
            myFont.Dispose()
            myFont = New Font("Times New Roman", 8, FontStyle.Regular)
            ssAcad = .LitInf.Count + .LitSup.Count + 1
            If .Ha_Construct.nbar > 0 Then ssAcad += 1
            libellé = Format(ssAcad, "##")
            dim1 = g.MeasureString(libellé, myFont)

            ' The callout height is measured from by/2.5 above the bottom; its leader ends at the
            ' stirrup's left side with a slash mark.
            dy = CSng(oriY - red * .by / 2.5)
            xcx = CSng(oriX + red * .enrLat - 1)
            Select Case Support
                Case 1, 2
                    g.DrawEllipse(mypen, oriX - 50, dy - 10, 20, 20)
                    x1 = CSng(oriX - 40 - dim1.Width / 2)
                    y1 = CSng(dy - dim1.Height / 2)
                    g.DrawString(libellé, myFont, myBrush, x1, y1)
                    g.DrawLine(mypen, xcx, dy, oriX - 30, dy)
                    g.DrawLine(mypen, xcx - 2, dy - 2, xcx + 2, dy + 2)
                Case 3
                    g.DrawEllipse(mypen, oriX - 9, dy - 2, 4, 4)
                    x1 = CSng(oriX - 7 - dim1.Width / 2)
                    y1 = CSng(dy - dim1.Height / 2)
                    g.DrawString(libellé, myFont, myBrush, x1, y1)
                    g.DrawLine(mypen, oriX - 5, dy, xcx, dy)
                    g.DrawLine(mypen, xcx - 1, dy - 1, xcx + 1, dy + 1)
            End Select
            ' The second circle numbered ssAcad + 1 sits 25 px (5 px) higher, at the end of the
            ' tie leaders drawn in the tie loop.
            If .Cadre_Modele = 1 Then
                libellé = Format(ssAcad + 1, "##")
                dim1 = g.MeasureString(libellé, myFont)
                Select Case Support
                    Case 1, 2
                        dy = CSng(dy - 25)
                        g.DrawLine(mypen, oriX - 10, dy, oriX - 30, dy)     'trait horizontal
                        g.DrawEllipse(mypen, oriX - 50, dy - 10, 20, 20)    'cercle inscrivant "message"
                        x1 = CSng(oriX - 40 - dim1.Width / 2)
                        y1 = CSng(dy - dim1.Height / 2)
                        g.DrawString(libellé, myFont, myBrush, x1, y1)
                    Case 3
                        dy = CSng(dy - 5)
                        g.DrawEllipse(mypen, oriX - 9, dy - 2, 4, 4)        'cercle inscrivant "message"
                        dim1 = g.MeasureString(libellé, myFont)             'SizeF
                        x1 = CSng(oriX - 7 - dim1.Width / 2)
                        y1 = CSng(dy - dim1.Height / 2)
                        g.DrawString(libellé, myFont, myBrush, x1, y1)

                End Select

            End If
            ' Font and brush disposed here are the ones this method created; for Support 1 to 3
            ' the pen is the blue one made for the dimensions.
            myFont.Dispose()
            myBrush.Dispose()
            If Support >= 1 AndAlso Support <= 3 Then mypen.Dispose()
            mypen2.Dispose()
        End With
    End Sub

End Module
