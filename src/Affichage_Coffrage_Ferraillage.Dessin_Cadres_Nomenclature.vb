' Draws the plan-view reinforcement of a pile cap on a GDI+ Graphics surface, and draws its bar
' schedule table. The drawing shows the perimeter frame with rounded corners, the corner bars,
' rows of pins or stirrups spaced evenly across the depth and width, and circled reference numbers
' joined to the bars by leader lines. The three drawing routines share one coordinate scheme:
' lengths from General.Semel are multiplied by the scale red and measured from (oriX, oriY), x
' grows to the right, and model depth is subtracted from oriY, so the footing extends upward on
' screen from that point. Support sets the pen widths, the mark size Ltheta and the leader length
' stheta, with much smaller values for Support 3. Nomenclature_Semelle draws the table title and
' header, then passes a running row counter N to row routines chosen from the footing type and
' calculation method, and finally redraws the column lines to a depth found from that counter.
Partial Module Affichage_Coffrage_Ferraillage

#Region "Armatures "
    '****************************************************************************************************
    'Dessine les épingles ou les cadres de ferraillage de l'éclatement sur le dessin du plan.
    '   Support = 1 pour affichage dans le rapport word
    '   Support = 2 pour affichage sur la fenêtre graphique 
    '   Support = 3 pour affichage dans le rapport mathcad
    '****************************************************************************************************
    Private Sub Dessin_Ferraillage_Eclatement(ByVal g As Graphics, ByVal Support As Integer, _
                                              ByVal oriX As Single, ByVal oriY As Single, ByVal red As Double)
        Dim largeur_dessin As Single
        ' Ltheta is the pixel size of bar dots, hooks and corner arcs, and stheta is how far a
        ' leader runs past the frame before its circled number. Both stay 0 when Support is not 1,
        ' 2 or 3, because no Case assigns them.
        Dim Ltheta As Single, stheta As Integer
        Dim x1, y1, x2, y2, xt, yt, x_s, y_s As Single
        Dim TextArma As String = String.Empty
        Dim DimensionString As SizeF
        '
        Dim Font As New Font("Times New Roman", 8)
        Dim Brush As New SolidBrush(Color.Black)
        Dim penFer As New Pen(Color.Black, 1)
        Dim penTrait As New Pen(Color.Black, 1)
        Dim Ltrait As Integer

        'Définition des stylos, crayon, pinceau de base : Penferraillage, penbeton, penbrosse
        '     Support de mise en page
        Select Case Support
            ' The Word report and the screen share the same sizes: 1-wide bars, 8-pixel marks and
            ' 40-pixel leaders.
            Case 1, 2
                penFer.Dispose()
                penTrait.Dispose()
                penFer = New Pen(Color.Black, 1)
                penTrait = New Pen(Color.Black, 2)
                Ltheta = 8
                Ltrait = 10
                stheta = 40
            ' The Mathcad report uses a 0.2-wide pen, 1-unit marks and 10-unit leaders, so every
            ' mark and offset shrinks by the same factor.
            Case 3
                penFer.Dispose()
                penTrait.Dispose()
                penFer = New Pen(Color.Black, 0.2)
                penTrait = New Pen(Color.Black, 1)
                Ltheta = 1
                Ltrait = 2
                stheta = 10
        End Select
        '
        With General.Semel
            ' These are the frame corners. x1 and x2 are the left and right faces moved in by the
            ' cover enrLat. y1 (bottom) and y2 (top) are moved in the same way, subtracted from
            ' oriY. Example: oriX=100, red=200, enrLat=0.05 and bx=1.2 give x1=110 and x2=330.
            x1 = oriX + red * .enrLat
            x2 = oriX + red * (.bx - .enrLat)
            y1 = oriY - red * .enrLat
            y2 = oriY - red * (.by - .enrLat)
            ' Each side stops Ltheta/2 short of the corner, so that the quarter arcs below close
            ' the gap.
            g.DrawLine(penFer, x1 + Ltheta / 2, y1, x2 - Ltheta / 2, y1)
            g.DrawLine(penFer, x1 + Ltheta / 2, y2, x2 - Ltheta / 2, y2)
            g.DrawLine(penFer, x1, y1 - Ltheta / 2, x1, y2 + Ltheta / 2)
            g.DrawLine(penFer, x2, y1 - Ltheta / 2, x2, y2 + Ltheta / 2)

            ' Each arc sits in an Ltheta square at a corner and sweeps 90°. Start angles 90, 0,
            ' 180 and 270 give the bends at bottom-left, bottom-right, top-left and top-right, in
            ' screen terms.
            g.DrawArc(penFer, x1, y1 - Ltheta, Ltheta, Ltheta, 90, 90)
            g.DrawArc(penFer, x2 - Ltheta, y1 - Ltheta, Ltheta, Ltheta, 0, 90)
            g.DrawArc(penFer, x1, y2, Ltheta, Ltheta, 180, 90)
            g.DrawArc(penFer, x2 - Ltheta, y2, Ltheta, Ltheta, 270, 90)
            'Cotes des barres horizontales ou verticales
            'Cote HA1 de l'éclatement
            yt = y2 + red * (.enrLat * 2)
            g.DrawLine(penFer, x2 - Ltheta, yt, x2 + stheta, yt)
            ' A short diagonal tick crosses the leader where it meets the right frame side.
            g.DrawLine(penFer, x2 - Ltheta, yt + Ltheta, x2 + Ltheta, yt - Ltheta)
            TextArma = "1"
            DimensionString = g.MeasureString(TextArma, Font)
            ' The circle diameter is the larger of the text width and height, so the circle
            ' encloses the digit in both directions.
            largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
            ' When the text is wider than it is tall, the circle starts exactly at the leader end;
            ' otherwise it is pushed right by half the difference. The circle top and the text top
            ' both sit half a text height above the leader.
            xt = x2 + stheta + largeur_dessin / 2 - DimensionString.Width / 2
            yt = yt - DimensionString.Height / 2
            ' The digit is drawn a quarter of its width to the right of the circle edge.
            g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt)
            g.DrawEllipse(penFer, xt, yt, largeur_dessin, largeur_dessin)
        End With

        'Dessin des repères de barres
        'Repère n°1 Haut Gauche
        g.DrawEllipse(penFer, x1 + Ltheta / 2, y1 - Ltheta, Ltheta, Ltheta)
        'Repère n°2 Haut Droite
        g.DrawEllipse(penFer, x2 - Ltheta, y1 - Ltheta, Ltheta, Ltheta)
        'Repère n°3 Bas Gauche
        g.DrawEllipse(penFer, x1 + Ltheta / 2, y2, Ltheta, Ltheta)
        'Repère n°4 Bas Droite
        g.DrawEllipse(penFer, x2 - Ltheta, y2, Ltheta, Ltheta)

        ' distance is the model spacing between rows: the span divided by count+1, so n rows leave
        ' equal gaps, including one against each face. Example: by=1.2 and nepingleX=2 give 0.4,
        ' which puts rows 0.4 and 0.8 above the origin.
        Dim distance As Double

        '
        '     Ferraillage de l'éclatement 
        Select Case General.Semel.Modele_Ferraillage_1pieu
            '          Cas des Semelles sur 1 pieu	 		 (employé)
            Case 20, 21
                ' Models 20 and 21 both draw the bar dots, but only 21 adds the pin bodies, hooks
                ' and mark 3. Any Modele_Ferraillage_1pieu other than 20, 21, 30, 31, 40 or 41
                ' draws nothing beyond the frame and corner dots.
                With General.Semel
                    'Placement des épingles HA10 (100) de l'éclatement  sur les 4 autres milieux 
                    distance = .by / (.nepingleX + 1)
                    ' y2 starts on the origin line and moves up by red*distance before each row,
                    ' so the first row sits one gap above the bottom. After the loop, y2 is on the
                    ' last row, which the mark-3 leader uses. When nepingleX is 0 the loop is
                    ' skipped and the leader stays near oriY.
                    y2 = oriY
                    x1 = oriX + red * .enrLat
                    x2 = oriX + red * (.bx - (.enrLat + .CadreHA.ØHA))
                    For compteur1 = 1 To .nepingleX
                        ' The dots are drawn 2*Ltheta above the row level in screen space, while
                        ' model 21 puts its pin body exactly on the row.
                        y2 = y2 - red * distance
                        'Dessin des barres à gauche de l'épingle
                        g.DrawEllipse(penFer, x1, y2 - 2 * Ltheta, Ltheta, Ltheta)
                        'Dessin des barres à droite de l'épingle
                        g.DrawEllipse(penFer, x2 - Ltheta, y2 - (2 * Ltheta), Ltheta, Ltheta)
                        If (General.Semel.Modele_Ferraillage_1pieu = 21) Then
                            ' This is the pin body across the width, with hooks 2*Ltheta long
                            ' turned inward from both ends, placed 2*Ltheta below the row on
                            ' screen.
                            g.DrawLine(penFer, x1, y2, x2, y2)
                            g.DrawLine(penFer, x1, y2 + Ltheta * 2, x1 + Ltheta * 2, y2 + Ltheta * 2)
                            g.DrawLine(penFer, x2, y2 + Ltheta * 2, x2 - Ltheta * 2, y2 + Ltheta * 2)
                        End If
                    Next compteur1

                    If (General.Semel.Modele_Ferraillage_1pieu = 21) Then
                        '                    Repère : HA10 (100) horizontal 
                        xt = x2 - red * .enrLat
                        ' The mark-3 leader starts one cover left of the right pin end and one
                        ' cover above the last row. It runs right to stheta past the pin end and
                        ' drops to the row, with a tick where it meets the row.
                        yt = y2 - red * .enrLat
                        g.DrawLine(penFer, xt, yt, x2 + stheta, yt)
                        g.DrawLine(penFer, xt, yt, xt, y2)
                        g.DrawLine(penFer, xt - Ltheta, y2 + Ltheta, xt + Ltheta, y2 - Ltheta)
                        TextArma = "3"
                        DimensionString = g.MeasureString(TextArma, Font)
                        largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
                        xt = x2 + stheta + largeur_dessin / 2 - DimensionString.Width / 2
                        yt = yt - DimensionString.Height / 2
                        g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt)
                        g.DrawEllipse(penFer, xt, yt - DimensionString.Height / 2, largeur_dessin, largeur_dessin)
                    End If
                End With
                '          CAS DES SEMELLES CIRCULAIRES SUR 1 PIEU
            Case 30, 31
                'Placement des cadres HA8 (40  ) de l'éclatement  sur les 4 autres milieux 
                With General.Semel
                    ' Models 30 and 31 space vertical pins across the width at bx/(nepingleY+1).
                    ' y2 is the bottom bar level and y1 the top one, each inset by the cover plus
                    ' the frame bar diameter CadreHA.ØHA.
                    distance = .bx / (.nepingleY + 1)
                    x1 = oriX
                    y2 = oriY - red * (.enrLat + .CadreHA.ØHA)
                    y1 = oriY - red * (.by - .enrLat - .CadreHA.ØHA)
                    For compteur1 = 1 To .nepingleY
                        ' x1 starts on the left face and moves one gap before each pin, so after
                        ' the loop it lies on the last pin, which the mark-4 leader reuses.
                        x1 = x1 + red * distance
                        'Repère n°1
                        g.DrawEllipse(penFer, x1 - 2 * Ltheta, y2 - 2 * Ltheta, Ltheta, Ltheta)
                        'Repère n°2
                        g.DrawEllipse(penFer, x1 - (2 * Ltheta), y1, Ltheta, Ltheta)
                        If (General.Semel.Modele_Ferraillage_1pieu = 31) Then
                            ' This applies to model 31 only: the pin body runs from the bottom
                            ' level to the top level. Short hooks 2*Ltheta to the right are turned
                            ' inward from each end.
                            g.DrawLine(penFer, x1, y2, x1, y1)
                            'Repère n°1
                            g.DrawLine(penFer, x1 + Ltheta * 2, y2, x1 + Ltheta * 2, y2 - Ltheta * 2)
                            'Repère n°4
                            g.DrawLine(penFer, x1 + Ltheta * 2, y1, x1 + Ltheta * 2, y1 + Ltheta * 2)
                        End If
                    Next compteur1

                    If (General.Semel.Modele_Ferraillage_1pieu = 31) Then
                        '                    Repère : HA10 (100) horizontal 
                        'Repère n°1
                        xt = x1 - red * .enrLat
                        ' The mark-4 leader starts one cover left of the last pin and one cover
                        ' above the top bar level.
                        yt = y1 - red * .enrLat
                        ' From here y1 no longer holds the top bar level. It holds the label
                        ' height, stheta pixels above the top face oriY - red*by.
                        y1 = oriY - red * .by - stheta
                        g.DrawLine(penFer, xt, yt, x1, yt)
                        ' The leader rises vertically from the bar level to the label height.
                        g.DrawLine(penFer, xt, yt, xt, y1)
                        g.DrawLine(penFer, xt - Ltheta, yt + Ltheta, xt + Ltheta, yt - Ltheta)
                        TextArma = "4"
                        DimensionString = g.MeasureString(TextArma, Font)
                        largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
                        xt = xt - DimensionString.Width / 2
                        ' The number is centred horizontally on the vertical leader, and its text
                        ' is vertically centred on the label height.
                        yt = y1 - DimensionString.Height / 2
                        g.DrawString(TextArma, Font, Brush, xt, yt)
                        ' The circle is raised by half its diameter from the text top, so it does
                        ' not share the text's top edge as mark 1 does.
                        g.DrawEllipse(penFer, xt, yt - largeur_dessin / 2, largeur_dessin, largeur_dessin)
                    End If
                End With
                '          Cas des Semelles sur 2 Pieux_dirX			 		modèle de EC2
            Case 40, 41
                ' Models 40 and 41 draw both bar families. First come horizontal pins spaced along
                ' the depth, as in 20/21, then vertical stirrups spaced along the width, as in
                ' 30/31. Only 41 adds bodies, hooks and marks.
                With General.Semel
                    'Placement des épingles HA10 (100) de l'éclatement  sur les 4 autres milieux 
                    distance = .by / (.nepingleX + 1)
                    y2 = oriY
                    ' Here x1 and x2 are both inset by the cover plus CadreHA.ØHA, and the dots
                    ' are offset by Ltheta/2 so they centre on the row.
                    x1 = oriX + red * (.enrLat + .CadreHA.ØHA)
                    x2 = oriX + red * (.bx - (.enrLat + .CadreHA.ØHA))
                    For compteur1 = 1 To .nepingleX
                        y2 = y2 - red * distance
                        'Dessin des barres à gauche de l'épingle
                        g.DrawEllipse(penFer, x1, y2 - Ltheta / 2, Ltheta, Ltheta)
                        'Dessin des barres à droite de l'épingle
                        g.DrawEllipse(penFer, x2 - Ltheta, y2 - Ltheta / 2, Ltheta, Ltheta)
                        'N°1 & N°1bis
                        If (General.Semel.Modele_Ferraillage_1pieu = 41) Then
                            ' The pin body lies half a mark below the row. The hooks lie half a
                            ' mark above it, each 2*Ltheta long and turned inward.
                            g.DrawLine(penFer, x1, y2 + Ltheta / 2, x2, y2 + Ltheta / 2)
                            'Extrémité n°1
                            g.DrawLine(penFer, x1, y2 - Ltheta / 2, x1 + Ltheta * 2, y2 - Ltheta / 2)
                            'Extrémité n°1bis
                            g.DrawLine(penFer, x2, y2 - Ltheta / 2, x2 - Ltheta * 2, y2 - Ltheta / 2)
                        End If
                    Next compteur1

                    If (General.Semel.Modele_Ferraillage_1pieu = 41) Then
                        'Repère n°1
                        xt = x2 - red * .enrLat
                        ' The mark-3 leader starts two covers above the last horizontal pin row,
                        ' then drops to the row with a tick.
                        yt = y2 - 2 * red * .enrLat
                        g.DrawLine(penFer, xt, yt, x2 + stheta, yt)
                        g.DrawLine(penFer, xt, yt, xt, y2)
                        g.DrawLine(penFer, xt - Ltheta, y2, xt + Ltheta, y2 - Ltheta)
                        TextArma = "3"
                        DimensionString = g.MeasureString(TextArma, Font)
                        largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
                        ' The circle is placed as for mark 1, starting at the leader end when the
                        ' text is wider than it is tall.
                        xt = x2 + stheta + largeur_dessin / 2 - DimensionString.Width / 2
                        yt = yt - DimensionString.Height / 2
                        g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt)
                        g.DrawEllipse(penFer, xt, yt, largeur_dessin, largeur_dessin)

                    End If
                    '
                    '*******************************************************
                    'Placement des étriers HA10 (100) de l'éclatement  sur les 4 autres milieux 
                    distance = .bx / (.nepingleY + 1)
                    ' x1 goes back to the left face. Stepping the same way as in 30/31 leaves it
                    ' on the last stirrup for the mark below.
                    x1 = oriX
                    y2 = oriY - red * (.enrLat + .CadreHA.ØHA)
                    y1 = oriY - red * (.by - .enrLat - .CadreHA.ØHA)
                    For compteur1 = 1 To .nepingleY
                        x1 = x1 + red * distance
                        'Repère n°1
                        g.DrawEllipse(penFer, x1, y2 - Ltheta, Ltheta, Ltheta)
                        'Repère n°2
                        g.DrawEllipse(penFer, x1, y1, Ltheta, Ltheta)
                        'Extrémité n°1
                        If (General.Semel.Modele_Ferraillage_1pieu = 41) Then
                            ' The stirrup body runs from bottom to top. The end marks are offset
                            ' one Ltheta to the right: the bottom one goes up from y2 - Ltheta,
                            ' and the top one goes down 2*Ltheta from y1.
                            g.DrawLine(penFer, x1, y2, x1, y1)
                            g.DrawLine(penFer, x1 + Ltheta, y2 - Ltheta, x1 + Ltheta, y2 - Ltheta * 2)
                            'Extrémité n°2
                            g.DrawLine(penFer, x1 + Ltheta, y1, x1 + Ltheta, y1 + Ltheta * 2)
                        End If
                    Next compteur1

                    If (General.Semel.Modele_Ferraillage_1pieu = 41) Then
                        '                    Repère n°1 : HA10 (100) horizontal 
                        'Repère n°3
                        xt = x1 - red * .enrLat
                        ' This leader starts two covers below the top stirrup level, so it begins
                        ' inside the footing before it rises to the label height.
                        yt = y1 + red * 2 * .enrLat
                        y1 = oriY - red * .by - stheta
                        g.DrawLine(penFer, xt, yt, x1, yt)
                        g.DrawLine(penFer, xt, yt, xt, y1)
                        g.DrawLine(penFer, x1 - Ltheta, yt + Ltheta, x1 + Ltheta, yt - Ltheta)
                        TextArma = "4"
                        DimensionString = g.MeasureString(TextArma, Font)
                        largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
                        xt = xt - DimensionString.Width / 2
                        ' The circle top sits one diameter above the label height, so the circle
                        ' lies wholly above the end of the vertical leader.
                        yt = y1 - largeur_dessin
                        g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt)
                        g.DrawEllipse(penFer, xt, yt, largeur_dessin, largeur_dessin)
                    End If
                End With
        End Select   '
        ' Disposal runs once after the Select, whichever model case matched, including when none
        ' did.
        Font.Dispose()
        Brush.Dispose()
        penFer.Dispose()
        penTrait.Dispose()
    End Sub


    '****************************************************************************************************
    'Dessine les frettes de renforts dans les semelles 
    '   Support = 1 pour affichage dans le rapport word
    '   Support = 2 pour affichage sur la fenêtre graphique
    '   Support = 3 pour affichage dans le rapport mathcad
    '****************************************************************************************************
    Private Sub Dessin_Ferraillage_Cadres(ByVal g As Graphics, ByVal Support As Integer, _
                                         ByVal oriX As Single, ByVal oriY As Single, ByVal red As Double)
        Dim largeur_dessin As Single
        Dim Ltheta As Single, stheta As Integer
        Dim x1, y1, x2, y2, xt, yt, x_s, y_s As Single
        Dim TextArma As String = String.Empty
        Dim DimensionString As SizeF
        Dim Font As New Font("Times New Roman", 8)
        Dim Brush As New SolidBrush(Color.Black)
        Dim penFer As New Pen(Color.Black, 1)
        Dim penTrait As New Pen(Color.Black, 1)
        Dim Ltrait As Integer

        'Définition des stylos, crayon, pinceau de base : Penferraillage, penbeton, penbrosse
        '     Support de mise en page
        Select Case Support
            ' The sizing by Support matches Dessin_Ferraillage_Eclatement, so marks and leaders
            ' line up between the two views.
            Case 1, 2
                penFer.Dispose()
                penTrait.Dispose()
                penFer = New Pen(Color.Black, 1)
                penTrait = New Pen(Color.Black, 2)
                Ltheta = 8
                Ltrait = 10
                stheta = 40
            Case 3
                penFer.Dispose()
                penTrait.Dispose()
                penFer = New Pen(Color.Black, 0.2)
                penTrait = New Pen(Color.Black, 1)
                Ltheta = 1
                Ltrait = 2
                stheta = 10
        End Select
        '
        '***************************************************************************
        '     Affichage des aciers HA8,10,X latéraux et Dessus/Dessous
        With General.Semel
            x1 = oriX + red * .enrLat
            x2 = oriX + red * (.bx - .enrLat)
            ' xt and x_s are the frame's left and right sides, pulled in a further 2*Ltheta
            ' pixels. This frame is therefore narrower than the one-cover frame, while its top and
            ' bottom stay at one cover.
            xt = oriX + red * .enrLat + 2 * Ltheta
            x_s = oriX + red * (.bx - .enrLat) - 2 * Ltheta
            y1 = oriY - red * .enrLat
            y2 = oriY - red * (.by - .enrLat)
            ' The sides stop Ltheta/2 short of the corners so that the arcs below close them, as
            ' in Dessin_Ferraillage_Eclatement.
            g.DrawLine(penFer, xt + Ltheta / 2, y1, x_s - Ltheta / 2, y1)
            g.DrawLine(penFer, xt + Ltheta / 2, y2, x_s - Ltheta / 2, y2)
            g.DrawLine(penFer, xt, y1 - Ltheta / 2, xt, y2 + Ltheta / 2)
            g.DrawLine(penFer, x_s, y1 - Ltheta / 2, x_s, y2 + Ltheta / 2)

            g.DrawArc(penFer, xt, y1 - Ltheta, Ltheta, Ltheta, 90, 90)
            g.DrawArc(penFer, x_s - Ltheta, y1 - Ltheta, Ltheta, Ltheta, 0, 90)
            g.DrawArc(penFer, xt, y2, Ltheta, Ltheta, 180, 90)
            g.DrawArc(penFer, x_s - Ltheta, y2, Ltheta, Ltheta, 270, 90)

            'Cotes des barres horizontales ou verticales
            'Cote HA5 latéral
            yt = y2 + red * (.enrLat * 2)
            ' The mark-1 leader still starts from x2, the one-cover line, not from the narrower
            ' frame side x_s.
            g.DrawLine(penFer, x2 - Ltheta, yt, x2 + stheta, yt)   ' lignes de cotes
            g.DrawLine(penFer, x2 - Ltheta, yt + Ltheta, x2 + Ltheta, yt - Ltheta)
            TextArma = "1"
            DimensionString = g.MeasureString(TextArma, Font)
            largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
            ' xt is overwritten here. It no longer holds the frame side, only the left edge of the
            ' mark-1 circle.
            xt = x2 + stheta + largeur_dessin / 2 - DimensionString.Width / 2
            yt = yt - DimensionString.Height / 2
            g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt) ' caractères de cote
            g.DrawEllipse(penFer, xt, yt, largeur_dessin, largeur_dessin)          ' ronds entourant la cote
            '
            '     Dessin des repères des barres
            'Repère n°1 Haut Gauche
            g.DrawEllipse(penFer, x1 + Ltheta / 2, y1 - Ltheta, Ltheta, Ltheta)
            'Repère n°2 Haut Droite
            g.DrawEllipse(penFer, x2 - Ltheta, y1 - Ltheta, Ltheta, Ltheta)
            'Repère n°3 Bas Gauche
            g.DrawEllipse(penFer, x1 + Ltheta / 2, y2, Ltheta, Ltheta)
            'Repère n°4 Bas Droite
            g.DrawEllipse(penFer, x2 - Ltheta, y2, Ltheta, Ltheta)
            '*******************************************************
            '     Placement des épingles HA10 (100) de l'éclatement 
            'Niveau Haute
            Dim distance As Double, diametre_epingle As Double

            ' Both directions use a fixed count of two rows, not counts from General.Semel.
            ' Example: by=1.2 puts rows 0.4 and 0.8 above the origin, and bx=1.5 puts columns 0.5
            ' and 1.0 from the left face.
            Dim nepingleXf As Integer = 2
            Dim nepingleYf As Integer = 2
            distance = .by / (nepingleXf + 1)
            y2 = oriY
            ' Only the bar dots are drawn in this view: no pin bodies, hooks or extra marks.
            x1 = oriX + red * (.enrLat + .CadreHA.ØHA)
            x2 = oriX + red * (.bx - (.enrLat + .CadreHA.ØHA))
            For compteur1 = 1 To nepingleXf
                ' Each step moves up one third of the depth, so the second row ends two thirds of
                ' the way up.
                y2 = y2 - red * distance
                'Dessin des barres à gauche de l'épingle
                g.DrawEllipse(penFer, x1, y2 - Ltheta / 2, Ltheta, Ltheta)
                'Dessin des barres à droite de l'épingle
                g.DrawEllipse(penFer, x2 - Ltheta, y2 - Ltheta / 2, Ltheta, Ltheta)
            Next compteur1
            'Niveau Bas ... or Haute
            distance = .bx / (nepingleYf + 1)
            ' x1 goes back to the left face before stepping along the width. y2 and y1 are the
            ' bottom and top bar levels, inset by the cover plus the frame bar diameter.
            x1 = oriX
            y2 = oriY - red * (.enrLat + .CadreHA.ØHA)
            y1 = oriY - red * (.by - .enrLat - .CadreHA.ØHA)
            For compteur1 = 1 To nepingleYf
                x1 = x1 + red * distance
                'Repère n°1
                g.DrawEllipse(penFer, x1, y2 - Ltheta, Ltheta, Ltheta)
                'Repère n°2
                g.DrawEllipse(penFer, x1, y1, Ltheta, Ltheta)
            Next compteur1
        End With
        ' The resources created at the top are disposed here, after the last drawing call.
        Font.Dispose()
        Brush.Dispose()
        penFer.Dispose()
        penTrait.Dispose()
    End Sub

    '****************************************************************************************************
    'Dessine les frettes de renforts dans les semelles 
    '   Support = 1 pour affichage dans le rapport word
    '   Support = 2 pour affichage sur la fenêtre graphique 
    '   Support = 3 pour affichage dans le rapport mathcad
    '****************************************************************************************************
    Private Sub Dessin_Ferraillage_CadresTirantComprime(ByVal g As Graphics, ByVal Support As Integer, _
                                                        ByVal oriX As Single, ByVal oriY As Single, ByVal red As Double)
        Dim largeur_dessin As Single
        Dim Ltheta As Single, stheta As Integer
        Dim x1, y1, x2, y2, xt, yt, x_s, y_s As Single
        Dim TextArma As String = String.Empty
        Dim DimensionString As SizeF
        '
        Dim Font As New Font("Times New Roman", 8)
        Dim Brush As New SolidBrush(Color.Black)
        Dim penFer As New Pen(Color.Black, 1)
        Dim penTrait As New Pen(Color.Black, 1)
        Dim Ltrait As Integer

        'Définition des stylos, crayon, pinceau de base : Penferraillage, penbeton, penbrosse
        '     Support de mise en page
        Select Case Support
            Case 1, 2
                penFer.Dispose()
                penTrait.Dispose()
                penFer = New Pen(Color.Black, 1)
                penTrait = New Pen(Color.Black, 2)
                Ltheta = 8
                Ltrait = 10
                stheta = 40
            Case 3
                penFer.Dispose()
                penTrait.Dispose()
                penFer = New Pen(Color.Black, 0.2)
                penTrait = New Pen(Color.Black, 1)
                Ltheta = 1
                Ltrait = 2
                stheta = 10
        End Select
        '
        Dim distance As Double
        '
        'Affichage des aciers HA8,10,X latéraux et Dessus/Dessous
        With General.Semel
            ' The frame and arcs are the same as in Dessin_Ferraillage_Eclatement, at one cover on
            ' all sides.
            x1 = oriX + red * .enrLat
            x2 = oriX + red * (.bx - .enrLat)
            y1 = oriY - red * .enrLat
            y2 = oriY - red * (.by - .enrLat)
            g.DrawLine(penFer, x1 + Ltheta / 2, y1, x2 - Ltheta / 2, y1)
            g.DrawLine(penFer, x1 + Ltheta / 2, y2, x2 - Ltheta / 2, y2)
            g.DrawLine(penFer, x1, y1 - Ltheta / 2, x1, y2 + Ltheta / 2)
            g.DrawLine(penFer, x2, y1 - Ltheta / 2, x2, y2 + Ltheta / 2)

            g.DrawArc(penFer, x1, y1 - Ltheta, Ltheta, Ltheta, 90, 90)
            g.DrawArc(penFer, x2 - Ltheta, y1 - Ltheta, Ltheta, Ltheta, 0, 90)
            g.DrawArc(penFer, x1, y2, Ltheta, Ltheta, 180, 90)
            g.DrawArc(penFer, x2 - Ltheta, y2, Ltheta, Ltheta, 270, 90)

            'Cote HA3 latéral
            x1 = oriX + red * (.bx - .enrLat)
            ' x1, y1 and x2 are reused for mark 3. The leader runs at two covers below the top,
            ' from the right frame side to stheta past the right face, which is read through
            ' Semelle_BA_sur_pieux_EC2.General.Semel.bx.
            y1 = y2 + red * (.enrLat * 2)
            x2 = oriX + red * Semelle_BA_sur_pieux_EC2.General.Semel.bx + stheta  ' lignes de cotes
            g.DrawLine(penFer, x1, y1, x2, y1)
            ' The tick is centred on the right frame side, Ltheta/2 each way.
            g.DrawLine(penFer, x1 - Ltheta / 2, y1 + Ltheta / 2, x1 + Ltheta / 2, y1 - Ltheta / 2)
            TextArma = "3"
            DimensionString = g.MeasureString(TextArma, Font)
            largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
            ' The circle is placed from the leader end x2 in the same way as in the other views.
            x1 = x2 + largeur_dessin / 2 - DimensionString.Width / 2
            y1 = y1 - DimensionString.Height / 2
            g.DrawString(TextArma, Font, Brush, x1 + DimensionString.Width / 4, y1)  ' caractères de cote
            g.DrawEllipse(penFer, x1, y1, largeur_dessin, largeur_dessin)          ' ronds entourant la cote

            '
            '******************************************************
            'LitInf
            'Espacement des lits inférieurs
            distance = .by / (.LitInf(0).nbar + 1)
            ' Bottom-layer bars along the depth: LitInf(0).nbar rows, spaced by/(nbar+1). Only the
            ' first layer is drawn, and LitInf must hold at least one element for this indexing to
            ' succeed.
            y2 = oriY
            x1 = oriX + red * (.enrLat + .CadreHA.ØHA)
            x2 = oriX + red * (.bx - (.enrLat + .CadreHA.ØHA))
            ' When nbar is 0 the loop is skipped, and the mark-1 leader stays on the origin line.
            For compteur1 = 1 To .LitInf(0).nbar
                y2 = y2 - red * distance
                'Dessin des barres à gauche de l'épingle
                g.DrawEllipse(penFer, x1, y2 - Ltheta / 2, Ltheta, Ltheta)
                'Dessin des barres à droite de l'épingle
                g.DrawEllipse(penFer, x2 - Ltheta, y2 - Ltheta / 2, Ltheta, Ltheta)
            Next compteur1
            '
            'Cote HA1 de la Nappe inférieure
            xt = x2
            ' The mark-1 leader starts at the right bar of the last row, where the loop left x2
            ' and y2, and it has no tick.
            yt = y2
            x2 = oriX + red * Semelle_BA_sur_pieux_EC2.General.Semel.bx + stheta   ' lignes de cotes
            g.DrawLine(penFer, xt, yt, x2, yt)
            TextArma = "1"
            DimensionString = g.MeasureString(TextArma, Font)
            largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
            ' The circle is placed from the leader end, as for mark 3 above.
            xt = x2 + largeur_dessin / 2 - DimensionString.Width / 2
            yt = yt - DimensionString.Height / 2
            g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt)  ' caractères de cote
            g.DrawEllipse(penFer, xt, yt, largeur_dessin, largeur_dessin)          ' ronds entourant la cote
            '
            '******************************************************
            'LitInf_Y
            'Espacement des lits inférieurs
            distance = .bx / (.LitInf_Y(0).nbar + 1)
            ' The second direction uses LitInf_Y(0).nbar columns, spaced bx/(nbar+1), which leaves
            ' x1 on the last column. LitInf_Y must not be empty either.
            x1 = oriX
            y2 = oriY - red * (.enrLat + .CadreHA.ØHA)
            y1 = oriY - red * (.by - .enrLat - .CadreHA.ØHA)
            For compteur1 = 1 To .LitInf_Y(0).nbar
                x1 = x1 + red * distance
                'Repère n°1
                g.DrawEllipse(penFer, x1, y2 - Ltheta, Ltheta, Ltheta)
                'Repère n°2
                g.DrawEllipse(penFer, x1, y1, Ltheta, Ltheta)
            Next compteur1
            '
            '                            Cote verticale pour les lits à cheval   
            'Cote HA2 de la Nappe inférieure
            xt = x1 + Ltheta / 2
            ' Mark 2 starts at the centre of the last column's bottom dot. That centre is
            ' x1+Ltheta/2 and y2-Ltheta/2, because the dot's square runs from y2-Ltheta to y2.
            yt = y2 - Ltheta / 2
            ' The label level is three covers plus one frame bar above the origin, two covers
            ' higher than the bottom bar level.
            y2 = oriY - red * (3 * .enrLat + .CadreHA.ØHA)
            x2 = oriX + red * Semelle_BA_sur_pieux_EC2.General.Semel.bx + stheta  ' lignes de cotes
            g.DrawLine(penFer, xt, y2, x2, y2)
            ' The vertical leader rises from the dot to the label level. The horizontal leader
            ' then runs right to stheta past the right face.
            g.DrawLine(penFer, xt, yt, xt, y2)
            TextArma = "2"
            DimensionString = g.MeasureString(TextArma, Font)
            largeur_dessin = Math.Max(DimensionString.Width, DimensionString.Height)
            xt = x2 + largeur_dessin / 2 - DimensionString.Width / 2
            yt = y2 - DimensionString.Height / 2
            g.DrawString(TextArma, Font, Brush, xt + DimensionString.Width / 4, yt)  ' caractères de cote
            g.DrawEllipse(penFer, xt, yt, largeur_dessin, largeur_dessin)          ' ronds entourant la cote
            '
        End With
        ' The resources are disposed after the With block, once every mark is drawn.
        Font.Dispose()
        Brush.Dispose()
        penFer.Dispose()
        penTrait.Dispose()
        '
    End Sub

    '****************************************************************************************************
    'Dessine la nomenclature des armatures contenues dans le cadre du dessin
    '    ---------------------------------------------------
    '   |Nomenclature des armmatures                        |
    '   |---------------------------------------------------|
    '   | N°  | Armatures  |  FORME   |   Mandrin |   NDC  |    Le dessin est toujours fait dans le milieu
    '   |---------------------------------------------------|    L'origine(point haut gauche) est calculé automatiquement
    '                                                  
    '   Support = 1 pour affichage dans le rapport word
    '   Support = 2 pour affichage sur la fenetre graphique 
    '   Support = 3 pour affichage dans le rapport mathcad
    '****************************************************************************************************
    Private Sub Nomenclature_Semelle(ByVal g As Graphics, ByVal Support As Integer, ByVal largeur As Integer, ByVal hauteur As Integer)
        Dim TextArma As String
        Dim Brush As New SolidBrush(Color.Black)
        Dim pen As New Pen(Color.Black)
        Dim X, Y, DimensionString As Single
        Dim origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes As Integer
        ' hauteur_ligne is the height of the header row, and hauteur_titre is the height of each
        ' schedule row. The origin, column widths and both heights come from
        ' Largeur_Tableau_Nomenclature, and every later coordinate is built from them.
        Dim hauteur_titre, hauteur_ligne As Integer
        '
        '        
        Largeur_Tableau_Nomenclature(Support, largeur, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre)
        'Définition des stylos, crayon, pinceau de base
        '     Support de mise en page
        Select Case Support
            ' Only the pen width depends on Support: 1 for Word and the screen, 0.1 for Mathcad.
            ' Any other value keeps the default pen.
            Case 1
                pen.Dispose()
                pen = New Pen(Color.Black, 1)
            Case 2
                pen.Dispose()
                pen = New Pen(Color.Black, 1)
            Case 3
                pen.Dispose()
                pen = New Pen(Color.Black, 0.1)
        End Select
        '
        Brush.Dispose()
        Brush = New SolidBrush(Color.Black)
        '
        '        
        'Dessin du titre "Nomenclature des armatures"
        TextArma = "NOMENCLATURE DES ARMATURES"
        ' The title uses a bold 10-point font. Once the title is drawn, it is disposed and
        ' replaced by the regular font used for the rows.
        Dim Font As New Font("Times New Roman", 10, FontStyle.Bold)
        Dim DimensionsTexte As SizeF
        DimensionsTexte = g.MeasureString(TextArma, Font)
        '
        X = origineX
        ' For Word, the title is drawn above the origin with 2 pixels clear, and the table starts
        ' at origineY. For the screen and Mathcad, the title is drawn at origineY and the table
        ' moves down by the title height plus 1. Example: a 15.6-pixel height becomes 16 through
        ' CInt, a 17-pixel shift.
        Select Case Support
            Case 1
                Y = origineY - DimensionsTexte.Height - 2
            Case 2
                Y = origineY
                origineY = origineY + CInt(DimensionsTexte.Height) + 1
            Case 3
                Y = origineY
                origineY = origineY + CInt(DimensionsTexte.Height) + 1
        End Select
        g.DrawString(TextArma, Font, Brush, X, Y)                            ' caractères de cote

        ' Rows use a regular 10-point font for Word and the screen, and 8 points for Mathcad.
        Select Case Support
            Case 1
                Font.Dispose()
                Font = New Font("Times New Roman", 10, FontStyle.Regular)
            Case 2
                Font.Dispose()
                Font = New Font("Times New Roman", 10, FontStyle.Regular)
            Case 3
                Font.Dispose()
                Font = New Font("Times New Roman", 8, FontStyle.Regular)
        End Select
        '
        '     Tracé du cadre
        'Ligne horizontale
        DimensionString = origineX + largeurN1 + largeurN2 + largeurArmatures + largeurFormes
        ' At this point DimensionString is the table's right edge: origineX plus all four column
        ' widths. The header row is boxed between origineY and origineY + hauteur_ligne.
        g.DrawLine(pen, origineX, origineY, DimensionString, origineY)
        g.DrawLine(pen, origineX, origineY + hauteur_ligne, DimensionString, origineY + hauteur_ligne)
        'N°1
        X = origineX
        Y = origineY + hauteur_ligne
        ' The five vertical separators sit at running sums of the column widths. Here they span
        ' only the header; they are redrawn to the table's full depth at the end.
        g.DrawLine(pen, X, origineY, X, Y)
        'N°2
        X = origineX + largeurN1
        g.DrawLine(pen, X, origineY, X, Y)
        'N°3
        X = origineX + largeurN1 + largeurN2
        g.DrawLine(pen, X, origineY, X, Y)
        'N°4
        X = origineX + largeurN1 + largeurN2 + largeurArmatures
        g.DrawLine(pen, X, origineY, X, Y)
        'N°5
        X = origineX + largeurN1 + largeurN2 + largeurArmatures + largeurFormes
        g.DrawLine(pen, X, origineY, X, Y)

        'N°1
        TextArma = "N°"
        DimensionsTexte = g.MeasureString(TextArma, Font)
        ' Each heading is centred in its column: the column start plus half the width minus half
        ' the text width. The same is done vertically within hauteur_ligne.
        X = origineX + largeurN1 / 2 - DimensionsTexte.Width / 2
        Y = origineY + hauteur_ligne / 2 - DimensionsTexte.Height / 2
        g.DrawString(TextArma, Font, Brush, X, Y)
        '     N°2
        TextArma = "Armatures"
        DimensionsTexte = g.MeasureString(TextArma, Font)
        ' Column widths are used in the order largeurN1, largeurN2, largeurArmatures,
        ' largeurFormes, so "Forme" is centred in the largeurArmatures column.
        X = origineX + largeurN1 + largeurN2 / 2 - DimensionsTexte.Width / 2
        Y = origineY + hauteur_ligne / 2 - DimensionsTexte.Height / 2
        g.DrawString(TextArma, Font, Brush, X, Y)
        '     N°3
        TextArma = "Forme"
        DimensionsTexte = g.MeasureString(TextArma, Font)
        X = origineX + largeurN1 + largeurN2 + largeurArmatures / 2 - DimensionsTexte.Width / 2
        Y = origineY + hauteur_ligne / 2 - DimensionsTexte.Height / 2
        g.DrawString(TextArma, Font, Brush, X, Y)
        '     N°4
        If Support = 1 Then
            ' Word gets the full heading, while the screen and Mathcad show the short form "DM".
            TextArma = "Mandrin"
        Else
            TextArma = "DM"
        End If
        DimensionsTexte = g.MeasureString(TextArma, Font)
        X = origineX + largeurN1 + largeurN2 + largeurArmatures + largeurFormes / 2 - DimensionsTexte.Width / 2
        Y = origineY + hauteur_ligne / 2 - DimensionsTexte.Height / 2
        g.DrawString(TextArma, Font, Brush, X, Y)
        '     N°5
        Dim N As Integer = 0


        With General.Semel
            ' N counts schedule rows. Each row routine receives it with the layout values, and the
            ' closing separators extend N rows of hauteur_titre below the header. A type other
            ' than 1 or 2 leaves N at 0, and the table shows only its header.
            Select Case .type
                Case 1
                    ' For type 1, method 1 calls Nomenclature_1Pieu_Ferraillage_TirantComprime and
                    ' method 3 calls Nomenclature_1Pieu_Ferraillage_mini. Method 2 lists rows only
                    ' when Modele_Arma_1pieu is 1; values 2 to 4 add none.
                    Select Case General.Semel.Methode_de_Calcul
                        Case 1
                            Nomenclature_1Pieu_Ferraillage_TirantComprime(g, Support, origineX, origineY, largeurN1, largeurN2, _
                                                                          largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                                          pen, Brush, Font, N)
                        Case 2
                            Select Case General.Semel.Modele_Arma_1pieu
                                Case 1
                                    Nomenclature_1Pieu_Cadre_Eclisse(g, Support, origineX, origineY, largeurN1, largeurN2, _
                                                         largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                         pen, Brush, Font, N)
                                Case 2
                                Case 3
                                Case 4
                            End Select
                        Case 3
                            Nomenclature_1Pieu_Ferraillage_mini(g, Support, origineX, origineY, largeurN1, largeurN2, _
                                                                largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                                pen, Brush, Font, N)
                    End Select
                Case 2
                    '
                    '                             Nomenclature Mod_Inf HA...par lit
                    '                                                    tableaux 4, 5, 7, 8
                    For compteur1 = 1 To .LitInf.Count
                        ' For type 2, each bottom layer in LitInf order gets one row, and it
                        ' passes its lengths L11acier to L13acier and ØDM1. Construction bars and
                        ' top layers pass zeros for those four values.
                        With .LitInf(compteur1 - 1)
                            Nomenclature_Mod_Inf(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                 N, Support, pen, Brush, Font, .nbar, .ØHA, .Lacier1, .Scourant, .L11acier, .L12acier, .L13acier, .ØDM1)
                        End With
                    Next compteur1
                    ' Construction bars get a row only when nbar is positive.
                    If .Ha_Construct.nbar > 0 Then
                        With .Ha_Construct
                            Nomenclature_Mod_Inf(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                 N, Support, pen, Brush, Font, .nbar, .ØHA, .Lacier1, .Scourant, 0, 0, 0, 0)
                        End With
                    End If
                    For compteur1 = 1 To .LitSup.Count
                        With .LitSup(compteur1 - 1)
                            Nomenclature_Mod_Inf(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                 N, Support, pen, Brush, Font, .nbar, .ØHA, .Lacier1, .Scourant, 0, 0, 0, 0)
                        End With
                    Next compteur1

                    ' This is the row text for vertical frames: ØHA*1000 and LtCadre*100, each
                    ' formatted "#0" as a whole number. Example: nAt=6, ØHA=0.010 and LtCadre=3.2
                    ' give "6 cadres HA10 x 320".
                    TextArma = .CadreHA.nAt.ToString("#0") & " cadres HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtCadre * 100).ToString("#0")
                    ' The last argument is 0 here and 1 for the flat-frame row below; apart from
                    ' the text, it is the only difference between the two calls.
                    Nomenclature_Cadre(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                            N, Support, pen, Brush, Font, TextArma, 0)
                    ' Cadre_Modele 1 adds a pin row and 2 adds a stirrup row. A value of 3 or more
                    ' adds neither.
                    If .Cadre_Modele < 3 Then
                        '  C.M=2 Etrier	-3	Étrier vertical / Cadre double
                        Select Case .Cadre_Modele
                            Case 1
                                TextArma = .CadreHA.nAt.ToString("#0") & " x " & .CadreHA.nepingleY.ToString("#0") & " épingles HA" _
                                          & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtEpingleY * 100).ToString("#0")
                                ' The pin length is the footing height minus both covers, plus
                                ' 0.01, then cut to two decimals by truncation rather than
                                ' rounding.
                                Dim Lepingle As Double = Math.Truncate((.h - .enrInf - .enrSup + 0.01) * 100) / 100
                                ' The hook allowance is five diameters, plus half of Dm_At for
                                ' this bar size, plus one more diameter, rounded to the nearest
                                ' hundredth by adding 0.005 before truncating. Example: ØHA=0.010
                                ' and a Dm_At of 0.08 give 0.05+0.04+0.01=0.10. Adding 0.005 makes
                                ' 0.105, kept as 0.10.
                                Dim Esp_epingle As Double = 5 * .CadreHA.ØHA + Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + .CadreHA.ØHA
                                Esp_epingle = Math.Truncate((Esp_epingle + 0.005) * 100) / 100
                                Nomenclature_Epingle(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                            N, Support, pen, Brush, Font, TextArma, Lepingle, Esp_epingle)
                            Case 2
                                TextArma = .CadreHA.nAt.ToString("#0") & " x " & .CadreHA.nepingleY.ToString("#0") & " étriers HA" _
                                         & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtEpingleY * 100).ToString("#0")
                                Dim Lepingle As Double = Math.Truncate((.h - .enrInf - .enrSup + 0.01) * 100) / 100
                                ' Stirrups use the same formula, but the last term is the diameter
                                ' of RenfortVertHA instead of the frame bar's own diameter.
                                Dim Esp_epingle As Double = 5 * .CadreHA.ØHA + Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + .RenfortVertHA.ØHA
                                Esp_epingle = Math.Truncate((Esp_epingle + 0.005) * 100) / 100
                                Nomenclature_Etrier(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                        N, Support, pen, Brush, Font, TextArma, Lepingle, Esp_epingle)
                        End Select
                    End If
                    ' Flat frames and transverse pins are listed only for calculation methods 1
                    ' and 3, when sized.
                    Select Case .Methode_de_Calcul
                        Case 1, 3
                            ' The flat-frame row is formatted like the vertical frames, using
                            ' CadreHA_H's own count, diameter and length.
                            If .CadreHA_H.ØHA > 0 Then
                            TextArma = .CadreHA_H.nAt.ToString("#0") & " cadres à plat HA" & (.CadreHA_H.ØHA * 1000).ToString("#0") & " x " & (.CadreHA_H.LtCadre * 100).ToString("#0")
                            Nomenclature_Cadre(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                    N, Support, pen, Brush, Font, TextArma, 1)
                            End If
                            If .SecondaireTransHA.ØHA > 0 Then
                            With .SecondaireTransHA
                                ' The transverse pin count is written as nepingleY x nepingleX,
                                ' followed by the diameter in whole units and the length
                                ' LtEpingleY*100.
                                TextArma = .nepingleY.ToString("#0") & " x " & .nepingleX.ToString("#0") & " épingles HA" _
                                          & (.ØHA * 1000).ToString("#0") & " x " & (.LtEpingleY * 100).ToString("#0")
                            End With
                            ' The transverse pin length is the depth by minus two side covers,
                            ' with the same +0.01 truncation. The hook allowance uses
                            ' SecondaireTransHA's own diameter twice.
                            Dim Lepingle As Double = Math.Truncate((.by - .enrLat * 2 + 0.01) * 100) / 100
                            Dim Esp_epingle As Double = 5 * .SecondaireTransHA.ØHA + Dm_At(Indice_Acier(.SecondaireTransHA.ØHA)) / 2 + .SecondaireTransHA.ØHA
                            Esp_epingle = Math.Truncate((Esp_epingle + 0.005) * 100) / 100
                            Nomenclature_Epingle(g, origineX, origineY, largeurN1, largeurN2, largeurArmatures, largeurFormes, hauteur_ligne, hauteur_titre, _
                                                N, Support, pen, Brush, Font, TextArma, Lepingle, Esp_epingle)
                            End If
                            If .Ha_Construct.Lacier1 > 0.1 Then
                            End If
                    End Select
            End Select
        End With
        '
        '     Tracé des ligne
        Y = origineY + hauteur_ligne + N * hauteur_titre
        ' Y, the table bottom, is the header bottom plus N rows of hauteur_titre. Example:
        ' origineY=50, hauteur_ligne=20, hauteur_titre=18 and N=5 give Y=160.
        X = origineX
        g.DrawLine(pen, X, origineY, X, Y)
        X = origineX + largeurN1
        ' The separators are redrawn from the top of the header down to Y, so that they cross
        ' every listed row.
        g.DrawLine(pen, X, origineY, X, Y)
        'N°3
        X = origineX + largeurN1 + largeurN2
        g.DrawLine(pen, X, origineY, X, Y)
        'N°4
        X = origineX + largeurN1 + largeurN2 + largeurArmatures
        g.DrawLine(pen, X, origineY, X, Y)
        'N°5
        X = origineX + largeurN1 + largeurN2 + largeurArmatures + largeurFormes
        ' After this last separator, Y still holds the table bottom.
        ' Ecriture_complements_Dessin_Ndc receives it as its starting height, together with the
        ' row font and the last heading measurement.
        g.DrawLine(pen, X, origineY, X, Y)
        '
        '     Ecriture des compléments et du tableau d'acier bidon
        Ecriture_complements_Dessin_Ndc(g, Support, Brush, Font, DimensionsTexte, origineX, Y)
        ' The font, brush and pen are disposed only after the complements call, which still draws
        ' with them.
        Font.Dispose()
        Brush.Dispose()
        pen.Dispose()
    End Sub
#End Region

End Module
