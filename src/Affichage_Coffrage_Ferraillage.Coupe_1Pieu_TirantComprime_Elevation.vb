' Draws a single-pile footing from the shared Semel data onto a GDI+ surface: one routine draws
' the reinforcement of section cut 1 or 2, the other draws the elevation outline with its
' dimensions and then hands over to a reinforcement routine. Every model length is multiplied by
' red and added to the pixel origin; vertical offsets are subtracted from the origin Y because
' screen Y grows downward, so higher parts of the footing appear higher on screen. Support selects
' the line weights and pixel offsets, with 1 and 2 giving heavier strokes and 3 finer ones. Each
' routine creates its own pens, fonts and brushes and disposes them before returning.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Module Affichage_Coffrage_Ferraillage

    ''' <summary>
    ''' Coupe 1 lays the section across bx and Coupe 2 across by. OriX, OriY is the section's
    ''' bottom-left corner in pixels. Bars cut end-on are drawn as small circles, bars lying in the
    ''' cut as lines ending in hooks, and leader lines end in circled labels 1, 2 and 3.
    ''' </summary>
    Private Sub Armatures_Coupe_1Pieu_TirantComprime(ByVal g As Graphics, ByVal Coupe As Integer, ByVal Support As Integer, ByVal OriX As Integer, ByVal OriY As Integer, ByVal red As Double)
        Dim fnt As New Font("Times New Roman", 8)
        Dim fntText As New Font("Times New Roman", 12)
        Dim sdbTexte As New SolidBrush(Color.Black)
        Dim pn As New Pen(Color.Black, 1)
        Dim pnS As New Pen(Color.Black, 1)
        Dim oriX_, oriY_, width, height, cx, cy, txtY, dimEspace As Single
        Dim st, enSt As Single
        Dim tstSize As SizeF
        Dim sText As String = String.Empty
        Dim dimBarre, nAt As Integer
        Dim espace As Double
        With Semel
            ' dimBarre is the pixel size of an end-on bar circle and the inset kept at bar ends;
            ' dimEspace is how far right of the section edge a label sits. A Support outside 1 to
            ' 3 keeps the default pens and leaves both values at zero.
            Select Case Support
                Case 1, 2
                    ' The default pens and font are disposed before being replaced so that their
                    ' GDI handles are released.
                    pn.Dispose() : pnS.Dispose() : fntText.Dispose()
                    pn = New Pen(Color.Black, 1)
                    pnS = New Pen(Color.Black, 2)
                    fntText = New Font("Times New Roman", 16, FontStyle.Bold)
                    dimBarre = 5
                    dimEspace = 30

                Case 3
                    pn.Dispose() : pnS.Dispose() : fntText.Dispose()
                    pn = New Pen(Color.Black, 0.2)
                    pnS = New Pen(Color.Black, 1)
                    fntText = New Font("Times New Roman", 12, FontStyle.Bold)
                    dimBarre = 1
                    dimEspace = 10
            End Select

            Select Case Coupe
                Case 1  'Coupe suivant 1' (parallèlement à x)
                    'Armatures longitudinales inférieures
                    'Lits parallèles à x' (suivant y)
                    oriY_ = OriY - red * (.enrInf + .LitInf(0).ØHA) - dimBarre
                    width = dimBarre
                    height = dimBarre

                    st = 0
                    enSt = 360
                    'Lit inférieur
                    'File suivant x
                    nAt = .LitInf_Y(0).nbar

                    ' Both terms contain OriX, so it cancels and espace is the span between the
                    ' two outermost bar axes divided by nAt+1. With bx=2, enrLat=0.05, a Dm_At
                    ' value of 0.02 and red=100, the span is 194-6=188 px, and nAt=3 gives
                    ' espace=47. Bars land at 47, 94 and 141 px past the first axis, with none on
                    ' the edges.
                    espace = (OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - _
                    (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / (nAt + 1)
                    ' A 0-to-360 sweep closes the arc into a full circle. When nAt is 0 or less
                    ' the loop does not run and no dots are drawn.
                    For j As Integer = 1 To nAt
                        oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * espace)
                        g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    Next j

                    'Lit supérieur
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup - .LitInf(0).ØHA))

                    'File suivant x
                    For j As Integer = 1 To nAt
                        oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * espace)
                        g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    Next j

                    ' Adding dimBarre/2 to the first dot's left edge reaches its centre. The
                    ' leader falls from the bottom bar to dimBarre above OriY, then runs right to
                    ' dimEspace beyond the section edge.
                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + espace + dimBarre / 2)
                    oriY_ = CSng(OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))
                    height = CSng(OriY - dimBarre)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    width = CSng(OriX + red * .bx + dimEspace)
                    g.DrawLine(pn, oriX_, height, width, height)
                    sText = "2"
                    tstSize = g.MeasureString(sText, fnt)
                    ' The circle diameter is the larger text dimension, so one-character labels
                    ' sit inside a round circle. cy holds the circle's left X, and the text is
                    ' nudged right by a quarter of its width.
                    cx = Max(tstSize.Width, tstSize.Height)
                    cy = CSng(width + cx / 2 - tstSize.Width / 2)
                    txtY = CSng(height - tstSize.Height / 2)
                    g.DrawString(sText, fnt, sdbTexte, cy + tstSize.Width / 4, txtY)
                    g.DrawEllipse(pn, cy, txtY, cx, cx)

                Case 2  'Coupe suivant 2' (parallèlement à y)
                    'Armatures longitudinals inférieures
                    'Lits parallèles à y' (suivant x)
                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) + dimBarre)
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf_Y(0).ØHA) - dimBarre)

                    'Lit inférieur
                    width = CSng(OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) - dimBarre)
                    height = oriY_
                    g.DrawLine(pn, oriX_, oriY_, width, height)

                    ' Crochet oriX_
                    oriX_ = CSng(OriX + red * .enrLat + dimBarre)
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf_Y(0).ØHA + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA))) - dimBarre)
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)))
                    height = width
                    ' GDI+ measures angles clockwise from the +X axis, so a start of 90 with a 90
                    ' sweep gives the bottom-left quarter. This turns the bar end upward into the
                    ' vertical leg that follows, on the box's left side.
                    st = 90
                    enSt = 90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf_Y(0).ØHA + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) - dimBarre)
                    ' The hook legs end at half the footing height above OriY.
                    height = CSng(OriY - red * (General.Semel.h / 2))
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)
                    oriX_ = CSng(OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf_Y(0).ØHA))) - dimBarre)
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf_Y(0).ØHA + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA))) - dimBarre)
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)))
                    height = width
                    ' Starting at 0 with a 90 sweep gives the bottom-right quarter. The leg is
                    ' drawn on the right side of the box, which is why oriX_ is shifted by width.
                    st = 0
                    enSt = 90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriX_ = oriX_ + width
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf_Y(0).ØHA + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) - dimBarre)
                    height = CSng(OriY - red * (General.Semel.h / 2))
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    'Lit supérieur
                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) + dimBarre)
                    ' The top layer is lowered by dimBarre, mirroring the bottom layer's rise.
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup - .LitInf(0).ØHA) + dimBarre)
                    width = CSng(OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) - dimBarre)
                    height = oriY_
                    g.DrawLine(pn, oriX_, oriY_, width, height)

                    ' Crochet oriX_
                    oriX_ = CSng(OriX + red * .enrLat + dimBarre)
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)))
                    height = width
                    ' Starting at 270 with a sweep of -90 gives the top-left quarter. The legs
                    ' drop from the box's centre line by half the height, measured from that point
                    ' rather than from OriY.
                    st = 270
                    enSt = -90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriY_ = CSng(oriY_ + red * Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2)
                    height = CSng(oriY_ + red * General.Semel.h / 2)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)
                    oriX_ = CSng(OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf_Y(0).ØHA))) - dimBarre)
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup - .LitInf(0).ØHA) + dimBarre)
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)))
                    height = width
                    ' Starting at 270 with a 90 sweep gives the top-right quarter, the mirror of
                    ' the left hook.
                    st = 270
                    enSt = 90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriX_ = oriX_ + width
                    oriY_ = CSng(oriY_ + red * Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2)
                    height = CSng(oriY_ + red * General.Semel.h / 2)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    ' The label is measured before the leader so that its text height can push the
                    ' leader's horizontal run below the section.
                    sText = "2"
                    tstSize = g.MeasureString(sText, fnt)
                    cx = Max(tstSize.Width, tstSize.Height)
                    'File suivant y
                    nAt = .LitInf(0).nbar

                    ' Here espace only fixes where the leader meets the bars, at half a spacing
                    ' past the first axis.
                    espace = (OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - _
                    (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / (nAt + 1)

                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA))) + espace / 2)
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf_Y(0).ØHA) - dimBarre)
                    ' The leader goes down past OriY by dimBarre plus the text height, so label 2
                    ' sits under the drawing.
                    height = CSng(OriY + dimBarre) + tstSize.Height
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    width = CSng(OriX + red * General.Semel.by + dimEspace)
                    g.DrawLine(pn, oriX_, height, width, height)

                    cy = CSng(width + cx / 2 - tstSize.Width / 2)
                    txtY = CSng(height - tstSize.Height / 2)
                    g.DrawString(sText, fnt, sdbTexte, cy + tstSize.Width / 4, txtY)
                    g.DrawEllipse(pn, cy, txtY, cx, cx)
            End Select
            'Armatures longitudinals supérieures
            Select Case Coupe
                ' The two cuts swap roles in this Select: cut 1 now shows bars lying along x with
                ' hooks, and cut 2 shows the perpendicular bars as dots. Both are tagged with
                ' label 1.
                Case 1  'Coupe suivant 1' (parallèlement à x)
                    ' Armatures longitudinales inférieures sur file
                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + dimBarre)
                    oriY_ = CSng(OriY - red * .enrInf)
                    width = CSng(OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - dimBarre)
                    height = oriY_
                    g.DrawLine(pn, oriX_, oriY_, width, height)

                    'Crochet 'oriY
                    oriX_ = CSng(OriX + red * .enrLat + dimBarre)
                    oriY_ = CSng(OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA))))
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf(0).ØHA)))
                    height = width
                    ' The hook geometry matches the cut 2 bars above, now sized with the Dm_At
                    ' value for LitInf.
                    st = 90
                    enSt = 90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriY_ = CSng(OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))
                    ' The bottom hook legs rise to the height between the two covers, offset by
                    ' one Dm_At value.
                    height = CSng(OriY - red * (General.Semel.h - .enrInf - .enrSup + Dm_At(Indice_Acier(.LitInf(0).ØHA))))
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    oriX_ = CSng(OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA))) - dimBarre)
                    oriY_ = CSng(OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA))))
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf(0).ØHA)))
                    height = width
                    st = 0
                    enSt = 90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriX_ = oriX_ + width
                    oriY_ = CSng(OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))
                    height = CSng(OriY - red * (General.Semel.h - .enrInf - .enrSup + Dm_At(Indice_Acier(.LitInf(0).ØHA))))
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    'Lit supérieur
                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + dimBarre)
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup))
                    width = CSng(OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - dimBarre)
                    height = oriY_
                    g.DrawLine(pn, oriX_, oriY_, width, height)
                    oriX_ = CSng(OriX + red * .enrLat + dimBarre)
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf(0).ØHA)))
                    height = width
                    ' The top hooks are again top-left and top-right quarters. Their legs descend
                    ' half the footing height from the bar line.
                    st = 270
                    enSt = -90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriY_ = CSng(oriY_ + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
                    height = CSng(oriY_ + red * General.Semel.h / 2)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    oriX_ = CSng(OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA))) - dimBarre)
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup))
                    width = CSng(red * Dm_At(Indice_Acier(.LitInf(0).ØHA)))
                    height = width
                    st = 270
                    enSt = 90
                    g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    oriX_ = oriX_ + width
                    oriY_ = CSng(oriY_ + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
                    height = CSng(oriY_ + red * General.Semel.h / 2)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    'Armatures longitudinals -sur files
                    'File suivant y
                    nAt = .LitInf_Y(0).nbar

                    ' The spacing uses by and LitInf_Y. It only places the label 1 leader half a
                    ' spacing inside the right lateral cover.
                    espace = (OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2) - _
                    (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf_Y(0).ØHA)) / 2))) / (nAt + 1)
                    oriX_ = CSng(OriX + red * (General.Semel.bx - .enrLat) - espace / 2)
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup))
                    ' The leader climbs from the top bar to 2*dimBarre above the footing's top
                    ' face before turning right.
                    height = CSng(OriY - red * General.Semel.h - 2 * dimBarre)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    width = CSng(OriX + red * General.Semel.bx + dimEspace)
                    g.DrawLine(pn, oriX_, height, width, height)
                    sText = "1"
                    tstSize = g.MeasureString(sText, fnt)
                    cx = Max(tstSize.Width, tstSize.Height)
                    cy = CSng(width + cx / 2 - tstSize.Width / 2)
                    txtY = CSng(height - tstSize.Height / 2)
                    g.DrawString(sText, fnt, sdbTexte, cy + tstSize.Width / 4, txtY)
                    g.DrawEllipse(pn, cy, txtY, cx, cx)

                Case 2  'Coupe suivant 2' (parallèlement à y)
                    'Armatures longitudinales inférieures
                    'Lit PAP y'
                    'File suivant x
                    oriY_ = CSng(OriY - red * (.enrInf + .LitInf(0).ØHA) - dimBarre)
                    width = dimBarre
                    height = dimBarre

                    st = 0
                    enSt = 360
                    'Lit inférieur
                    'File suivant x
                    nAt = .LitInf_Y(0).nbar

                    ' The spacing formula matches the one in the first Select, with by as the
                    ' width so the dots span the cut 2 section.
                    espace = (OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - _
                    (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / (nAt + 1)
                    For j As Integer = 1 To nAt
                        oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * espace)
                        g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    Next j

                    'Lit supérieur
                    oriY_ = CSng(OriY - red * (General.Semel.h - .enrSup - .LitInf(0).ØHA))

                    'File suivant x
                    For j As Integer = 1 To nAt
                        oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * espace)
                        g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
                    Next j

                    oriX_ = CSng(OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + espace + dimBarre / 2)
                    ' This leader stays inside the bottom cover, from dimBarre above it down to
                    ' half its depth.
                    oriY_ = CSng(OriY - red * .enrInf - dimBarre)
                    height = CSng(OriY - red * .enrInf / 2)
                    g.DrawLine(pn, oriX_, oriY_, oriX_, height)

                    width = CSng(OriX + red * General.Semel.by + dimEspace)
                    g.DrawLine(pn, oriX_, height, width, height)
                    sText = "1"
                    tstSize = g.MeasureString(sText, fnt)
                    cx = Max(tstSize.Width, tstSize.Height)
                    cy = CSng(width + cx / 2 - tstSize.Width / 2)
                    txtY = CSng(height - tstSize.Height / 2)
                    g.DrawString(sText, fnt, sdbTexte, cy + tstSize.Width / 4, txtY)
                    g.DrawEllipse(pn, cy, txtY, cx, cx)

            End Select

            oriX_ = CSng(OriX + red * .enrLat)
            ' espace divides the whole height h into CadreHA.nAt+1 equal steps. With h=1 and
            ' nAt=4, steps of 0.2 put dots at 0.2, 0.4, 0.6 and 0.8 of the height on the left file
            ' at enrLat.
            espace = General.Semel.h / (.CadreHA.nAt + 1)
            width = dimBarre
            height = dimBarre
            st = 0
            enSt = 360
            'File 'oriX
            For j As Integer = 1 To .CadreHA.nAt
                oriY_ = CSng(OriY - red * espace * j)
                g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
            Next j
            ' The right file sits at the far lateral cover of the width for the current cut. For
            ' any other Coupe, oriX_ keeps the left file's X.
            Select Case Coupe ' File 'oriY
                Case 1
                    oriX_ = CSng(OriX + red * (.bx - .enrLat) - dimBarre)
                Case 2
                    oriX_ = CSng(OriX + red * (.by - .enrLat) - dimBarre)
            End Select
            For j As Integer = 1 To .CadreHA.nAt
                oriY_ = CSng(OriY - red * espace * j)
                g.DrawArc(pn, oriX_, oriY_, width, height, st, enSt)
            Next j

            ' Cote
            Select Case Coupe
                Case 1
                    oriX_ = CSng(OriX + red * (.bx - .enrLat) - dimBarre / 2)
                    width = CSng(OriX + red * .bx + dimEspace)
                Case 2
                    oriX_ = CSng(OriX + red * (.by - .enrLat) - dimBarre / 2)
                    width = CSng(OriX + red * .by + dimEspace)
            End Select
            ' After the loop, oriY_ holds the top edge of the highest frame dot, and half a
            ' dimBarre reaches its centre. If CadreHA.nAt is 0, the loops are skipped and oriY_
            ' keeps whatever the earlier Select left in it.
            oriY_ += dimBarre / 2
            g.DrawLine(pn, oriX_, oriY_, width, oriY_)
            sText = "3"
            tstSize = g.MeasureString(sText, fnt)
            cx = Max(tstSize.Width, tstSize.Height)
            cy = CSng(width + cx / 2 - tstSize.Width / 2)
            txtY = CSng(oriY_ - tstSize.Height / 2)
            g.DrawString(sText, fnt, sdbTexte, cy + tstSize.Width / 4, txtY)
            g.DrawEllipse(pn, cy, txtY, cx, cx)
        End With
        ' The fonts, brush and both pens are released here because the routine allocated them.
        fnt.Dispose() : fntText.Dispose() : sdbTexte.Dispose() : pn.Dispose() : pnS.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the footing as a bx-by-by rectangle whose bottom-left is oriX, oriY. It adds a centred
    ''' title, bx and by dimension lines and an X/Y axis marker, then calls the reinforcement
    ''' drawing chosen by the footing's settings.
    ''' </summary>
    Private Sub Elevation_Semelle(ByVal g As Graphics, ByVal Support As Integer, ByVal oriX As Single, ByVal oriY As Single, ByVal red As Double)
        Dim sText As String = String.Empty
        Dim oriX_, oriY_, width, height, txtX, txtY As Single
        Dim taille As SizeF
        Dim Beton_Color As Color

        Beton_Color = Color.FromArgb(200, 200, 160)
        Dim SDBEton As New SolidBrush(Beton_Color)
        Dim font As New Font("Times New Roman", 8)
        Dim fontText As New Font("Times New Roman", 8)
        Dim SDBTexte As New SolidBrush(Color.Black)
        Dim Pn As New Pen(Color.Black, 1)
        Dim pnS As New Pen(Color.Black, 1)
        Dim Decal_McmV As Integer
        Dim Decal_McmH As Integer

        ' Decal_McmV sets how far dimension lines stand off the outline. Decal_McmH sets the
        ' half-length of their end ticks and their overhang.
        Select Case Support
            Case 1, 2
                Pn.Dispose() : pnS.Dispose() : fontText.Dispose()
                Pn = New Pen(Color.Black, 1)
                pnS = New Pen(Color.Black, 2)
                fontText = New Font("Times New Roman", 16, FontStyle.Bold)
                Decal_McmH = 3
                Decal_McmV = 15

            Case 3
                Pn.Dispose() : pnS.Dispose() : fontText.Dispose()
                Pn = New Pen(Color.Black, 0.2)
                pnS = New Pen(Color.Black, 1)
                fontText = New Font("Times New Roman", 12, FontStyle.Bold)
                Decal_McmH = 1
                Decal_McmV = 3
        End Select

        With Semel
            sText = "Elévation"
            taille = g.MeasureString(sText, fontText)      ' 'oriY, rectangle determinant a partir de la chaine de caractere
            oriX_ = CSng(oriX + red * .bx / 2 - taille.Width / 2)

            Select Case Support
                Case 1, 2
                    ' The title's top is placed above the rectangle by the text height plus a
                    ' multiple of Decal_McmV: 75 px for Support 1 or 2 and 24 px for Support 3.
                    oriY_ = CSng(oriY - red * .by - 5 * Decal_McmV - taille.Height)
                Case 3
                    oriY_ = CSng(oriY - red * .by - 8 * Decal_McmV - taille.Height)
            End Select
            g.DrawString(sText, fontText, SDBTexte, oriX_, oriY_)

            ' width becomes the rectangle's right edge X and height its pixel height. oriY_ is
            ' moved up by that height because DrawRectangle needs the top-left corner.
            width = CSng(oriX + red * .bx)
            height = CSng(red * .by)
            oriX_ = oriX
            oriY_ = CSng(oriY - height)

            'El'évation
            g.DrawRectangle(pnS, oriX_, oriY_, CSng(red * .bx), height)

            'Cote bx.
            g.DrawLine(Pn, oriX_ - Decal_McmH, oriY_ + height + Decal_McmV, width + Decal_McmH, oriY_ + height + Decal_McmV)
            ' The two ticks cross the bx dimension line at the rectangle's left and right edges,
            ' each spanning Decal_McmH on either side.
            g.DrawLine(Pn, oriX_, oriY_ + height + Decal_McmV - Decal_McmH, oriX_, oriY_ + height + Decal_McmV + Decal_McmH)
            g.DrawLine(Pn, width, oriY_ + height + Decal_McmV - Decal_McmH, width, oriY_ + height + Decal_McmV + Decal_McmH)
            ' The value is multiplied by 100 and formatted with "#0", so it is rounded to a whole
            ' number; bx=2.35 prints as 235.
            sText = (.bx * 100).ToString("#0")
            taille = g.MeasureString(sText, font)
            txtX = CSng(oriX + red * .bx / 2 - taille.Width / 2)
            g.DrawString(sText, font, SDBTexte, txtX, oriY_ + height + 2 * Decal_McmV)

            'Cote by.
            g.DrawLine(Pn, width + Decal_McmV, oriY_ + height + Decal_McmH, width + Decal_McmV, oriY_ - Decal_McmH)
            g.DrawLine(Pn, width + Decal_McmV - Decal_McmH, oriY_, width + Decal_McmV + Decal_McmH, oriY_)
            g.DrawLine(Pn, width + Decal_McmV - Decal_McmH, oriY_ + height, width + Decal_McmV + Decal_McmH, oriY_ + height)

            sText = (.by * 100).ToString("#0")
            taille = g.MeasureString(sText, font)
            ' Because height equals red*by, this Y is the rectangle's vertical middle less half
            ' the text height, which centres the label.
            txtY = CSng(oriY_ + height - red * .by / 2 - taille.Height / 2)
            g.DrawString(sText, font, SDBTexte, width + Decal_McmV + taille.Width / 2, txtY)

            oriX_ = oriX
            ' The axis marker sits below the rectangle. The X arm runs along oriY+4*Decal_McmV and
            ' the Y arm rises to oriY+3*Decal_McmV. For Support 1 that is +60 and +45 px, and the
            ' X arm runs from oriX-5 to oriX+15.
            oriY_ = CSng(oriY + 4 * Decal_McmV)
            height = CSng(oriY + 3 * Decal_McmV)
            width = CSng(oriX + Decal_McmV)

            g.DrawLine(Pn, oriX_, oriY_ + 5, oriX_, height)
            sText = "Y"
            taille = g.MeasureString(sText, font)
            g.DrawString(sText, font, SDBTexte, oriX_, height - taille.Height)

            g.DrawLine(Pn, oriX_ - 5, oriY_, width, oriY_)
            sText = "X"
            taille = g.MeasureString(sText, font)
            g.DrawString(sText, font, SDBTexte, width, oriY_ - taille.Height)

            ' Only a footing of type 1 gets reinforcement drawn. Method 1 draws the compressed-tie
            ' frames, method 2 draws the Eclatement layout only for model 1, and method 3 draws
            ' the frames. Models 2 to 4 and any other value draw nothing here. The callee receives
            ' the same origin and scale as the outline.
            Select Case .type
                Case 1
                    Select Case General.Semel.Methode_de_Calcul
                        Case 1
                            Dessin_Ferraillage_CadresTirantComprime(g, Support, oriX, oriY, red)
                        Case 2
                            Select Case General.Semel.Modele_Arma_1pieu
                                Case 1
                                    Dessin_Ferraillage_Eclatement(g, Support, oriX, oriY, red)
                                Case 2
                                Case 3
                                Case 4
                            End Select
                        Case 3
                            Dessin_Ferraillage_Cadres(g, Support, oriX, oriY, red)
                    End Select
            End Select

        End With
        ' Every pen, font and brush created in this routine is disposed here, including the
        ' concrete-colour brush.
        SDBEton.Dispose() : font.Dispose() : fontText.Dispose() : SDBTexte.Dispose() : Pn.Dispose() : pnS.Dispose()
    End Sub

End Module
