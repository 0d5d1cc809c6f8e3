' Draws the formwork and reinforcement drawing of a pile cap onto a GDI+ Graphics surface, reading
' every dimension from the shared General objects (Semel, Poto, Pieu, Barrette). The public entry
' point works out a scale factor red from the drawing area and the cap's total drawn height, then
' passes it with the area size to the routine for the cap type. The one-pile routine draws a
' centred title, an X section and a Y section through Semelle_Coupe_Pieux, the reinforcement
' chosen by the calculation method, then an elevation and a bar schedule. Support selects the
' layout: 1 uses the given area, 2 forces a 1250 x 850 area, and 3 uses a fixed scale, fixed
' origins and smaller pens and fonts.
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Module Affichage_Coffrage_Ferraillage

    ''' <summary>
    ''' Entry point: picks the scale from Semel.type and Support, then calls the drawing routine for
    ''' that type. Model lengths are multiplied by red to get drawing coordinates. The Verif
    ''' argument is not read here.
    ''' </summary>
    Public Sub Affichage_Coffrage_Ferraillage_Semelle(ByVal g As Graphics, ByVal Support As Integer,
                                                      ByVal largeur As Integer, ByVal Hauteur As Integer,
                                                      Optional ByRef Verif As Boolean = True)


        ' L is the full height of one section in model units. red is the number of drawing units
        ' per model unit.
        Dim L, red As Double

        Dim Semel As clsSemelle = General.Semel

        ' L adds a 0.3 margin at each end to the column stub, the cap height and the pile stub
        ' below the cap. Type 3 uses the barrette stub instead of the pile stub. For example, with
        ' a column stub of 0.5, h 0.8 and a pile stub of 1.0, L = 0.3+0.5+0.8+1.0+0.3 = 2.9.
        Select Case Semel.type
            Case 1, 2, 4
                L = 0.3 + General.Poto.amorce + Semel.h + General.Pieu.amorce + 0.3
            Case 3
                L = 0.3 + General.Poto.amorce + Semel.h + General.Barrette.amorce + 0.3
        End Select

        Select Case Semel.type
            Case 1
                Dim B As Double

                ' Using the larger plan side lets one scale fit both the X and the Y section.
                B = Max(Semel.bx, Semel.by)
                Select Case Support
                    Case 1
                        ' The scale is the smaller of two fits. Hauteur/2/L lets two sections
                        ' stack vertically, and largeur/(3*B*1.3) leaves room beside the wider
                        ' side. For example, Hauteur 850, L 2.9, largeur 1250 and B 1.2 give
                        ' min(146.6, 267.1) = 146.6.
                        red = Min(Hauteur * 1 / 2 / L, largeur / (3 * B * 1.3))

                    Case 2
                        ' Support 2 replaces the caller's size before the scale is computed. These
                        ' replaced values also go on to the drawing routine, so titles and origins
                        ' use 1250 x 850.
                        largeur = 1250
                        Hauteur = 850

                        red = Min(Hauteur * 1 / 2 / L, largeur / (3 * B * 1.3))

                    Case 3

                        ' Support 3 ignores the area and the geometry and draws at a fixed scale
                        ' of 50.
                        red = 50

                End Select

                Dessin_semelle_1_pieu(g, Support, largeur, Hauteur, red)

            Case 2, 3
                Select Case Support
                    Case 1

                        ' For types 2 and 3 only the height limits the scale: one section height L
                        ' fills Hauteur.
                        red = Hauteur / L

                    Case 2
                        largeur = 1250
                        Hauteur = 850

                        red = Hauteur / L

                    Case 3

                        red = 50

                End Select

                Dessin_semelle_2_pieux(g, Support, largeur, Hauteur, red)

            Case 4

        End Select
    End Sub
    ''' <summary>
    ''' Draws a one-pile cap: a centred title, two sections with their reinforcement, the elevation
    ''' and the schedule, in that order, all with the same red.
    ''' </summary>
    Private Sub Dessin_semelle_1_pieu(ByVal g As Graphics, ByVal Support As Integer, ByVal largeur As Integer, ByVal Hauteur As Integer, ByVal red As Double)

        ' A default font is created so Police1 always holds a font. For Supports 1 to 3 it is
        ' disposed and replaced by a bold font sized for that support.
        Dim Police1 As New Font("Times New Roman", 24)
        Dim Brosse As New SolidBrush(Color.Black)
        Dim sx, Y As Single
        Dim OriX, OriY As Integer
        Dim sizef As SizeF
        Dim texte As String = String.Empty

        With General.Semel
            texte = "Semelle " & .Nom
        End With
        Select Case Support
            Case 1, 2
                Police1.Dispose()
                Police1 = New Font("Times New Roman", 24, FontStyle.Bold)
                Y = 25
            Case 3
                Police1.Dispose()
                Police1 = New Font("Times New Roman", 16, FontStyle.Bold)
                Y = 5
        End Select
        sizef = g.MeasureString(texte, Police1)
        ' Centres the title horizontally: half the space left after the text width.
        sx = (largeur - sizef.Width) / 2
        g.DrawString(texte, Police1, Brosse, sx, Y)

        Select Case Support
            Case 1


                ' The X section's base sits 95% down the area, raised by the longer of the pile
                ' and barrette stubs so the stub stays inside the area. Screen y grows downward,
                ' so subtracting moves up. Doubles assigned to these Integers are rounded.
                OriX = 0.1 * largeur
                OriY = 0.95 * Hauteur - red * Max(General.Pieu.amorce, General.Barrette.amorce)
                Semelle_Coupe_Pieux(g, Support, 1, OriX, OriY, red)

                ' The reinforcement routine depends on Methode_de_Calcul and, for method 2, on
                ' Modele_Arma_1pieu. TirantComprime takes the section number before Support, while
                ' the other routines take it after.
                Select Case General.Semel.Methode_de_Calcul
                    Case 1
                        Armatures_Coupe_1Pieu_TirantComprime(g, 1, Support, OriX, OriY, red)

                    Case 2
                        Select Case General.Semel.Modele_Arma_1pieu
                            Case 1
                                Armatures_Coupe_1Pieu_Rocher(g, Support, 1, OriX, OriY, red)
                            Case 2

                            Case 3
                                Armatures_Coupe_1Pieu_2demiPanier(g, Support, 1, OriX, OriY, red)

                            Case 4


                        End Select
                    Case 3
                        Armatures_Coupe_1Pieu_CadresPanier_X(g, Support, 1, OriX, OriY, red)

                End Select

                OriX = 0.1 * largeur
                ' The Y section goes above the X section. OriY moves up by the X section's cap,
                ' column stub and pile stub heights, plus a 200-unit gap.
                OriY = OriY - red * (General.Semel.h + General.Poto.amorce + Max(General.Pieu.amorce, General.Barrette.amorce)) - 200
                Semelle_Coupe_Pieux(g, Support, 2, OriX, OriY, red)
                Select Case General.Semel.Methode_de_Calcul
                    Case 1
                        Armatures_Coupe_1Pieu_TirantComprime(g, 2, Support, OriX, OriY, red)

                    Case 2
                        Select Case General.Semel.Modele_Arma_1pieu
                            Case 1
                                Armatures_Coupe_1Pieu_Rocher(g, Support, 2, OriX, OriY, red)
                            Case 2

                            Case 3
                                Armatures_Coupe_1Pieu_2demiPanier(g, Support, 2, OriX, OriY, red)

                            Case 4


                        End Select
                    Case 3
                        ' Method 3 uses the _Y variant for the Y section and the _X variant for
                        ' the X section.
                        Armatures_Coupe_1Pieu_CadresPanier_Y(g, Support, 2, OriX, OriY, red)

                End Select
            Case 2
                OriX = 0.1 * largeur
                OriY = 0.95 * Hauteur - red * Max(General.Pieu.amorce, General.Barrette.amorce)
                Semelle_Coupe_Pieux(g, Support, 1, OriX, OriY, red)
                Select Case General.Semel.Methode_de_Calcul
                    Case 1
                        Armatures_Coupe_1Pieu_TirantComprime(g, 1, Support, OriX, OriY, red)

                    Case 2
                        Select Case General.Semel.Modele_Arma_1pieu
                            Case 1
                                Armatures_Coupe_1Pieu_Rocher(g, Support, 1, OriX, OriY, red)
                            Case 2

                            Case 3
                                Armatures_Coupe_1Pieu_2demiPanier(g, Support, 1, OriX, OriY, red)

                            Case 4


                        End Select
                    Case 3
                        Armatures_Coupe_1Pieu_CadresPanier_X(g, Support, 1, OriX, OriY, red)

                End Select


                OriX = 0.1 * largeur
                ' Same stacking as Support 1, with a 100-unit gap between the two sections.
                OriY = OriY - red * (General.Semel.h + General.Poto.amorce + Max(General.Pieu.amorce, General.Barrette.amorce)) - 100

                Semelle_Coupe_Pieux(g, Support, 2, OriX, OriY, red)
                Select Case General.Semel.Methode_de_Calcul
                    Case 1
                        Armatures_Coupe_1Pieu_TirantComprime(g, 2, Support, OriX, OriY, red)

                    Case 2
                        Select Case General.Semel.Modele_Arma_1pieu
                            Case 1
                                Armatures_Coupe_1Pieu_Rocher(g, Support, 2, OriX, OriY, red)
                            Case 2

                            Case 3
                                Armatures_Coupe_1Pieu_2demiPanier(g, Support, 2, OriX, OriY, red)

                            Case 4


                        End Select
                    Case 3
                        Armatures_Coupe_1Pieu_CadresPanier_Y(g, Support, 2, OriX, OriY, red)


                End Select

                ' Supports 2 and 3 draw the Pyramide resource image in the top-left corner;
                ' Support 1 does not.
                g.DrawImage(My.Resources.Pyramide, 5, 5)
            Case 3
                ' Support 3 places both sections at the same fixed left edge. The X section's base
                ' is at y 160 and the Y section's base at y 60.
                OriX = 20
                OriY = 160
                Semelle_Coupe_Pieux(g, Support, 1, OriX, OriY, red)

                Select Case General.Semel.Methode_de_Calcul
                    Case 1
                        Armatures_Coupe_1Pieu_TirantComprime(g, 1, Support, OriX, OriY, red)

                    Case 2
                        Select Case General.Semel.Modele_Arma_1pieu
                            Case 1
                                Armatures_Coupe_1Pieu_Rocher(g, Support, 1, OriX, OriY, red)
                            Case 2

                            Case 3
                                Armatures_Coupe_1Pieu_2demiPanier(g, Support, 1, OriX, OriY, red)

                            Case 4


                        End Select
                    Case 3


                        Armatures_Coupe_1Pieu_CadresPanier_X(g, Support, 1, OriX, OriY, red)

                End Select




                OriY = 60
                Semelle_Coupe_Pieux(g, Support, 2, OriX, OriY, red)

                Select Case General.Semel.Methode_de_Calcul
                    Case 1
                        Armatures_Coupe_1Pieu_TirantComprime(g, 2, Support, OriX, OriY, red)

                    Case 2
                        Select Case General.Semel.Modele_Arma_1pieu
                            Case 1
                                Armatures_Coupe_1Pieu_Rocher(g, Support, 2, OriX, OriY, red)
                            Case 2

                            Case 3
                                Armatures_Coupe_1Pieu_2demiPanier(g, Support, 2, OriX, OriY, red)

                            Case 4


                        End Select
                    Case 3
                        Armatures_Coupe_1Pieu_CadresPanier_Y(g, Support, 2, OriX, OriY, red)

                End Select
                g.DrawImage(My.Resources.Pyramide, 5, 5)

        End Select


        Select Case Support
            Case 1, 2
                ' For Supports 1 and 2 the elevation's left edge is offset so a cap of width bx is
                ' centred on the area, with its base 75% down, raised by the stub height. For
                ' Support 3 the origin is shifted by the full scaled bx from the middle and set at
                ' y 120.
                OriX = 0.5 * largeur - red * General.Semel.bx / 2
                OriY = 0.75 * Hauteur - red * Max(General.Pieu.amorce, General.Barrette.amorce)
            Case 3
                OriX = largeur / 2 - red * General.Semel.bx
                OriY = 120
        End Select
        Elevation_Semelle(g, Support, OriX, OriY, red)
        Nomenclature_Semelle(g, Support, largeur, Hauteur)
        ' Releases the font and brush created in this routine.
        Police1.Dispose() : Brosse.Dispose()

    End Sub
    ''' <summary>
    ''' Draws one section of the cap: its outline, width and height dimensions, the piles or
    ''' barrettes below it, the column stub above it and the section title. Coupe 1 cuts along X
    ''' using bx; Coupe 2 cuts along Y using by. OriX, OriY is the bottom-left corner of the cap.
    ''' </summary>
    Private Sub Semelle_Coupe_Pieux(ByVal g As Graphics, ByVal Support As Integer, ByVal Coupe As Integer,
                                    ByVal OriX As Integer, ByVal OriY As Integer,
                                     ByVal red As Double)

        Dim C, px, pieuX, pieuLx, pieuX2, pieuY, pieuY2, pieuLy, poY As Single
        Dim Espace, Espace2, Espace3 As Integer
        Dim Y, Y2 As Single
        Dim sizef As SizeF
        Dim Police1 As New Font("Times New Roman", 8)
        Dim Police2 As New Font("Times New Roman", 12)
        Dim Brosse As New SolidBrush(Color.Black)
        Dim Trait_Fin As New Pen(Color.Black, 1)
        Dim Trait_Fort As New Pen(Color.Black, 1)
        Dim texte As String = String.Empty

        ' Pen widths, fonts and spacings depend on Support. Espace is how far axis lines overhang,
        ' Espace2 is the offset of leaders and labels, and Espace3 is half the size of the
        ' 45-degree tick marks.
        With General.Semel
            Select Case Support
                Case 1, 2
                    Trait_Fin.Dispose() : Trait_Fort.Dispose() : Police2.Dispose()
                    Trait_Fin = New Pen(Color.Black, 1)
                    Trait_Fort = New Pen(Color.Black, 2)
                    Police2 = New Font("Times New Roman", 16, FontStyle.Bold)
                    Espace = 15
                    Espace2 = 30
                    Espace3 = 4
                Case 3
                    Trait_Fin.Dispose() : Trait_Fort.Dispose() : Police2.Dispose()
                    Trait_Fin = New Pen(Color.Black, 0.2)
                    Trait_Fort = New Pen(Color.Black, 1)
                    Police2 = New Font("Times New Roman", 12, FontStyle.Bold)
                    Espace = 5
                    Espace2 = 10
                    Espace3 = 1
            End Select
            ' px is the cap's right edge. The label is the width multiplied by 100 and rounded to
            ' a whole number.
            Select Case Coupe
                Case 1
                    px = OriX + red * .bx
                    texte = (.bx * 100).ToString("#0")
                Case 2
                    px = OriX + red * .by
                    texte = (.by * 100).ToString("#0")
            End Select
            ' C is the cap's top edge, h scaled up from the base. The four lines draw the cap
            ' rectangle.
            C = OriY - red * .h
            g.DrawLine(Trait_Fort, OriX, OriY, OriX, C)
            g.DrawLine(Trait_Fort, px, OriY, px, C)
            g.DrawLine(Trait_Fort, OriX, C, px, C)
            g.DrawLine(Trait_Fort, OriX, OriY, px, OriY)
            sizef = g.MeasureString(texte, Police1)
            ' The width dimension line sits two text heights below the base. It has slash ticks at
            ' both ends, and its label is drawn one text height below the base.
            Y2 = OriY + 2 * sizef.Height
            g.DrawLine(Trait_Fin, OriX, Y2, px, Y2)
            g.DrawLine(Trait_Fin, OriX - Espace3, Y2 + Espace3, OriX + Espace3, Y2 - Espace3)
            g.DrawLine(Trait_Fin, px - Espace3, Y2 + Espace3, px + Espace3, Y2 - Espace3)
            g.DrawString(texte, Police1, Brosse, (OriX + px) / 2 - sizef.Width / 2, OriY + sizef.Height)
            Select Case Coupe
                Case 1
                    Select Case .type
                        Case 1
                            ' Type 1 has a single pile centred in bx. pieuY = 0 turns off the
                            ' second-pile drawing below.
                            pieuX = OriX + red * (.bx - General.Pieu.Øpieu) / 2
                            pieuX2 = pieuX + red * General.Pieu.Øpieu
                            pieuY = 0
                            pieuLy = 0
                            Y2 = OriY + red * General.Pieu.amorce

                        Case 2, 4
                            ' Types 2 and 4 draw two piles of diameter Øpieu whose left edges are
                            ' pieuLx apart, centred as a pair. For example, bx 3, Ø 0.8 and pieuLx
                            ' 2 put the edges at 0.1 to 0.9 and 2.1 to 2.9, leaving 0.1 on each
                            ' side.
                            pieuX = OriX + red * (.bx - General.Pieu.Øpieu - General.Pieu.pieuLx) / 2
                            pieuX2 = pieuX + red * General.Pieu.Øpieu
                            pieuY = pieuX + red * General.Pieu.pieuLx
                            pieuLy = pieuY + red * General.Pieu.Øpieu
                            Y2 = OriY + red * General.Pieu.amorce

                        Case 3
                            ' Type 3 draws two barrettes Bar_x thick whose left edges are Bar_L
                            ' apart, centred the same way. Their stub is the barrette stub.
                            pieuX = OriX + red * (.bx - General.Barrette.Bar_x - General.Barrette.Bar_L) / 2
                            pieuX2 = pieuX + red * General.Barrette.Bar_x
                            pieuY = pieuX + red * General.Barrette.Bar_L
                            pieuLy = pieuY + red * General.Barrette.Bar_x
                            Y2 = OriY + red * General.Barrette.amorce

                    End Select
                Case 2
                    ' In the Y section, types 1 and 2 show one pile and type 3 shows one barrette
                    ' of depth Bar_y. Only type 4 sets pieuY, using pieuLy as the spacing.
                    ' Otherwise pieuY keeps its initial value of 0.
                    Select Case .type
                        Case 1, 2
                            pieuX = OriX + red * (.by - General.Pieu.Øpieu) / 2
                            pieuX2 = pieuX + red * General.Pieu.Øpieu
                            Y2 = OriY + red * General.Pieu.amorce

                        Case 3
                            pieuX = OriX + red * (.by - General.Barrette.Bar_y) / 2
                            pieuX2 = pieuX + red * General.Barrette.Bar_y
                            Y2 = OriY + red * General.Barrette.amorce
                        Case 4
                            pieuX = OriX + red * (.by - General.Pieu.Øpieu - General.Pieu.pieuLy) / 2
                            pieuX2 = pieuX + red * General.Pieu.Øpieu

                            pieuY = pieuX + red * General.Pieu.pieuLy
                            pieuLy = pieuY + red * General.Pieu.Øpieu

                            Y2 = OriY + red * General.Pieu.amorce

                    End Select

            End Select
            ' Draws the first pile's sides from the cap base down to Y2, then a dash-dot line
            ' across its bottom that overhangs by Espace on each side.
            g.DrawLine(Trait_Fort, pieuX, OriY, pieuX, Y2)
            g.DrawLine(Trait_Fort, pieuX2, OriY, pieuX2, Y2)
            Trait_Fin.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            g.DrawLine(Trait_Fin, pieuX - Espace, Y2, pieuX2 + Espace, Y2)
            ' The second pile is drawn only when pieuY was set. A small threshold is used instead
            ' of an exact zero test on a Single.
            If pieuY > 0.00001 Then
                Trait_Fin.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                g.DrawLine(Trait_Fort, pieuY, OriY, pieuY, Y2)
                g.DrawLine(Trait_Fort, pieuLy, OriY, pieuLy, Y2)
                Trait_Fin.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                g.DrawLine(Trait_Fin, pieuY - Espace, Y2, pieuLy + Espace, Y2)
            End If
            ' DashStyle is changed on the same Trait_Fin pen throughout this routine. Resetting it
            ' to Solid keeps the later dimension and leader lines solid.
            Trait_Fin.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            ' The pile label's leader sits three quarters of the way down the stub. It is labelled
            ' with the barrette size for type 3 and with the pile diameter otherwise.
            If .type = 3 Then
                Y = OriY + red * 3 * General.Barrette.amorce / 4
                texte = "Barrette : " & (General.Barrette.Bar_x * 100).ToString("#0") & " x " & (General.Barrette.Bar_y * 100).ToString("#0")
            Else
                Y = OriY + red * 3 * General.Pieu.amorce / 4
                texte = "Ø pieu: " & (General.Pieu.Øpieu * 100).ToString("#0")
            End If
            sizef = g.MeasureString(texte, Police1)
            ' The leader runs from the pile's left edge to past its right edge by Espace2 plus the
            ' text width, so the label sits on it. Ticks mark both pile faces.
            g.DrawLine(Trait_Fin, pieuX, Y, pieuX2 + Espace2 + sizef.Width, Y)
            g.DrawLine(Trait_Fin, pieuX - Espace3, Y + Espace3, pieuX + Espace3, Y - Espace3)
            g.DrawLine(Trait_Fin, pieuX2 - Espace3, Y + Espace3, pieuX2 + Espace3, Y - Espace3)
            g.DrawString(texte, Police1, Brosse, pieuX2 + Espace2, Y - sizef.Height)
            ' Coupe Poteau
            Select Case Coupe
                Case 1
                    ' The column stub is centred on the cap width. pieuX2 is reused here as the
                    ' column's right edge.
                    px = OriX + red * (.bx - General.Poto.px) / 2
                    pieuX2 = px + red * General.Poto.px
                Case 2
                    px = OriX + red * (.by - General.Poto.py) / 2
                    pieuX2 = px + red * General.Poto.py
            End Select
            C = OriY - red * .h
            Y2 = OriY - red * (.h + General.Poto.amorce)
            g.DrawLine(Trait_Fort, px, C, px, Y2)
            g.DrawLine(Trait_Fort, pieuX2, C, pieuX2, Y2)
            Trait_Fin.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            g.DrawLine(Trait_Fin, px - Espace, Y2, pieuX2 + Espace, Y2)
            Trait_Fin.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            ' The column label sits halfway up the stub. It shows px x py for square and
            ' rectangular columns and px alone as the diameter of a round column.
            Y = OriY - red * (.h + General.Poto.amorce / 2)
            Select Case General.Poto.CoffragePoteau
                Case 1
                    texte = "poteau carré: " & (General.Poto.px * 100).ToString("#0") & " x " & (General.Poto.py * 100).ToString("#0")

                Case 2
                    texte = "poteau rectangulaire: " & (General.Poto.px * 100).ToString("#0") & " x " & (General.Poto.py * 100).ToString("#0")
                Case 3
                    texte = "poteau circulaire diamètre: " & (General.Poto.px * 100).ToString("#0")

            End Select
            sizef = g.MeasureString(texte, Police1)
            g.DrawLine(Trait_Fin, px, Y, pieuX2 + Espace2 + sizef.Width, Y)
            g.DrawLine(Trait_Fin, px - Espace3, Y + Espace3, px + Espace3, Y - Espace3)
            g.DrawLine(Trait_Fin, pieuX2 - Espace3, Y + Espace3, pieuX2 + Espace3, Y - Espace3)
            g.DrawString(texte, Police1, Brosse, pieuX2 + Espace2, Y - sizef.Height)

            Select Case Coupe
                Case 1
                    texte = "Coupe suivant X"
                    sizef = g.MeasureString(texte, Police2)
                    C = OriX + red * .bx / 2 - sizef.Width / 2
                Case 2
                    texte = "Coupe suivant Y"
                    sizef = g.MeasureString(texte, Police2)
                    C = OriX + red * .by / 2 - sizef.Width / 2

            End Select
            ' The title goes above the column stub, with Espace2 of clearance. If that would fall
            ' within two text heights of the top, it is pinned one text height down.
            Y = OriY - red * (.h + General.Poto.amorce) - Espace2 - sizef.Height
            If Y < 2 * sizef.Height Then Y = sizef.Height
            g.DrawString(texte, Police2, Brosse, C, Y)

            Y = OriY - red * .h

            ' The height dimension is drawn Espace2 left of the cap, ticked at the base and at the
            ' top. Its label is drawn at (OriY+Y)/2 + half a text height, left of the line.
            g.DrawLine(Trait_Fin, OriX - Espace2, OriY, OriX - Espace2, Y)
            g.DrawLine(Trait_Fin, OriX - Espace2 - Espace3, OriY + Espace3, OriX - Espace2 + Espace3, OriY - Espace3)
            g.DrawLine(Trait_Fin, OriX - Espace2 - Espace3, Y + Espace3, OriX - Espace2 + Espace3, Y - Espace3)
            texte = (.h * 100).ToString("#0")
            sizef = g.MeasureString(texte, Police1)
            g.DrawString(texte, Police1, Brosse, OriX - Espace2 - sizef.Width, (OriY + Y) / 2 + sizef.Height / 2)

        End With
        Police1.Dispose() : Police2.Dispose() : Brosse.Dispose() : Trait_Fin.Dispose() : Trait_Fort.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the reinforcement in one section: the horizontal ties and, under method 2, the
    ''' vertical bars with hooks, a marked leader and, from model 30 on, the pins. The section
    ''' number and origin mean the same as in Semelle_Coupe_Pieux.
    ''' </summary>
    Private Sub Armatures_Coupe_1Pieu_Rocher(ByVal g As Graphics, ByVal Support As Integer, ByVal Coupe As Integer, ByVal OriX As Integer, ByVal OriY As Integer,
                                             ByVal red As Double)
        Dim Y2, X2, D, Di, X, cenX, Y, cenY, c, pieuX, pieuY As Single
        Dim st As Double
        Dim Espace, Espace2, Espace3, D2, n As Integer
        Dim sizef As SizeF
        Dim Police1 As New Font("Times New Roman", 8)
        Dim Police2 As New Font("Times New Roman", 12)
        Dim Brosse As New SolidBrush(Color.Black)
        Dim Trait_Fin As New Pen(Color.Black, 1)
        Dim Trait_Fort As New Pen(Color.Black, 1)
        Dim texte As String = String.Empty
        Dim Semel As clsSemelle = General.Semel
        With Semel
            Select Case Support
                Case 1, 2
                    Trait_Fin.Dispose() : Trait_Fort.Dispose() : Police2.Dispose()
                    Trait_Fin = New Pen(Color.Black, 1)
                    Trait_Fort = New Pen(Color.Black, 2)
                    Police2 = New Font("Times New Roman", 16, FontStyle.Bold)
                    Espace = 15
                    Espace2 = 30
                    Espace3 = 4
                Case 3
                    Trait_Fin.Dispose() : Trait_Fort.Dispose() : Police2.Dispose()
                    Trait_Fin = New Pen(Color.Black, 0.2)
                    Trait_Fort = New Pen(Color.Black, 1)
                    Police2 = New Font("Times New Roman", 12, FontStyle.Bold)
                    Espace = 5
                    Espace2 = 10
                    Espace3 = 1
            End Select
            Dim X3, X4, Y3 As Single
            ' Y2 starts at the cap's top. X2 and X3 are the inner bar lines, each enrLat + 0.02 in
            ' from a side face, using bx or by according to the section.
            Y2 = OriY - red * .h
            st = 0
            X2 = OriX + red * (.enrLat + 0.02)
            If Coupe = 1 Then
                X3 = OriX + red * (.bx - .enrLat - 0.02)
            Else
                X3 = OriX + red * (.by - .enrLat - 0.02)
            End If

            If Support = 3 Then
                ' D is the diameter of the filled bar dots and the size of the hooks: 1 for
                ' Support 3 and 5 otherwise.
                D = 1
            Else
                D = 5
            End If

            ' Tie i sits at the running sum of CadreHA.st(0) through st(i-1) below the top. For
            ' example, spacings 0.05 and 0.15 place ties at 0.05 and 0.20. Each tie is a line with
            ' a dot at each end; the right dot is pulled left by Espace3.
            For i = 1 To .CadreHA.nAt
                st += .CadreHA.st(i - 1)
                Y = Y2 + red * st
                g.FillEllipse(Brosse, X2, Y - D / 2, D, D)
                g.FillEllipse(Brosse, X3 - Espace3, Y - D / 2, D, D)
                g.DrawLine(Trait_Fin, X2, Y, X3, Y)
            Next
            If .Methode_de_Calcul = 2 Then
                X2 = X2 + D
                '' Longitudinales du sommet
                Y2 = OriY - red * (.enrInf + 0.02)
                Y2 = Y2 - D
                Y3 = OriY - red * (.h - .enrSup - 0.02)
                g.DrawLine(Trait_Fin, X2, Y2, X2, Y3)
                ' GDI+ angles run clockwise on screen, so a sweep of -180 from 0 draws the upper
                ' half circle and a sweep of 180 draws the lower half. With the short legs that
                ' follow (down 2D at the top, up D at the bottom), each bar end gets a hook.
                g.DrawArc(Trait_Fin, X2, Y3 - D / 2, D, D, 0, -180)
                g.DrawArc(Trait_Fin, X2, Y2, D, D, 0, 180)
                g.DrawLine(Trait_Fin, X2 + D, Y3, X2 + D, Y3 + 2 * D)
                g.DrawLine(Trait_Fin, X2 + D, Y2, X2 + D, Y2 - D)
                ' The right bar mirrors the left one, D inside X3, with its hooks turned toward
                ' the left bar.
                X3 = X3 - D
                g.DrawLine(Trait_Fin, X3, Y2, X3, Y3)
                g.DrawArc(Trait_Fin, X3 - D, Y3 - D / 2, D, D, 0, -180)
                g.DrawArc(Trait_Fin, X3 - D, Y2, D, D, 0, 180)
                g.DrawLine(Trait_Fin, X3 - D, Y3, X3 - D, Y3 + 2 * D)
                g.DrawLine(Trait_Fin, X3 - D, Y2, X3 - D, Y2 - D)
                ' The leader is placed midway between the first two tie spacings below the top bar
                ' end. This reads CadreHA.st(0) and st(1), so at least two spacings must exist.
                Y = Y3 + red * (.CadreHA.st(0) + .CadreHA.st(1)) / 2
                If Coupe = 1 Then
                    ' The leader ends Espace2 to the right of the cap's right face, where the
                    ' circled mark starts.
                    cenX = OriX + red * .bx + Espace2
                Else
                    cenX = OriX + red * .by + Espace2
                End If
                g.DrawLine(Trait_Fin, X2 - D, Y, cenX, Y)
                g.DrawLine(Trait_Fin, X2 - Espace3, Y + Espace3, X2 + Espace3, Y - Espace3)
                g.DrawLine(Trait_Fin, X3 - Espace3, Y + Espace3, X3 + Espace3, Y - Espace3)

                texte = "2"
                sizef = g.MeasureString(texte, Police1)
                ' The mark "2" is drawn inside a circle whose diameter is the larger of the text's
                ' width and height, with the text centred horizontally in it.
                Di = Max(sizef.Width, sizef.Height)
                pieuX = cenX + Di / 2 - sizef.Width / 2
                pieuY = Y - sizef.Height / 2
                g.DrawString(texte, Police1, Brosse, pieuX, pieuY)
                g.DrawEllipse(Trait_Fin, cenX, pieuY, Di, Di)

                Select Case Coupe
                    Case 1
                        ' Pins are drawn only when Modele_Ferraillage_1pieu is 30 or more. The X
                        ' section spaces nepingleY pins evenly across bx from the cap's outer
                        ' face. For example, bx 1.2 and 3 pins give a spacing of 0.3, at 0.3, 0.6
                        ' and 0.9.
                        If Semel.Modele_Ferraillage_1pieu >= 30 Then
                            'Épingles suivant x
                            st = .bx / (.nepingleY + 1)
                            X2 = OriX
                            For i = 1 To .nepingleY

                                X2 = X2 + red * st
                                g.DrawLine(Trait_Fin, X2, Y2, X2, Y3)
                                g.DrawLine(Trait_Fin, X2 - Espace3, Y + Espace3, X2 + Espace3, Y - Espace3)
                                g.DrawArc(Trait_Fin, X2, Y3 - D / 2, D, D, 0, -180)
                                g.DrawArc(Trait_Fin, X2, Y2, D, D, 0, 180)
                                g.DrawLine(Trait_Fin, X2 + D, Y3, X2 + D, Y3 + 2 * D)
                                g.DrawLine(Trait_Fin, X2 + D, Y2, X2 + D, Y2 - D)
                            Next
                        End If
                    Case 2
                        If Semel.Modele_Ferraillage_1pieu >= 30 Then
                            'Épingles suivant Y
                            st = .by / (.nepingleX + 1)
                            X2 = OriX
                            For i = 1 To .nepingleX

                                X2 = X2 + red * st
                                g.DrawLine(Trait_Fin, X2, Y2, X2, Y3)
                                g.DrawLine(Trait_Fin, X2 - Espace3, Y + Espace3, X2 + Espace3, Y - Espace3)
                                g.DrawArc(Trait_Fin, X2, Y3 - D / 2, D, D, 0, -180)
                                g.DrawArc(Trait_Fin, X2, Y2, D, D, 0, 180)
                                g.DrawLine(Trait_Fin, X2 + D, Y3, X2 + D, Y3 + 2 * D)
                                g.DrawLine(Trait_Fin, X2 + D, Y2, X2 + D, Y2 - D)
                            Next
                        End If
                End Select

            Else

            End If

        End With
        ' Releases the fonts, brush and pens created in this routine.
        Police1.Dispose() : Police2.Dispose() : Brosse.Dispose() : Trait_Fin.Dispose() : Trait_Fort.Dispose()
    End Sub
End Module
