''' <summary>
''' Shows a footing read from the shared Semel, Poto, Pieu, Barrette, bet, aci, Aff and Combinaisons
''' objects as a drawing, a data tree and a load table. Painting Pb1 computes a vertical depth and a
''' pixel-per-metre scale, then Affichage_Dessin_Geometrie splits the picture into three equal
''' columns: an XOZ elevation and a YOZ elevation, both drawn by Dessin_Semelle_Elevation, and a
''' plan view drawn by Coupe_Transversale. Affichage_Données rebuilds the tree Tv1 from scratch, and
''' LV1 shows either the load cases or the combinations, depending on which button was pressed last.
''' Activating the form or focusing Tv1 rebuilds the tree and resets LV1 to load cases, and Tv1
''' focus also invalidates Pb1 so the drawing repaints.
''' </summary>
Public Class frmDonnees

    ''' <summary>
    ''' When no footing is defined, the picture is only cleared to white. Otherwise the full depth
    ''' to show is a 0.3 m margin above and below, plus the column stub, the footing height and the
    ''' pile or barrette stub.
    ''' </summary>
    Private Sub Pb1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Pb1.Paint

        Dim G As Graphics = e.Graphics
        Dim hgt, wid As Integer
        Dim echelle As Double

        If Semel.Defini = False Then
            G.Clear(Color.White)
        Else
            hgt = Pb1.Height
            wid = Pb1.Width

            'recherche de la hauteur maximum de fondation hs+hp (amorce) + h (semelle)
            Dim depthMax As Double
            With Semel

                ' Types 1, 2 and 4 are pile footings and use Pieu.amorce, while type 3 uses
                ' Barrette.amorce. With Poto.amorce = 0.5, h = 1.0 and a 1.0 m pile stub, depthMax
                ' is 0.3 + 0.5 + 1.0 + 1.0 + 0.3 = 3.1 m.
                Select Case .type

                    Case 1, 2, 4
                        depthMax = 0.3 + Poto.amorce + .h + Pieu.amorce + 0.3
                    Case 3
                        depthMax = 0.3 + Poto.amorce + .h + Barrette.amorce + 0.3
                End Select


            End With ' Bx, By, H
            'facteur d'échelle
            echelle = hgt * 0.8 / depthMax

            ' Support = 1 places the three view titles 10 px from the top.
            Affichage_Dessin_Geometrie(G, 1, wid, hgt, echelle, depthMax)
        End If

    End Sub

    ''' <summary>
    ''' Lays out the three views side by side in columns of width largeur / 3. red is the
    ''' pixels-per-metre scale and h is the total depth computed by the caller. Every pen, brush and
    ''' font created here is disposed at the end; the callees only borrow the brush and font passed
    ''' to them.
    ''' </summary>
    Sub Affichage_Dessin_Geometrie(ByVal g As Graphics, ByVal Support As Integer, ByVal largeur As Integer, ByVal Hauteur As Integer, ByVal red As Double, ByVal h As Double)
        Dim L As Double
        Dim coordX, coordY, txt_x, cadreY As Single
        Dim txt As String = String.Empty

        g.Clear(Color.White)
        '' ''Pens for drawing
        Dim mypen As New Pen(Drawing.Color.Black, 1)        'semelle
        Dim thick_pen As New Pen(Drawing.Color.Black, 2)    'semelle
        Dim mydashpen As New Pen(Drawing.Color.Red, 1)      'remplie
        Dim fin_pen As New Pen(Drawing.Color.LightGray, 1)  'pointillé
        '' ''Declare new font.
        Dim myFont As New Font("Times New Roman", 8, FontStyle.Regular)
        Dim myColor As Color = Color.FromArgb(160, 160, 160)
        Dim SemellColor As Color = Color.FromArgb(200, 200, 160)
        Dim myBrush As SolidBrush = New SolidBrush(myColor)
        Dim myBrush_noir As SolidBrush = New SolidBrush(Drawing.Color.Black)
        Dim size As SizeF

        ' For a 900 px wide box, L = 300, so the column centres are at 150, 450 and 750 px.
        L = largeur / 3
        With Semel


            'coordonnées suivant Y
            Select Case Support
                ' Support 1 puts the titles at y = 10 and Support 2 at y = 20. Any other value
                ' leaves cadreY at 0.
                Case 1
                    cadreY = 10.0F
                Case 2
                    cadreY = 20.0F
                Case Else
            End Select


            txt = "ELEVATION suivant XOZ"
            ' Each font change disposes the previous Font first, so only one font handle is held
            ' at a time.
            myFont.Dispose()
            myFont = New Font("Times New Roman", 12, FontStyle.Regular)
            size = g.MeasureString(txt, myFont)
            txt_x = CType(L / 2 - size.Width / 2, Single)
            g.DrawString(txt, myFont, myBrush_noir, txt_x, cadreY)
            ' The left edge is set so that a footing of width bx is centred in the first column.
            coordX = CType(L / 2 - red * 0.5 * .bx, Single)
            ' The scale shrinks by 1% per pass until the footing's left edge is no longer
            ' negative. Because red is ByVal, the reduced scale is used by all three views in this
            ' call only. With L = 300, bx = 3 m and red = 118.2, it takes 17 passes to bring red
            ' to about 99.6, which leaves coordX ≈ 0.6.
            Do While coordX < 0
                red = red * 0.99
                coordX = CType(L / 2 - red * 0.5 * .bx, Single)
            Loop
            ' h - .h - Poto.amorce is the 0.6 m of margins plus the pile or barrette stub, so the
            ' two steps give oriY = Hauteur/2 + red * (h/2 - 0.3 - stub), the underside of the
            ' footing. Both elevations share it. With Hauteur = 458, red = 118.2, h = 3.1 and a
            ' 1.0 m stub this is about 258.6 px.
            coordY = CType(Hauteur - red * (h - .h - Poto.amorce), Single)
            Dim depth = Hauteur - red * (h + 0.6)
            coordY = CType(coordY - 0.5 * depth, Single)
            myFont.Dispose()
            myFont = New Font("Times New Roman", 9, FontStyle.Regular)
            ' Elevation 1 uses bx for the footing width and the X pile spacing. The font is 9 pt
            ' here.
            Dessin_Semelle_Elevation(g, myBrush_noir, myFont, coordX, coordY, red, 1)


            myFont.Dispose()
            myFont = New Font("Times New Roman", 12, FontStyle.Regular)
            txt = "ELEVATION suivant YOZ"
            size = g.MeasureString(txt, myFont)
            txt_x = CType(L + L / 2 - size.Width / 2, Single)
            g.DrawString(txt, myFont, myBrush_noir, txt_x - 0, cadreY)
            ' The YOZ elevation is centred in the second column using by. It reuses the same
            ' coordY, so both elevations share one underside line.
            coordX = CType(L + L / 2 - red * 0.5 * .by, Single)
            myFont.Dispose()
            myFont = New Font("Times New Roman", 9, FontStyle.Regular)
            Dessin_Semelle_Elevation(g, myBrush_noir, myFont, coordX, coordY, red, 2)

            txt = "VUE EN PLAN"
            myFont.Dispose()
            myFont = New Font("Times New Roman", 12, FontStyle.Regular)
            size = g.MeasureString(txt, myFont)
            coordX = CType(2 * L + L / 2 - size.Width / 2, Single)
            g.DrawString(txt, myFont, myBrush_noir, coordX, cadreY)
            ' The plan rectangle's left edge is centred in the third column, and its bottom edge
            ' sits at 80% of the height. Coupe_Transversale draws upward from that point.
            coordX = CType(2 * L + L / 2 - red * .bx / 2, Single)
            coordY = CType(0.8 * Hauteur, Single)


            ' myFont is still the 12 pt title font at this point, so the plan's dimension labels
            ' are larger than the 9 pt elevation labels.
            Coupe_Transversale(g, mypen, myBrush_noir, myFont, coordX, coordY, red)


        End With
        mypen.Dispose() : thick_pen.Dispose() : mydashpen.Dispose() : fin_pen.Dispose() : myFont.Dispose() : myBrush.Dispose() : myBrush_noir.Dispose()


    End Sub


    ''' <summary>
    ''' Draws one elevation: the footing outline (width bx for elevation 1, by for elevation 2,
    ''' height h above oriY), the pile or barrette shafts below it down to their stub depth, and the
    ''' column stub above it. Dimensions are labelled in centimetres. An elevation value other than
    ''' 1 or 2 leaves coordX at 0. Screen y grows downward, so heights are subtracted from oriY.
    ''' </summary>
    Private Sub Dessin_Semelle_Elevation(ByVal g As Graphics, ByVal myBrush As SolidBrush, _
                                         ByVal myFont As Font, _
                                         ByVal oriX As Single, ByVal oriY As Single, _
                                         ByVal red As Double, _
                                         ByVal elevation As Integer)

        Dim sizCote As SizeF  'taille du texte de cotation
        Dim coordX As Single       'coordonnées X
        Dim coordY As Single       'coordonnées Y
        Dim L_cotation, H_cotation As Integer 'distance origine-cotation
        Dim X1_pieu As Single
        Dim X2_pieu As Single
        Dim X1_2emepieu As Single
        Dim X2_2emepieu As Single

        Dim L_txt As String = String.Empty

        'Par rappot à YOZ
        'Pens for drawing
        Dim mypen As New Pen(Drawing.Color.Black, 1)        'semelle
        Dim thick_pen As New Pen(Drawing.Color.Black, 2)    'semelle

        'distances cotations
        L_cotation = 15
        H_cotation = 30

        'recherche des coordonnées 
        With Semel

            Select Case elevation
                Case 1
                    coordX = CType(oriX + red * .bx, Single)
                    ' Metres are shown as whole centimetres: bx = 2.45 becomes "245".
                    L_txt = (.bx * 100).ToString("#0")
                Case 2
                    coordX = CType(oriX + red * .by, Single)
                    L_txt = (.by * 100).ToString("#0")
            End Select

            coordY = CType(oriY - red * .h, Single)

            ' These four thick lines are the footing's two sides, its top face and its underside.
            g.DrawLine(thick_pen, oriX, oriY, oriX, coordY)
            g.DrawLine(thick_pen, coordX, oriY, coordX, coordY)
            g.DrawLine(thick_pen, oriX, coordY, coordX, coordY)
            g.DrawLine(thick_pen, oriX, oriY, coordX, oriY)

            '
            ' cotation largeur semelle elevation 1
            '
            Dim txt_y = CType((oriY - red * .h / 2), Single)
            g.DrawLine(mypen, oriX, txt_y, coordX, txt_y)
            g.DrawLine(mypen, oriX - 4, txt_y + 4, oriX + 4, txt_y - 4)
            g.DrawLine(mypen, coordX - 4, txt_y + 4, coordX + 4, txt_y - 4)

            sizCote = g.MeasureString(L_txt, myFont)
            ' The label is centred horizontally between the two ends and placed just above the
            ' dimension line.
            g.DrawString(L_txt, myFont, myBrush, (oriX + coordX) / 2 - sizCote.Width / 2, txt_y - sizCote.Height)
            '
            'pieu (s)
            '

            Select Case elevation

                Case 1

                    ' A single pile is centred in the footing. For two piles whose centres are
                    ' pieuLx apart, the pair is centred as a group. With bx = 3, Ø = 0.6 and
                    ' pieuLx = 1.8, the first pile spans 0.3 to 0.9 m and the second spans 2.1 to
                    ' 2.7 m, leaving 0.3 m at each edge. Type 3 does the same with barrette width
                    ' Bar_x and spacing Bar_L.
                    Select Case .type
                        Case 1

                            X1_pieu = CType(oriX + red * (.bx - Pieu.Øpieu) / 2, Single)
                            X2_pieu = CType(X1_pieu + red * Pieu.Øpieu, Single)
                            ' Zeroing the second shaft's coordinates marks it as absent, which the
                            ' test further down relies on.
                            X1_2emepieu = 0.0
                            X2_2emepieu = 0.0
                            coordY = CType(oriY + red * Pieu.amorce, Single)
                        Case 2, 4
                            X1_pieu = CType(oriX + red * (.bx - Pieu.Øpieu - Pieu.pieuLx) / 2, Single)
                            X2_pieu = CType(X1_pieu + red * Pieu.Øpieu, Single)
                            X1_2emepieu = CType(X1_pieu + red * Pieu.pieuLx, Single)
                            X2_2emepieu = CType(X1_2emepieu + red * Pieu.Øpieu, Single)
                            coordY = CType(oriY + red * Pieu.amorce, Single)
                        Case 3
                            X1_pieu = CType(oriX + red * (.bx - Barrette.Bar_x - Barrette.Bar_L) / 2, Single)
                            X2_pieu = CType(X1_pieu + red * Barrette.Bar_x, Single)
                            X1_2emepieu = CType(X1_pieu + red * Barrette.Bar_L, Single)
                            X2_2emepieu = CType(X1_2emepieu + red * Barrette.Bar_x, Single)
                            coordY = CType(oriY + red * Barrette.amorce, Single)
                    End Select

                Case 2

                    ' In the YOZ view, types 1 and 2 show one shaft, since type 2's two piles lie
                    ' along X. Type 4 spaces its piles by pieuLy, and a barrette shows its Bar_y
                    ' side. Cases that set no second shaft keep it at 0, because locals start at
                    ' zero on each call.
                    Select Case .type
                        Case 1, 2
                            X1_pieu = CType(oriX + red * (.by - Pieu.Øpieu) / 2, Single)
                            X2_pieu = CType(X1_pieu + red * Pieu.Øpieu, Single)
                            coordY = CType(oriY + red * Pieu.amorce, Single)
                        Case 3
                            X1_pieu = CType(oriX + red * (.by - Barrette.Bar_y) / 2, Single)
                            X2_pieu = CType(X1_pieu + red * Barrette.Bar_y, Single)
                            coordY = CType(oriY + red * Barrette.amorce, Single)
                        Case 4
                            X1_pieu = CType(oriX + red * (.by - Pieu.Øpieu - Pieu.pieuLy) / 2, Single)
                            X2_pieu = CType(X1_pieu + red * Pieu.Øpieu, Single)
                            X1_2emepieu = CType(X1_pieu + red * Pieu.pieuLy, Single)
                            X2_2emepieu = CType(X1_2emepieu + red * Pieu.Øpieu, Single)
                            coordY = CType(oriY + red * Pieu.amorce, Single)
                    End Select

            End Select

            g.DrawLine(thick_pen, X1_pieu, oriY, X1_pieu, coordY)
            g.DrawLine(thick_pen, X2_pieu, oriY, X2_pieu, coordY)
            ' A dash-dot line marks each shaft's toe and extends L_cotation past both edges.
            mypen.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(mypen, X1_pieu - L_cotation, coordY, X2_pieu + L_cotation, coordY)

            ' A small threshold, rather than an exact zero test, decides whether a second shaft
            ' was placed.
            If X1_2emepieu > 0.00001 Then
                g.DrawLine(thick_pen, X1_2emepieu, oriY, X1_2emepieu, coordY)
                g.DrawLine(thick_pen, X2_2emepieu, oriY, X2_2emepieu, coordY)
                g.DrawLine(mypen, X1_2emepieu - L_cotation, coordY, X2_2emepieu + L_cotation, coordY)
            End If

            ''cotation amorce
            '
            ' cotation amorce 1
            '
            mypen.DashStyle = Drawing2D.DashStyle.Solid
            ' The shaft label sits halfway down Pieu.amorce below the underside. Its text gives
            ' the barrette section for type 3 and the pile diameter for all other types.
            txt_y = CType(oriY + red * Pieu.amorce / 2, Single)
            If .type = 3 Then
                L_txt = "Barrette : " & (Barrette.Bar_x * 100).ToString("#0") + " x " + (Barrette.Bar_y * 100).ToString("#0")
            Else
                L_txt = "Ø pieu: " & (Pieu.Øpieu * 100).ToString("#0")
            End If
            sizCote = g.MeasureString(L_txt, myFont)
            ' The leader line runs from the shaft's left edge to H_cotation plus the text width
            ' beyond its right edge, so it underlines the label written above it.
            g.DrawLine(mypen, X1_pieu, txt_y, X2_pieu + H_cotation + sizCote.Width, txt_y)
            g.DrawLine(mypen, X1_pieu - 4, txt_y + 4, X1_pieu + 4, txt_y - 4)
            g.DrawLine(mypen, X2_pieu - 4, txt_y + 4, X2_pieu + 4, txt_y - 4)
            g.DrawString(L_txt, myFont, myBrush, X2_pieu + H_cotation, txt_y - sizCote.Height)


            '
            'poteau
            '
            Select Case elevation

                Case 1
                    ' X1_pieu and X2_pieu are reused here for the column edges, which are centred
                    ' on the footing. The stub rises Poto.amorce above the top face.
                    X1_pieu = CType(oriX + red * (.bx - Poto.px) / 2, Single)
                    X2_pieu = CType(X1_pieu + red * Poto.px, Single)
                Case 2
                    X1_pieu = CType(oriX + red * (.by - Poto.py) / 2, Single)
                    X2_pieu = CType(X1_pieu + red * Poto.py, Single)
            End Select
            coordY = CType(oriY - red * .h, Single)
            Dim coordY_potx = CType((oriY - red * (.h + Poto.amorce)), Single)
            g.DrawLine(thick_pen, X1_pieu, coordY, X1_pieu, coordY_potx)
            g.DrawLine(thick_pen, X2_pieu, coordY, X2_pieu, coordY_potx)

            mypen.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(mypen, X1_pieu - L_cotation, coordY_potx, X2_pieu + L_cotation, coordY_potx)
            mypen.DashStyle = Drawing2D.DashStyle.Solid
            '
            ' cotation amorce poteau
            '
            txt_y = CType(oriY - red * (.h + Poto.amorce / 2), Single)
            ' The label depends on CoffragePoteau: 1 is square, 2 is rectangular and 3 is circular
            ' (px is the diameter). Any other value keeps the shaft label from above.
            Select Case Poto.CoffragePoteau
                Case 1
                    L_txt = "poteau carré: " & (Poto.px * 100).ToString("#0") + " x " + (Poto.py * 100).ToString("#0")
                Case 2
                    L_txt = "poteau rectangulaire: " & (Poto.px * 100).ToString("#0") + " x " + (Poto.py * 100).ToString("#0")
                Case 3
                    L_txt = "poteau circulaire diamètre: " & (Poto.px * 100).ToString("#0")
            End Select

            sizCote = g.MeasureString(L_txt, myFont)
            g.DrawLine(mypen, X1_pieu, txt_y, X2_pieu + H_cotation + sizCote.Width, txt_y)
            g.DrawLine(mypen, X1_pieu - 4, txt_y + 4, X1_pieu + 4, txt_y - 4)
            g.DrawLine(mypen, X2_pieu - 4, txt_y + 4, X2_pieu + 4, txt_y - 4)
            g.DrawString(L_txt, myFont, myBrush, X2_pieu + H_cotation, txt_y - sizCote.Height)

            ''cote hauteur semelle
            coordY = CType(oriY - red * .h, Single)
            ' The height dimension is drawn H_cotation to the left of the footing. Its text is
            ' right-aligned against that line, just below the midpoint.
            g.DrawLine(mypen, oriX - H_cotation, oriY, oriX - H_cotation, coordY)
            g.DrawLine(mypen, oriX - H_cotation - 4, oriY + 4, oriX - H_cotation + 4, oriY - 4)
            g.DrawLine(mypen, oriX - H_cotation - 4, coordY + 4, oriX - H_cotation + 4, coordY - 4)


            L_txt = (.h * 100).ToString("#0")
            sizCote = g.MeasureString(L_txt, myFont)
            g.DrawString(L_txt, myFont, myBrush, oriX - H_cotation - sizCote.Width, (oriY + coordY) / 2 + sizCote.Height / 2)


        End With ' Bx, By, H
        mypen.Dispose() : thick_pen.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the plan view: a bx × by rectangle whose bottom-left corner is (oriX, oriY), a bx
    ''' dimension below it, a by dimension to its right, and the column footprint centred inside.
    ''' Variable names do not match their roles: coordY holds an x, txt holds the rectangle's top y,
    ''' and hauteur later holds a label y. The pen, brush and font belong to the caller; only
    ''' SemellColor is created and disposed here.
    ''' </summary>
    Private Sub Coupe_Transversale(ByVal g As Graphics, ByVal mypen As Pen, ByVal myBrush As SolidBrush, _
                                   ByVal myFont As Font, _
                                   ByVal oriX As Single, ByVal oriY As Single, _
                                   ByVal red As Double)


        Dim size As SizeF
        Dim coordX, coordY, largeur, hauteur, txt As Single

        Dim unionColor As Color = Color.FromArgb(200, 200, 160)
        Dim SemellColor As SolidBrush = New SolidBrush(unionColor)
        Dim L_txt As String = String.Empty


        With Semel
            '
            ' cotation largeur bx
            '
            coordX = CType(oriX + red * .bx, Single)            'déplacement coordX
            hauteur = CType(red * .by, Single)                  'largeur semelle
            coordY = CType(oriX, Single)                        'oriX
            txt = CType(oriY - hauteur, Single)                 'semelle (coordY)
            g.DrawRectangle(mypen, coordY, txt, CType(red * .bx, Single), hauteur)

            ' The bx dimension line lies 10 px below the rectangle, with 8 px vertical ticks at
            ' each end. Its label is placed 20 px below the rectangle.
            g.DrawLine(mypen, coordY - 4, txt + hauteur + 10, coordX + 4, txt + hauteur + 10)
            g.DrawLine(mypen, coordY, txt + hauteur + 6, coordY, txt + hauteur + 14)
            g.DrawLine(mypen, coordX, txt + hauteur + 6, coordX, txt + hauteur + 14)

            L_txt = (.bx * 100).ToString("#0")
            size = g.MeasureString(L_txt, myFont)
            largeur = CType(oriX + red * .bx / 2 - size.Width / 2, Single)
            g.DrawString(L_txt, myFont, myBrush, largeur, txt + hauteur + 20)

            '
            ' cotation longeur by
            '
            g.DrawLine(mypen, coordX + 10, txt + hauteur + 4, coordX + 10, txt - 4)
            g.DrawLine(mypen, coordX + 6, txt, coordX + 14, txt)
            g.DrawLine(mypen, coordX + 6, txt + hauteur, coordX + 14, txt + hauteur)
            L_txt = (.by * 100).ToString("#0")
            size = g.MeasureString(L_txt, myFont)
            hauteur = CType(txt + hauteur - red * .by / 2 - size.Height / 2, Single)
            g.DrawString(L_txt, myFont, myBrush, coordX + 20, hauteur)

            '
            ' dessin poteau
            '
            coordY = CType(oriX + red * (.bx / 2 - Poto.px / 2), Single)
            txt = CType(oriY - red * (.by + Poto.py) / 2, Single)
            ' Square and rectangular columns are filled with the beige brush, and a circular
            ' column is outlined as a px-diameter circle. Any other CoffragePoteau value draws no
            ' column.
            Select Case Poto.CoffragePoteau

                Case 1 'carré
                    coordX = CType(red * Poto.px, Single)
                    hauteur = CType(red * Poto.py, Single)
                    g.FillRectangle(SemellColor, coordY, txt, coordX, hauteur)
                Case 2 'rectangulaire
                    coordX = CType(red * Poto.px, Single)
                    hauteur = CType(red * Poto.py, Single)
                    g.FillRectangle(SemellColor, coordY, txt, coordX, hauteur)
                Case 3 'circulaire
                    coordX = CType(red * Poto.px, Single)
                    hauteur = coordX
                    g.DrawEllipse(mypen, coordY, txt, coordX, hauteur)
            End Select

        End With ''with
        SemellColor.Dispose()

    End Sub


    ''' <summary>
    ''' On every activation the tree is rebuilt and the list reverts to load cases, even if
    ''' combinations were being shown.
    ''' </summary>
    Private Sub frmDonnees_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Affichage_Données()
        Affichage_Charges()
    End Sub

    ''' <summary>
    ''' Rebuilds Tv1 from the shared objects. i is the index of the last top-level node added, so
    ''' every Nodes.Add at the top level must be matched by i += 1 before its children are attached.
    ''' The resulting order is: footing 0, geometry 1, materials 2, environment 3, reinforcement 4,
    ''' loads 5, calculation data 6.
    ''' </summary>
    Sub Affichage_Données()

        Dim Titre As String = String.Empty
        Dim txt As String = String.Empty
        Dim i As Integer = 0

        If Semel.Defini = False Then
            Tv1.Nodes.Clear()
            Tv1.Nodes.Add("Aucune semelle définie")
        Else

            'Semelle
            Tv1.Nodes.Clear()
            With Semel
                Tv1.Nodes.Add("Semelle " + .Nom.ToString)
                Select Case .type
                    Case 1
                        Titre = "Semelle sur 1 pieu."
                    Case 2
                        Titre = "Semelle sur 2 pieux."
                    Case 3
                        Titre = "Semelle sur 2 barettes."
                    Case 4
                        Titre = "Semelle sur 4 pieux."
                End Select
            End With
            Tv1.Nodes(i).Nodes.Add(Titre)
            'Géométrie
            Tv1.Nodes.Add("Géométrie (voir dessin ci-contre)")
            i += 1
            With Semel
                ' These values use default ToString, unlike the "#0" format used for the column
                ' below.
                txt = "semelle " + (.bx * 100).ToString + " x " + (.by * 100).ToString + " cm - h = " + (.h * 100).ToString + " cm"
            End With
            Tv1.Nodes(i).Nodes.Add(txt)
            'Poteau
            With Poto
                Select Case .CoffragePoteau
                    Case 1
                        ' A square column repeats px for both sides.
                        txt = "poteau carré de dimension " & (.px * 100).ToString("#0") + " x " + (.px * 100).ToString("#0") & " cm"
                    Case 2
                        txt = "poteau rectangulaire de dimension " & (.px * 100).ToString("#0") + " x " + (.py * 100).ToString("#0") & " cm"
                    Case 3
                        txt = "poteau ciculaire de dimension " & (.px * 100).ToString("#0") & " cm"
                End Select
            End With
            Tv1.Nodes(i).Nodes.Add(txt)
            'pieu(s) ou barrette(s)
            With Semel
                Select Case .type
                    Case 1
                        txt = "pieu" & " - Ø = " + (Pieu.Øpieu * 100).ToString + " cm."
                    Case 2
                        txt = "pieux" & " - Ø = " + (Pieu.Øpieu * 100).ToString + " cm - distance entre pieux = " + (Pieu.pieuLx * 100).ToString + " cm."
                    Case 3
                        txt = "barettes " + (Barrette.Bar_x * 100).ToString + " x " + (Barrette.Bar_y * 100).ToString + " cm" + " - distance entre barettes = " + (Barrette.Bar_L * 100).ToString + " cm."
                    Case 4
                        txt = "pieux" & " - Ø = " + (Pieu.Øpieu * 100).ToString + " cm - distance entre pieux suivant X = " + (Pieu.pieuLx * 100).ToString + " cm - suivant Y = " + (Pieu.pieuLy * 100).ToString + " cm."
                End Select
                Tv1.Nodes(i).Nodes.Add(txt)

            End With
            'matériaux
            i += 1
            Tv1.Nodes.Add("Matériaux")
            Tv1.Nodes(i).Nodes.Add("béton: fck= " + bet.fck.ToString + " MPa.")
            ' Ductility class codes 1 to 3 map to A, B and C. Any other code keeps the previous
            ' txt.
            Select Case aci.classe
                Case 1
                    txt = "A"
                Case 2
                    txt = "B"
                Case 3
                    txt = "C"
            End Select
            Tv1.Nodes(i).Nodes.Add("acier: fyk= " + aci.fyk.ToString + " Mpa - classe ductilité " + txt)

            'environnement
            i += 1
            Tv1.Nodes.Add("Environnement")
            Tv1.Nodes(i).Nodes.Add("seisme: sans objet")
            Tv1.Nodes(i).Nodes.Add("Durabilité: ")

            ' Each XC flag overwrites txt, so only the last true XC class survives, while the XD,
            ' XS, XF and XA flags append. For example, XC2 and XD1 set give "XC2 XD1 ".
            With Semel
                txt = String.Empty
                If .XC1 = True Then txt = "XC1 "
                If .XC2 = True Then txt = "XC2 "
                If .XC3 = True Then txt = "XC3 "
                If .XC4 = True Then txt = "XC4 "
                If .XD1 = True Then txt = txt + "XD1 "
                If .XD2 = True Then txt = txt + "XD2 "
                If .XD3 = True Then txt = txt + "XD3 "
                If .XS1 = True Then txt = txt + "XS1 "
                If .XS2 = True Then txt = txt + "XS2 "
                If .XS3 = True Then txt = txt + "XS3 "
                If .XF1 = True Then txt = txt + "XF1 "
                If .XF2 = True Then txt = txt + "XF2 "
                If .XF3 = True Then txt = txt + "XF3 "
                If .XF4 = True Then txt = txt + "XF4 "
                If .XA1 = True Then txt = txt + "XA1 "
                If .XA2 = True Then txt = txt + "XA2 "
                If .XA3 = True Then txt = txt + "XA3 "
                ' Classes and cover go under the durability node, Nodes(1) of "Environnement".
                Tv1.Nodes(i).Nodes(1).Nodes.Add(txt)

                If .Enrobage = True Then
                    ' Cover is stored in metres and shown in cm with one decimal, so 0.035 gives
                    ' "3.5".
                    Tv1.Nodes(i).Nodes(1).Nodes.Add(" enrobages: latéral =" + (.enrLat * 100).ToString("#.0") + "cm")
                Else
                    Tv1.Nodes(i).Nodes(1).Nodes.Add(" enrobage calculé à partir de sa classe d'exposition.")
                End If
            End With

            'Durée projet
            With Aff
                ' Duree codes 0 to 3 map to 10, 25, 50 and 100 years. Other codes add no node.
                Select Case .Duree
                    Case 0
                        Tv1.Nodes(i).Nodes.Add("durée d'utilisation du projet: 10 ans")
                    Case 1
                        Tv1.Nodes(i).Nodes.Add("durée d'utilisation du projet: 25 ans")
                    Case 2
                        Tv1.Nodes(i).Nodes.Add("durée d'utilisation du projet: 50 ans")
                    Case 3
                        Tv1.Nodes(i).Nodes.Add("durée d'utilisation du projet: 100 ans")
                End Select
            End With

            'ferraillage
            i += 1
            Tv1.Nodes.Add("Ferraillage")
            Tv1.Nodes(i).Nodes.Add("ferraillage longitudinal:")
            Tv1.Nodes(i).Nodes.Add("ferraillage transversal:")
            'charges
            i += 1
            Tv1.Nodes.Add("Charges- Combinaisons (voir tableau)")
            i += 1
            Tv1.Nodes.Add("Données de calcul")
            With Semel
                ' Codes 1, 2 and 4 name the strut, rock-footing and professional-recommendations
                ' methods. Any other code keeps the previous txt.
                Select Case .Methode_de_Calcul
                    Case 1 'bielle
                        txt = "- Calcul par Méthode des bielles"
                    Case 2 'rocher
                        txt = "- Calcul par Méthode de la semelle sur rocher"
                    Case 3
                        txt = "- Calcul par Méthode "
                    Case 4 'FOND35
                        txt = "- Calcul par Méthode des Recommandations Professionnelles"
                End Select
                Tv1.Nodes(i).Nodes.Add(txt)

            End With

        End If

    End Sub


    Private Sub tv1DoubleClick(sender As Object, e As EventArgs) Handles Tv1.DoubleClick

        Dim iId As Integer = 0
        Dim iLevel As Integer = 0
        Dim Id_param As String = String.Empty
        Dim nom As String = String.Empty

        iId = Tv1.SelectedNode.Index
        iLevel = Tv1.SelectedNode.Level
        Dim tmp As Boolean = False

        Select Case iLevel
            Case 0
                Exit Select
            Case 1
                Exit Select

            Case 2

        End Select
    End Sub


    ''' <summary>
    ''' LV1.Clear removes columns as well as items, so the eight headers are re-added on every call.
    ''' Chge is walked by zero-based index i − 1.
    ''' </summary>
    Sub Affichage_Charges()

        LV1.Clear()

        LV1.View = View.Details

        With LV1.Columns
            .Add("Cas", 100, HorizontalAlignment.Center)
            .Add("Nature", 200, HorizontalAlignment.Center)
            .Add("N (kN)", 150, HorizontalAlignment.Center)
            .Add("Mx (kN.m)", 150, HorizontalAlignment.Center)
            .Add("My (kN.m)", 150, HorizontalAlignment.Center)
            .Add("Mz (kN.m)", 150, HorizontalAlignment.Center)
            .Add("Vx (kN)", 150, HorizontalAlignment.Center)
            .Add("Vy (kN)", 150, HorizontalAlignment.Center)

        End With

        Dim combi, N_, Mx_, My_, Mz_, Hx_, Hy_, Nat As String
        Nat = String.Empty

        With Semel

            Dim i As Integer

            For i = 1 To .Chge.Count

                combi = .Chge(i - 1).Num.ToString

                ' Codes 11 and 12 both display as wind. An unknown code repeats the previous row's
                ' nature, because Nat is declared outside the loop.
                Select Case .Chge(i - 1).Nature
                    Case 1
                        Nat = "Permanente"
                    Case 2
                        Nat = "Exploitation Catégorie A"
                    Case 3
                        Nat = "Exploitation Catégorie B"
                    Case 4
                        Nat = "Exploitation Catégorie C"
                    Case 5
                        Nat = "Exploitation Catégorie D"
                    Case 6
                        Nat = "Exploitation Catégorie E"
                    Case 7
                        Nat = "Exploitation Catégorie F"
                    Case 8
                        Nat = "Exploitation Catégorie G"
                    Case 9
                        Nat = "Exploitation Catégorie H"
                    Case 10
                        Nat = "Neige <1000m"
                    Case 11
                        Nat = "Vent"
                    Case 12
                        Nat = "Vent"
                End Select

                ' Values are scaled by 1000 into the kN and kN.m of the headers, so N = 1.25 shows
                ' as "1,250.00". Only N and Mx use thousands separators. Hx and Hy fill the Vx and
                ' Vy columns.
                N_ = (.Chge(i - 1).N * 1000).ToString("#,##0.00")
                Mx_ = (.Chge(i - 1).Mx * 1000).ToString("#,##0.00")
                My_ = (.Chge(i - 1).My * 1000).ToString("#0.00")
                Mz_ = (.Chge(i - 1).Mz * 1000).ToString("#0.00")
                Hx_ = (.Chge(i - 1).Hx * 1000).ToString("#0.00")
                Hy_ = (.Chge(i - 1).Hy * 1000).ToString("#0.00")


                Dim lvi As ListViewItem
                lvi = New ListViewItem(New String() {combi, Nat, N_, Mx_, My_, Mz_, Hx_, Hy_})
                LV1.Items.Add(lvi)

            Next

        End With

    End Sub
    ''' <summary>
    ''' Replaces the load table with one row per entry in the shared Combinaisons collection:
    ''' number, limit state, load case and weighting factor to two decimals.
    ''' </summary>
    Private Sub Affichage_Combinaisons()

        LV1.Clear()

        LV1.View = View.Details

        With LV1.Columns
            .Add("Combinaisons", 200, HorizontalAlignment.Center)
            .Add("Type", 200, HorizontalAlignment.Center)
            .Add("Charge", 100, HorizontalAlignment.Center)
            .Add("Pondération", 100, HorizontalAlignment.Center)

        End With

        Dim combi, cas, Type_Cbi, pond As String
        Dim cbi As Combinaison

        For Each cbi In Combinaisons
            combi = cbi.Num.ToString()

            ' Only ELU and ELS_C are named. Any other state repeats the previous row's text,
            ' because Type_Cbi is declared outside the loop.
            Select Case cbi.Type
                Case LimitState.ELU
                    Type_Cbi = "ELU Structure"
                Case LimitState.ELS_C
                    Type_Cbi = "ELS caractéristique"

            End Select

            cas = cbi.Charge.ToString()
            pond = cbi.Pond.ToString("#0.00")

            Dim lvi As ListViewItem
            lvi = New ListViewItem(New String() {combi, Type_Cbi, cas, pond})
            LV1.Items.Add(lvi)


        Next

    End Sub

    ''' <summary>
    ''' Button1 and Button2 switch LV1 between load cases and combinations.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Affichage_Charges()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Affichage_Combinaisons()
    End Sub


    ''' <summary>
    ''' Focusing the tree refreshes both lists and invalidates Pb1, so Pb1_Paint redraws the drawing
    ''' from the current data.
    ''' </summary>
    Private Sub Tv1_GotFocus(sender As Object, e As System.EventArgs) Handles Tv1.GotFocus
        Affichage_Données()
        Affichage_Charges()
        Pb1.Invalidate()

    End Sub

    Private Sub Poubelle()

    End Sub

End Class
