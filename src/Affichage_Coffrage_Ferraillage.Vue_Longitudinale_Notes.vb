' Draws the longitudinal view of a reinforced footing onto a Graphics surface and writes the text
' notes that go with it. Armature_Vue_Longitudinale reads the shared Semel record: bottom layers
' LitInf, construction bar Ha_Construct, top layers LitSup, and the spacing lists CadreHA.st and
' CadreHA_H.st. It maps model lengths to drawing points as Orix or Oriy plus or minus redw times
' the length. Heights are subtracted from Oriy, so upward in the model is upward on screen. A
' single Repere counter runs through all five drawing sections, so the circled tags are numbered
' consecutively in drawing order. Ecriture_complements_Dessin_Ndc writes the concrete, steel,
' cover and bending notes from bet, aci and Semel, and calls Affichage_Classe_Exposition for the
' exposure-class line.
Imports System.Drawing.Drawing2D

Partial Module Affichage_Coffrage_Ferraillage

    ''' <summary>
    ''' Draws five groups in a fixed order: bottom layers, the bottom construction bar, top layers,
    ''' main stirrups with their spacing chain, and horizontal frames with their spacing chain. The
    ''' order matters because each group takes the next tag number from Repere. The pen's DashStyle
    ''' and DashCap are switched during drawing and reset to Solid and Flat, so the caller gets its
    ''' pen back in that state.
    ''' </summary>
    Private Sub Armature_Vue_Longitudinale(ByVal g As Graphics, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByVal Orix As Single, ByVal Oriy As Single, ByVal redw As Double, ByVal Support As Integer, ByVal Largeur As Integer, ByVal Hauteur As Integer)
        'Objectif : Tracer la vue longitudinale d'une semelle ferraillée
        ' Unités des dessins en Cm
        Dim Xdeb As Single
        Dim Xfin As Single
        Dim Y As Single
        Dim YNu As Single
        Dim nu As Integer
        Dim Repere As Integer

        Dim Ymax As Single
        Dim mywidth As Single
        Dim myheight As Single
        Dim CoupeHA As Integer
        Dim ii As Integer
        Dim Dcercle As Integer
        Dim w As SizeF
        Dim coef As Integer
        Dim C As String

        Dim haut As Double
        '
        With Semel
            '   Choix du pas de dessin nu en fonction du support
            '-----------------------------------------------------------------------------
            Select Case Support
                ' nu is the gap in drawing units between stacked layers and the half-length of
                ' dimension ticks. Dcercle is the tag circle diameter, and coef pushes the tag row
                ' below the amorce level. A Support value other than 1, 2 or 3 leaves all three at
                ' 0.
                Case 1, 2
                    nu = 4
                    Dcercle = 20
                    coef = 20
                Case 3
                    nu = 1
                    Dcercle = 4
                    coef = 11
            End Select
            '
            '   1) Dessin des lits inférieurs d'armatures longitudinales
            '-----------------------------------------------------------------------------
            For ii = 1 To .LitInf.Count
                ' Bar ends come from X1acier and X2acier scaled by redw. Because these are model
                ' lengths, they move with the zoom, while the nu layer offset below is a fixed
                ' number of drawing units.
                Xdeb = Orix + redw * .LitInf(ii - 1).X1acier
                Xfin = Orix + redw * .LitInf(ii - 1).X2acier
                ' Layer 1 sits at cover plus stirrup diameter above the underside, and each
                ' further layer is raised by nu. With Support 1 (nu = 4), layer 3 is drawn 8 units
                ' above layer 1.
                Y = Oriy - redw * (.enrInf + .CadreHA.ØHA) - 1 * nu * (ii - 1)
                g.DrawLine(mypen, Xdeb, Y, Xfin, Y)
                '
                Repere = ii
                C = Format(ii, "##")
                w = g.MeasureString(C, myFont)
                ' The tag row lies below the origin by the Pieu or Barrette amorce, scaled, plus
                ' coef. A .type outside 1 to 4 keeps the previous Ymax.
                Select Case .type
                    Case 1, 2, 4
                        Ymax = Oriy + redw * Pieu.amorce + coef
                    Case 3
                        Ymax = Oriy + redw * Barrette.amorce + coef
                End Select
                mypen.DashStyle = Drawing2D.DashStyle.Dot
                ' Leaders for layers 1 to 3 are fanned around Largeur / 2 at steps of 2·Dcercle.
                ' With Largeur = 600 and Support 1, they fall at x = 260, 300 and 340. A fourth
                ' layer has no case, so it keeps the bar-end x values computed above.
                Select Case ii
                    Case 1
                        Select Case Support
                            Case 1, 2
                                Xdeb = Largeur / 2 - 2 * Dcercle
                                Xfin = Xdeb + Dcercle / 2
                            Case 3
                                Xdeb = Largeur / 2 - 2 * Dcercle
                                Xfin = Xdeb + Dcercle
                        End Select
                    Case 2
                        Select Case Support
                            Case 1, 2
                                Xdeb = Largeur / 2
                                Xfin = Xdeb + Dcercle / 2
                            Case 3
                                Xdeb = Largeur / 2
                                Xfin = Xdeb + Dcercle
                        End Select
                    Case 3
                        Select Case Support
                            Case 1, 2
                                Xdeb = Largeur / 2 + 2 * Dcercle
                                Xfin = Xdeb + Dcercle / 2
                            Case 3
                                Xdeb = Largeur / 2 + 2 * Dcercle
                                Xfin = Xdeb + Dcercle
                        End Select
                End Select

                ' The dotted leader drops from the bar level to the tag row, then turns right to
                ' Xfin. With Support 1 or 2 the horizontal leg is half a circle diameter long;
                ' with Support 3 it is a full diameter.
                g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                g.DrawLine(mypen, Xdeb, Ymax, Xfin, Ymax)
                mypen.DashStyle = Drawing2D.DashStyle.Solid
                ' The circle's left edge touches the leader end and its centre is at Ymax. The
                ' label is centred at Xfin + Dcercle/2, which is why half the measured text width
                ' is subtracted.
                g.DrawEllipse(mypen, Xfin, CSng(Ymax - Dcercle / 2), Dcercle, Dcercle)
                Xdeb = Xfin + Dcercle / 2 - w.Width / 2
                Y = Ymax - w.Height / 2
                g.DrawString(C, myFont, myBrush, Xdeb, Y)
                '
                Xdeb = Orix + redw * .LitInf(ii - 1).X1acier
                Y = Oriy - redw * (.enrInf + .CadreHA.ØHA) - 1 * nu * (ii - 1)
                ' In GDI+, arc angles run clockwise from the positive x-axis, so 90° is the bottom
                ' of the bend circle. Both hooks start at that point, where the straight bar meets
                ' the bend.
                Dim ang As Single = 90
                CoupeHA = Indice_Acier(.LitInf(ii - 1).ØHA)
                ' The bend is drawn along the bar axis, so its diameter is the mandrel diameter
                ' plus one bar diameter.
                Dim diameter As Double = .LitInf(ii - 1).ØDM1 + .LitInf(ii - 1).ØHA
                ' The left hook is drawn only when L12acier exceeds 0.01. The circle's bounding
                ' square is centred horizontally on the bar start, and its bottom sits on the bar
                ' line. A positive sweep of Angle degrees turns clockwise from the bottom, toward
                ' the left and then up.
                If .LitInf(ii - 1).L12acier > 0.01 Then
                    Dim U As Single
                    U = .LitInf(ii - 1).Angle
                    '           Coude gauche inférieur
                    '----------------------------------------------------------------------
                    Ymax = Y - redw * diameter
                    mywidth = redw * diameter
                    myheight = redw * diameter
                    g.DrawArc(mypen, Xdeb - mywidth / 2, Ymax, mywidth, myheight, ang, U)
                    If .LitInf(ii - 1).L11acier > 0.01 Then
                        ' Angle − 90 is converted to radians to find where the bend ends. For a
                        ' 90° hook, U = 0: the leg starts at X1 − diameter/2, at mid-height of the
                        ' circle, and rises straight up by L11acier. For 180°, U = π/2: it starts
                        ' at the top of the circle above X1 and runs right by L11acier.
                        U = (.LitInf(ii - 1).Angle - 90) * Math.PI / 180
                        Xfin = Orix + redw * (.LitInf(ii - 1).X1acier - diameter / 2 * Math.Cos(U))
                        Ymax = Y - redw * (diameter / 2 + diameter / 2 * Math.Sin(U))
                        ' mywidth and myheight are reused here as the end point of the straight
                        ' leg, not as sizes.
                        mywidth = Xfin + Math.Sin(U) * redw * .LitInf(ii - 1).L11acier
                        myheight = Ymax - Math.Cos(U) * redw * .LitInf(ii - 1).L11acier
                        g.DrawLine(mypen, Xfin, Ymax, mywidth, myheight)
                    End If
                End If
                '           Coude droit inférieur
                '----------------------------------------------------------------------
                Xdeb = Orix + redw * .LitInf(ii - 1).X2acier
                Y = Oriy - redw * (.enrInf + .CadreHA.ØHA) - 1 * nu * (ii - 1)
                ' The right hook mirrors the left one. A negative sweep turns counter-clockwise
                ' from the bottom, toward the right, and the straight leg uses −sin(U) so it heads
                ' left. The leg is drawn only when both L22acier and L21acier exceed 0.01.
                If .LitInf(ii - 1).L22acier > 0.01 Then
                    Dim U As Single
                    U = -.LitInf(ii - 1).Angle
                    '
                    YNu = Y - redw * diameter
                    mywidth = redw * diameter
                    myheight = redw * diameter
                    g.DrawArc(mypen, Xdeb - mywidth / 2, YNu, mywidth, myheight, ang, U)
                    If .LitInf(ii - 1).L21acier > 0.01 Then
                        U = (.LitInf(ii - 1).Angle - 90) * Math.PI / 180
                        Xfin = Orix + redw * (.LitInf(ii - 1).X2acier + diameter / 2 * Math.Cos(U))
                        Ymax = Y - redw * (diameter / 2 + diameter / 2 * Math.Sin(U))
                        mywidth = Xfin - Math.Sin(U) * redw * .LitInf(ii - 1).L21acier
                        myheight = Ymax - Math.Cos(U) * redw * .LitInf(ii - 1).L21acier
                        g.DrawLine(mypen, Xfin, Ymax, mywidth, myheight)
                    End If
                End If
            Next ii
            '
            '
            '   2) lit inférieur de construction
            '-----------------------------------------------------------------------------
            If .Ha_Construct.nbar > 0 Then
                Xdeb = Orix + redw * .Ha_Construct.X1acier
                Xfin = Orix + redw * .Ha_Construct.X2acier
                Y = Oriy - redw * (.enrInf + .CadreHA.ØHA)
                g.DrawLine(mypen, Xdeb, Y, Xfin, Y)
                '
                Repere = Repere + 1
                C = Format(Repere, "##")
                mypen.DashStyle = Drawing2D.DashStyle.Dot
                Select Case .type
                    Case 1, 2, 4
                        Ymax = Oriy + redw * Pieu.amorce + coef
                    Case 3
                        Ymax = Oriy + redw * Barrette.amorce + coef
                End Select
                ' This tag sits left of the footing. The leader ends 2·Dcercle before Orix, the
                ' circle hangs to the left of that end, and the label is centred Dcercle/2 further
                ' left.
                Xfin = Orix - 2 * Dcercle

                g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                g.DrawLine(mypen, Xdeb, Ymax, Xfin, Ymax)
                mypen.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawEllipse(mypen, Xfin - Dcercle, CSng(Ymax - Dcercle / 2), Dcercle, Dcercle)
                w = g.MeasureString(C, myFont)
                Xdeb = Xfin - Dcercle / 2 - w.Width / 2
                Y = Ymax - w.Height / 2
                g.DrawString(C, myFont, myBrush, Xdeb, Y)
            End If
            '
            '   3) lits supérieurs d'armatures longitudinales
            '-----------------------------------------------------------------------------
            For ii = 1 To .LitSup.Count
                ' For top layers, Xfin and mywidth temporarily hold the bar ends. Layers are
                ' measured down from h − enrSup, and each further layer is lowered by nu, the
                ' mirror image of the bottom layers.
                Xfin = Orix + redw * .LitSup(ii - 1).X1acier
                mywidth = Orix + redw * .LitSup(ii - 1).X2acier
                Y = Oriy - redw * (.h - .enrSup) + 1 * nu * (ii - 1)
                g.DrawLine(mypen, Xfin, Y, mywidth, Y)
                '
                Repere = Repere + 1
                C = Format(Repere, "##")
                mypen.DashStyle = Drawing2D.DashStyle.Dot
                ' Tags for Support 1 and 2 sit 15 units above the top face and use fixed absolute
                ' offsets from Orix (10, 50 and 90), with 20-unit circles to the left of a 10-unit
                ' leg. Support 1 starts layer 1's leader 1 unit inside the bar's left end instead.
                ' Support 3 uses 4-unit circles placed to the right of a 2-unit leg, 5 units above
                ' the top face.
                Select Case Support
                    Case 1
                        Select Case ii
                            Case 1
                                Xdeb = Xfin + 1
                                Xfin = Xdeb - 10
                            Case 2
                                Xdeb = Orix + 50
                                Xfin = Xdeb - 10
                            Case 3
                                Xdeb = Orix + 90
                                Xfin = Xdeb - 10
                        End Select
                        Ymax = Oriy - redw * .h - 15
                        g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                        g.DrawLine(mypen, Xdeb, Ymax, Xfin, Ymax)

                        mypen.DashStyle = Drawing2D.DashStyle.Solid
                        g.DrawEllipse(mypen, Xfin - 20, Ymax - 10, 20, 20)
                        w = g.MeasureString(C, myFont)
                        Xdeb = Xfin - 15
                        Y = Ymax - w.Height / 2
                    Case 2
                        Select Case ii
                            Case 1
                                Xdeb = Orix + 10
                                Xfin = Xdeb - 10
                            Case 2
                                Xdeb = Orix + 50
                                Xfin = Xdeb - 10
                            Case 3
                                Xdeb = Orix + 90
                                Xfin = Xdeb - 10
                        End Select
                        Ymax = Oriy - redw * .h - 15

                        g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                        g.DrawLine(mypen, Xdeb, Ymax, Xfin, Ymax)

                        mypen.DashStyle = Drawing2D.DashStyle.Solid
                        g.DrawEllipse(mypen, Xfin - 20, Ymax - 10, 20, 20)
                        w = g.MeasureString(C, myFont)
                        Xdeb = Xfin - 15
                        Y = Ymax - w.Height / 2
                    Case 3
                        Select Case ii
                            Case 1
                                Xdeb = Orix - 4
                            Case 2
                                Xdeb = Orix + 4
                            Case 3
                                Xdeb = Orix + 8
                        End Select
                        Ymax = Oriy - redw * .h - 5
                        Xfin = Xdeb + 2

                        g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                        g.DrawLine(mypen, Xdeb, Ymax, Xfin, Ymax)

                        mypen.DashStyle = Drawing2D.DashStyle.Solid
                        g.DrawEllipse(mypen, Xfin, Ymax - 2, 4, 4)
                        w = g.MeasureString(C, myFont)
                        Xdeb = Xfin + 2 - w.Width / 2
                        Y = Ymax - w.Height / 2
                End Select
                g.DrawString(C, myFont, myBrush, Xdeb, Y)
                ' Resetting to Solid here keeps the next layer's bar line, and the later sections,
                ' from being drawn dotted.
                mypen.DashStyle = Drawing2D.DashStyle.Solid
                '
            Next ii
            '
            ' 4) cadres principaux
            '--------------------------------------------------------------------------------
            If .CadreHA.st.Count > 0 Then
                ' The dimension line spans the full width bx at one third of the amorce below the
                ' origin, with ticks nu units above and below each end.
                Xdeb = Orix + redw * .bx
                Select Case .type
                    Case 1, 2, 4
                        myheight = Oriy + redw * Pieu.amorce / 3
                    Case 3
                        myheight = Oriy + redw * Barrette.amorce / 3
                End Select

                g.DrawLine(mypen, Orix, myheight, Xdeb, myheight)
                g.DrawLine(mypen, Orix, myheight + nu, Orix, myheight - nu)
                g.DrawLine(mypen, Xdeb, myheight + nu, Xdeb, myheight - nu)
                ' Stirrups are drawn as verticals from the bottom cover level up to h − enrSup.
                Ymax = Oriy - redw * (.h - .enrSup)
                Y = Oriy - redw * .enrInf

                ' st holds successive spacings in the same unit as the covers, and labels show
                ' them ×100 as in the cover note. With st = 0.10, 0.15, 0.15, stirrups fall at
                ' 0.10, 0.25 and 0.40, labelled "10", "15", "15". The first label goes under the
                ' dimension line.
                Xdeb = Orix + redw * .CadreHA.st(0)
                g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                g.DrawLine(mypen, Xdeb, myheight + nu, Xdeb, myheight - nu)
                '
                Dim hstriers As Double
                hstriers = .CadreHA.st(0)
                C = Format(.CadreHA.st(0) * 100, "##")
                w = g.MeasureString(C, myFont)
                g.DrawString(C, myFont, myBrush, Orix + redw * .CadreHA.st(0) / 2 - w.Width / 2, myheight + w.Height / 3)

                For ii = 1 To .CadreHA.st.Count - 1
                    hstriers += .CadreHA.st(ii)
                    Xdeb = Orix + redw * hstriers
                    g.DrawLine(mypen, Xdeb, Y, Xdeb, Ymax)
                    g.DrawLine(mypen, Xdeb, myheight + nu, Xdeb, myheight - nu)
                    C = Format(.CadreHA.st(ii) * 100, "##")
                    w = g.MeasureString(C, myFont)
                    ' Each label is centred between the previous stirrup and the current one. Odd
                    ' indices go above the line and even ones below, so narrow spacings do not
                    ' overlap.
                    Xdeb = Xdeb - redw * .CadreHA.st(ii) / 2 - w.Width / 2
                    If ii Mod 2 = 0 Then
                        g.DrawString(C, myFont, myBrush, Xdeb, myheight + w.Height / 3)
                    Else
                        g.DrawString(C, myFont, myBrush, Xdeb, myheight - w.Height)
                    End If
                Next ii
                ' The total is summed again, so Xfin is the last stirrup and Xdeb the one before
                ' it. A dotted line with triangle caps is drawn between them at one third of the
                ' height, and the tag leader starts at its midpoint.
                hstriers = 0
                For ii = 1 To .CadreHA.st.Count
                    hstriers += .CadreHA.st(ii - 1)
                Next ii
                Xfin = Orix + redw * hstriers
                Xdeb = Orix + redw * (hstriers - .CadreHA.st(.CadreHA.st.Count - 1))
                Y = Oriy - redw * .h / 3
                mypen.DashStyle = DashStyle.Dot
                mypen.DashCap = DashCap.Triangle
                g.DrawLine(mypen, Xfin, Y, Xdeb, Y)
                Xfin = (Xfin + Xdeb) / 2
                mypen.DashCap = DashCap.Flat
                Repere = Repere + 1
                C = Format(Repere, "##")
                w = g.MeasureString(C, myFont)
                ' The stirrup tag follows the same pattern as the bottom-layer tags, but the
                ' circle is drawn to the left of a 10-unit leg (4 units for Support 3).
                Select Case Support
                    Case 1, 2
                        Select Case .type
                            Case 1, 2, 4
                                Ymax = Oriy + redw * Pieu.amorce + coef
                            Case 3
                                Ymax = Oriy + redw * Barrette.amorce + coef
                        End Select
                        Xdeb = Xfin - 10
                        g.DrawLine(mypen, Xfin, Y, Xfin, Ymax)
                        g.DrawLine(mypen, Xfin, Ymax, Xdeb, Ymax)
                        mypen.DashStyle = Drawing2D.DashStyle.Solid
                        g.DrawEllipse(mypen, Xdeb - 20, Ymax - 10, 20, 20)
                        Xfin = Xdeb - 10 - w.Width / 2
                        Y = Ymax - w.Height / 2
                        g.DrawString(C, myFont, myBrush, Xfin, Y)
                        ' When Cadre_Modele is below 3, a second circle is drawn further left and
                        ' takes the next Repere number. This matches the two-item wording for
                        ' models 1 and 2 in the notes.
                        If .Cadre_Modele < 3 Then
                            Repere = Repere + 1
                            C = Repere.ToString("#")
                            w = g.MeasureString(C, myFont)
                            g.DrawEllipse(mypen, Xdeb - 20 * 2, Ymax - 10, 20, 20)
                            Xfin = Xdeb - 20 * 2 + 10 - w.Width / 2
                            Y = Ymax - w.Height / 2
                            g.DrawString(C, myFont, myBrush, Xfin, Y)
                        End If
                    Case 3
                        Select Case .type
                            Case 1, 2, 4
                                Ymax = Oriy + redw * Pieu.amorce + coef
                            Case 3
                                Ymax = Oriy + redw * Barrette.amorce + coef
                        End Select
                        Xdeb = Xfin - 4
                        g.DrawLine(mypen, Xfin, Y, Xfin, Ymax)
                        g.DrawLine(mypen, Xfin, Ymax, Xdeb, Ymax)
                        mypen.DashStyle = Drawing2D.DashStyle.Solid
                        g.DrawEllipse(mypen, Xdeb - 4, Ymax - 2, 4, 4)
                        Xfin = Xdeb - 2 - w.Width / 2
                        Y = Ymax - w.Height / 2
                        g.DrawString(C, myFont, myBrush, Xfin, Y)
                        If .Cadre_Modele < 3 Then
                            Repere = Repere + 1
                            C = Repere.ToString("#")
                            w = g.MeasureString(C, myFont)
                            g.DrawEllipse(mypen, Xdeb - 4 * 2, Ymax - 2, 4, 4)
                            Xfin = Xdeb - 4 * 2 + 2 - w.Width / 2
                            Y = Ymax - w.Height / 2
                            g.DrawString(C, myFont, myBrush, Xfin, Y)
                        End If
                End Select
            End If
            '
            '   5) cadres de construction
            '-----------------------------------------------------------------------------
            If .CadreHA_H.nAt > 0 Then
                ' Horizontal frames are drawn only when nAt > 0. They span the construction bar's
                ' extent widened by 0.01 on each side, with a small nu-sized circle at each end.
                ' The first frame is at st(0) above Oriy, and each later one adds the next
                ' spacing.
                Xdeb = Orix + redw * (.Ha_Construct.X1acier - 0.01)
                Xfin = Orix + redw * (.Ha_Construct.X2acier + 0.01)
                Y = Oriy - redw * .CadreHA_H.st(0)
                g.DrawLine(mypen, Xdeb, Y, Xfin, Y)
                g.DrawEllipse(mypen, Xdeb - nu, Y - nu, nu, nu)
                g.DrawEllipse(mypen, Xfin, Y - nu, nu, nu)

                For ii = 1 To .CadreHA_H.st.Count - 1
                    Y = Y - redw * .CadreHA_H.st(ii)
                    g.DrawLine(mypen, Xdeb, Y, Xfin, Y)
                    g.DrawEllipse(mypen, Xdeb - nu, Y - nu, nu, nu)
                    g.DrawEllipse(mypen, Xfin, Y - nu, nu, nu)
                Next ii
                '
                If Support > 2 Then
                    Xdeb = Orix - 3 * coef
                Else
                    Xdeb = Orix - coef
                End If
                Y = Oriy
                YNu = Y
                g.DrawLine(mypen, Xdeb - nu, Y, Xdeb + nu, Y)
                For ii = 1 To .CadreHA_H.st.Count
                    YNu = YNu - redw * .CadreHA_H.st(ii - 1)
                    g.DrawLine(mypen, Xdeb - nu, YNu, Xdeb + nu, YNu)
                    g.DrawLine(mypen, Xdeb, Y, Xdeb, YNu)

                    C = Format(.CadreHA_H.st(ii - 1) * 100, "##")
                    w = g.MeasureString(C, myFont)
                    ' Each label is centred vertically in its interval. Odd indices go to the
                    ' right of the chain and even ones to the left.
                    Ymax = YNu + redw * .CadreHA_H.st(ii - 1) / 2 - w.Height / 2
                    If ii Mod 2 = 0 Then
                        g.DrawString(C, myFont, myBrush, Xdeb - w.Width - nu, Ymax)
                    Else
                        g.DrawString(C, myFont, myBrush, Xdeb + nu, Ymax)
                    End If
                Next ii
                Repere = Repere + 1
                C = Repere.ToString("#")
                w = g.MeasureString(C, myFont)
                ' The tag circle's diameter is the larger of the label's width and height, so the
                ' number fits inside it.
                mywidth = Math.Max(w.Width, w.Height)
                ' The leader stands a quarter of (bx − Poto.px) from the origin and starts 3
                ' circle diameters above the top face. Its horizontal leg is one fifth of that
                ' distance long.
                haut = (.bx - Poto.px) / 4
                Xdeb = Orix + redw * haut
                Y = Oriy - redw * .h - 3 * mywidth
                Xfin = Xdeb - redw * haut / 5
                YNu = Oriy - redw * .CadreHA_H.st(0)

                mypen.DashStyle = Drawing2D.DashStyle.Dot
                g.DrawLine(mypen, Xdeb, Y, Xfin, Y)
                g.DrawLine(mypen, Xdeb, Y, Xdeb, YNu)

                mypen.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawEllipse(mypen, Xfin - 2 * w.Width, Y - mywidth / 2, mywidth, mywidth)
                Xfin = Xfin - 2 * w.Width
                Y = Y - w.Height / 2
                g.DrawString(C, myFont, myBrush, Xfin, Y)
                ' Short diagonal marks where the leader crosses each frame level show which bars
                ' the tag refers to.
                g.DrawLine(mypen, Xdeb - nu, YNu - nu, Xdeb + nu, YNu + nu)

                For ii = 1 To .CadreHA_H.st.Count - 1
                    YNu = YNu - redw * .CadreHA_H.st(ii)
                    g.DrawLine(mypen, Xdeb - nu, YNu - nu, Xdeb + nu, YNu + nu)
                Next ii
            End If
        End With
    End Sub

    ''' <summary>
    ''' For Support 1 and 2 the notes start 25 units below the given Y, in the caller's font. For
    ''' Support 3, X and Y are ignored: writing starts at (20, 10) under a bold title, and the
    ''' method creates its own 8-point font, which it disposes on both exit paths. The caller's font
    ''' is never disposed.
    ''' </summary>
    Private Sub Ecriture_complements_Dessin_Ndc(ByVal g As Graphics, ByVal Support As Integer, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByVal w As SizeF, ByVal X As Single, ByVal Y As Single)

        Dim Msg1 As String = String.Empty
        Dim Txt As String = String.Empty
        Select Case Support
            Case 1, 2
                Y = Y + 25

            Case 3
                X = 20
                Y = 10
                myFont = New Font("Times New Roman", 10, FontStyle.Bold)
                Msg1 = "CARACTERISTIQUES "
                w = g.MeasureString(Msg1, myFont)
                g.DrawString(Msg1, myFont, myBrush, X, Y)
                Y = Y + 2 * w.Height
                ' The title font is disposed before it is replaced, because only the replacement
                ' 8-point font is tracked for disposal at the end.
                myFont.Dispose()
                myFont = New Font("Times New Roman", 8, FontStyle.Regular)
        End Select
        ' fck is written in MPa, and dg × 1000 gives the aggregate size in mm.
        Msg1 = "Béton : Fck = " & bet.fck.ToString & " MPa - " & "Ø max. granulat:" & (bet.dg * 1000).ToString("##") & "mm"
        ' The text is measured once here, and w.Height is reused as the line step for every
        ' following line.
        w = g.MeasureString(Msg1, myFont)
        g.DrawString(Msg1, myFont, myBrush, X, Y)
        Y = Y + w.Height
        ' Classes 1 to 3 map to A, B and C. Any other value leaves Txt empty, so the line ends at
        ' "classe ".
        Select Case aci.classe
            Case 1
                Txt = "A"
            Case 2
                Txt = "B"
            Case 3
                Txt = "C"
        End Select
        Msg1 = "Armatures : " & "HA500 classe " & Txt
        g.DrawString(Msg1, myFont, myBrush, X, Y)
        Y = Y + w.Height

        With Semel
            '
            '       Classe d'exposition
            '-----------------------------------------------------------------------------
            Txt = String.Empty
            ' Affichage_Classe_Exposition fills Txt. The line is written only when at least one
            ' class is selected.
            Affichage_Classe_Exposition(Txt)
            If Txt <> String.Empty Then
                Msg1 = "Classe d'exposition : " & Txt
                g.DrawString(Msg1, myFont, myBrush, X, Y)
                Y = Y + w.Height
            End If
            '
            '   Tableau : enrobages mini et réels
            '-----------------------------------------------------------------------------
            Msg1 = "Enrobage : " & _
                   "Supérieur = " & (.enrSup * 100).ToString("#0.00") & " cm - " & _
                   "Latéral = " & (.enrLat * 100).ToString("#0.00") & " cm - " & _
                   "Inférieur = " & (.enrInf * 100).ToString("#0.00") & " cm"
            ' Covers are multiplied by 100 and shown with two decimals, so 0.05 becomes "5.00 cm".
            g.DrawString(Msg1, myFont, myBrush, X, Y)
            Y = Y + w.Height
            '
            Msg1 = "Diamètres des mandrins :"
            g.DrawString(Msg1, myFont, myBrush, X, Y)
            Y = Y + w.Height
            ' The mandrel list below the heading is written only for Type_Acier 2. Any other value
            ' writes just the heading.
            Select Case .Type_Acier
                Case 1
                Case 2
                    '
                    '       Ferraillage longitudinal vertical
                    '-----------------------------------------------------------------------------
                    If .LitInf.Count >= 1 AndAlso .LitInf(0).L12acier > 0.001 Then
                        ' Only the first bottom layer is listed, and only when it has a bend
                        ' (L12acier > 0.001).
                        Msg1 = "    - Armatures inférieures " & "HA" & (.LitInf(0).ØHA * 1000).ToString("#") & ": " & _
                                "ØDM = " & (.LitInf(0).ØDM1 * 1000).ToString("#0") & " mm."
                        g.DrawString(Msg1, myFont, myBrush, X, Y)
                        Y = Y + w.Height
                    End If
                    '
                    '       Ferraillage transversal
                    '-----------------------------------------------------------------------------
                    If .CadreHA.nAt > 1 Then
                        ' Stirrup wording depends on Cadre_Modele. The mandrel diameter is looked
                        ' up in Dm_At at the index that Indice_Acier returns for the bar diameter,
                        ' then shown in mm.
                        Select Case .Cadre_Modele
                            Case 1
                                Msg1 = "    - Cadres et épingle " & "HA" & (.CadreHA.ØHA * 1000).ToString("#") & ": " & _
                                "ØDM = " & (Dm_At(Calcul_Semelle_Pieux_EC2.Indice_Acier(.CadreHA.ØHA)) * 1000).ToString("#0") & " mm."
                            Case 2
                                Msg1 = "    - Cadres et étrier " & "HA" & (.CadreHA.ØHA * 1000).ToString("#") & ": " & _
                                "ØDM = " & (Dm_At(Calcul_Semelle_Pieux_EC2.Indice_Acier(.CadreHA.ØHA)) * 1000).ToString("#0") & " mm."
                            Case 3
                                Msg1 = "    - Cadres " & "HA" & (.CadreHA.ØHA * 1000).ToString("#") & ": " & _
                                "ØDM = " & (Dm_At(Calcul_Semelle_Pieux_EC2.Indice_Acier(.CadreHA.ØHA)) * 1000).ToString("#0") & " mm."
                        End Select
                        g.DrawString(Msg1, myFont, myBrush, X, Y)
                        Y = Y + w.Height

                    End If
                    If .CadreHA_H.nAt > 1 Then
                        Msg1 = "    - Cadres à plat " & "HA" & (.CadreHA_H.ØHA * 1000).ToString("#") & ": " & _
                                "ØDM = " & (Dm_At(Calcul_Semelle_Pieux_EC2.Indice_Acier(.CadreHA_H.ØHA)) * 1000).ToString("#0") & " mm."
                        g.DrawString(Msg1, myFont, myBrush, X, Y)
                        Y = Y + w.Height
                    End If
                    If .SecondaireTransHA.nAt > 1 Then
                        Msg1 = "    - Epingles transversales " & "HA" & (.SecondaireTransHA.ØHA * 1000).ToString("#") & ": " & _
                                "ØDM = " & (Dm_At(Calcul_Semelle_Pieux_EC2.Indice_Acier(.SecondaireTransHA.ØHA)) * 1000).ToString("#0") & " mm."
                        g.DrawString(Msg1, myFont, myBrush, X, Y)
                        Y = Y + w.Height
                    End If
                    '
                    '       Crochets barres longitudinales
                    '-----------------------------------------------------------------------------
                    If .LitInf.Count < 1 Then
                        ' The return is needed because the hook line reads LitInf(0). The owned
                        ' font is disposed first when Support is 3.
                        If Support = 3 Then myFont.Dispose()
                        Return
                    End If
                    Msg1 = "Façonnage des armatures : "
                    g.DrawString(Msg1, myFont, myBrush, X, Y)
                    Y = Y + w.Height
                    ' Only the angles 90, 120, 135 and 180 have wording. The line is written at
                    ' the running Y without advancing it, since it is the last line.
                    Select Case .LitInf(0).Angle
                        Case 90
                            Msg1 = "    - Angle des crochets des barres longitudinales: 90°"
                            w = g.MeasureString(Msg1, myFont)

                        Case 120
                            Msg1 = "    - Angle des crochets des barres longitudinales: 120°"
                            w = g.MeasureString(Msg1, myFont)

                        Case 135
                            Msg1 = "    - Angle des crochets des barres longitudinales: 135°"
                            w = g.MeasureString(Msg1, myFont)

                        Case 180
                            Msg1 = "    - Angle des crochets des barres longitudinales: 180°"
                            w = g.MeasureString(Msg1, myFont)

                    End Select
                    g.DrawString(Msg1, myFont, myBrush, X, Y)
            End Select
        End With
        ' Only the font created here for Support 3 is disposed. For Support 1 and 2, myFont still
        ' belongs to the caller.
        If Support = 3 Then myFont.Dispose()

    End Sub

    Private Sub Ecriture_complements_Dessin_Imprimante(ByVal g As Graphics, ByVal Support As Integer, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByVal i3 As Integer, ByVal X As Single, ByVal Y As Single, ByVal oriX As Single, ByVal oriY As Single, ByVal w As SizeF, ByVal I1 As Integer, ByVal d1 As Integer, ByVal d2 As Integer)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the exposure-class list. The ByRef msg1 is cleared first, so the caller's text is
    ''' discarded. Every class is preceded by the separator and the leading one is removed at the
    ''' end: XC1 with XC2 gives "XC1 - XC2", while XC2 with XD1 and XD2 gives "XC2 - XD1 - XD2".
    ''' </summary>
    Private Sub Affichage_Classe_Exposition(ByRef msg1 As String)
        Dim txt As String
        txt = " - "
        msg1 = String.Empty
        With Semel
            ' Classes are always appended in the fixed order XC, XD, XS, XF, XA, whatever order
            ' they were selected in.
            If .XC1 = True Then msg1 += txt & "XC1"
            If .XC2 = True Then msg1 += txt & "XC2"
            If .XC3 = True Then msg1 += txt & "XC3"
            If .XC4 = True Then msg1 += txt & "XC4"
            '
            If .XD1 = True Then msg1 += txt & "XD1"
            If .XD2 = True Then msg1 += txt & "XD2"
            If .XD3 = True Then msg1 += txt & "XD3"
            '
            If .XS1 = True Then msg1 += txt & "XS1"
            If .XS2 = True Then msg1 += txt & "XS2"
            If .XS3 = True Then msg1 += txt & "XS3"
            '
            If .XF1 = True Then msg1 += txt & "XF1"
            If .XF2 = True Then msg1 += txt & "XF2"
            If .XF3 = True Then msg1 += txt & "XF3"
            If .XF4 = True Then msg1 += txt & "XF4"
            '
            If .XA1 = True Then msg1 += txt & "XA1"
            If .XA2 = True Then msg1 += txt & "XA2"
            If .XA3 = True Then msg1 += txt & "XA3"
            If msg1.StartsWith(txt) Then msg1 = msg1.Substring(txt.Length)
        End With

    End Sub

    Private Sub poubelle()
        Exit Sub
    End Sub
End Module
