' Draws a cross-section of a footing's stirrup cage onto a GDI+ Graphics, using the reinforcement
' data in Semel and the dimensions in General.Semel. It draws small circles for the bar rows along
' the bottom and top cover lines, the stirrup outline with rounded corners, two intermediate
' horizontal stirrups, and a leader ending in a circled "3". Every model length is scaled by red
' from the origin OriX, OriY. Heights are subtracted from OriY because screen Y grows downward.
' Pen width, dot size and leader length are picked from Support first, and all drawing objects are
' disposed at the end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing

Partial Module Affichage_Coffrage_Ferraillage
#Region "Module Affichage_Coffrage_Ferraillage"

    ''' <summary>
    ''' Draws with the dimensions of the shared Semel and General.Semel; red converts model units to
    ''' pixels. Only Support changes the styling.
    ''' </summary>
    Private Sub Armatures_Coupe_1Pieu_CadresPanier_Y(ByVal g As System.Drawing.Graphics, _
                                                      ByVal Support As Integer, _
                                                      ByVal Coupe As Integer, _
                                                      ByVal OriX As Integer, _
                                                      ByVal OriY As Integer, _
                                                      ByVal red As Double)
        ' Affichage semelle ---------------------------------------------

        Dim Nmax As Integer
        Dim Ht As Integer

        ' Dessiner symbole
        Dim FontNum6 As New Font("Times New Roman", 8)
        Dim drawFont20b As New Font("Times New Roman", 12)
        Dim drawBrush2 As New SolidBrush(Drawing.Color.Black)
        Dim drawPen2 As New Pen(Drawing.Color.Black, 1)
        Dim dashPen2 As New Pen(Drawing.Color.Black, 1)

        Dim DrawSize As SizeF
        Dim StrSymbole As String = String.Empty

        With Semel
            ' Each branch disposes the default pen and font objects before replacing them. Any
            ' Support value other than 1, 2 or 3 keeps the defaults and leaves Nmax and Ht at 0,
            ' so the dots and the leader extension shrink to nothing.
            Select Case Support
                Case 1, 2
                    drawPen2.Dispose()
                    dashPen2.Dispose()
                    drawFont20b.Dispose()
                    drawPen2 = New Pen(Drawing.Color.Black, 1)
                    dashPen2 = New Pen(Drawing.Color.Black, 2)
                    drawFont20b = New Font("Times New Roman", 16, FontStyle.Bold)
                    Nmax = 5
                    Ht = 30
                Case 3
                    drawPen2.Dispose()
                    dashPen2.Dispose()
                    drawFont20b.Dispose()
                    drawPen2 = New Pen(Drawing.Color.Black, 0.2)
                    dashPen2 = New Pen(Drawing.Color.Black, 1)
                    drawFont20b = New Font("Times New Roman", 12, FontStyle.Bold)
                    Nmax = 1
                    Ht = 10
            End Select

            Dim X As Single
            Dim Y As Single
            Dim diam As Single
            Dim diam2 As Single
            Dim StartAngle As Single
            Dim SweepAngle As Single

            ' Cadres des pieux -------------------------------------
            X = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            Y = OriY - red * .enrInf
            ' Dots are a fixed Nmax pixels wide whatever the scale, so they stay visible on small
            ' drawings.
            diam = Nmax
            diam2 = Nmax
            StartAngle = 0
            SweepAngle = 360
            ' DrawArc places X, Y at the top-left of the bounding box, not the centre, so each dot
            ' hangs below and to the right of its computed point.
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)

            ' The right-hand dot is pulled 3 pixels left of the mirrored position, a fixed offset
            ' that does not scale with red.
            X = OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - 3
            diam = Nmax
            diam2 = Nmax
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)

            ' Cadres entre pieux
            Dim Ngr As Integer
            Dim dx As Double
            Dim u As Integer

            Ngr = .LitInf(0).nbar - 1
            ' dx splits the pixel span between the two end dots into nbar - 1 equal gaps. For
            ' example, nbar = 4 gives three gaps of span/3.
            dx = (OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / Ngr

            ' Only the inner dots are drawn here, since the ends are already placed. With nbar =
            ' 4, u runs 1 to 2. With nbar below 3 the loop does not run.
            Ngr = Ngr - 1
            For u = 1 To Ngr
                X = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + u * dx
                diam = Nmax
                diam2 = Nmax
                g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)
            Next

            ' Cadres des pieux -------------------------------------
            X = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            ' Same dot row again, this time at the top cover line (height h - enrSup).
            Y = OriY - red * (General.Semel.h - .enrSup)
            diam = Nmax
            diam2 = Nmax
            StartAngle = 0
            SweepAngle = 360
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)

            X = OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - 3
            diam = Nmax
            diam2 = Nmax
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)

            ' Cadres entre pieux
            Ngr = .LitInf(0).nbar - 1
            dx = (OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / Ngr

            Ngr = Ngr - 1
            For u = 1 To Ngr
                X = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + u * dx
                diam = Nmax
                diam2 = Nmax
                g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)
            Next


            ' ----------------------------
            Dim X1 As Single
            Dim Y1 As Single
            Dim X2 As Single
            Dim Y2 As Single

            ' Bottom leg of the stirrup sits half a Dm_At value above the bottom cover, on the
            ' centre line of the dots above.
            X = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            Y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            X2 = OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            Y2 = Y
            g.DrawLine(drawPen2, X, Y, X2, Y2)

            X = OriX + red * (.enrLat)
            ' Corner arcs use a box one Dm_At value wide. GDI+ angles run clockwise from the +X
            ' axis, so 90 to 180 is the bottom-left quarter and, further on, 0 to 90 the
            ' bottom-right.
            Y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            diam = red * Dm_At(Indice_Acier(.LitInf(0).ØHA))
            diam2 = diam
            StartAngle = 90
            SweepAngle = 90
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)

            Y2 = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
            ' The bottom vertical legs stop at mid-height of the section.
            Y1 = OriY - red * General.Semel.h / 2

            g.DrawLine(drawPen2, X, Y2, X, Y1)

            X = OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)))
            Y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            diam = red * Dm_At(Indice_Acier(.LitInf(0).ØHA))
            diam2 = diam
            StartAngle = 0
            SweepAngle = 90
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)


            X = OriX + red * (General.Semel.by - .enrLat)
            Y1 = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
            Y2 = OriY - red * General.Semel.h / 2
            g.DrawLine(drawPen2, X, Y1, X, Y2)

            X = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            Y = OriY - red * (General.Semel.h - .enrSup - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            X2 = OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            Y2 = Y
            g.DrawLine(drawPen2, X, Y, X2, Y2)

            X = OriX + red * (.enrLat)
            diam = red * Dm_At(Indice_Acier(.LitInf(0).ØHA))
            diam2 = diam
            StartAngle = 270
            SweepAngle = -90
            ' A negative sweep goes counter-clockwise: 270 back to 180 traces the top-left
            ' quarter, and 270 to 360 below traces the top-right.
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)
            Y = Y + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2
            ' Y is first moved to the arc's vertical midpoint. The leg then runs h/2 downward, so
            ' it overlaps the bottom leg just below mid-height.
            Y2 = Y + red * General.Semel.h / 2
            g.DrawLine(drawPen2, X, Y, X, Y2)

            X = OriX + red * (General.Semel.by - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)))
            Y = OriY - red * (General.Semel.h - .enrSup - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
            diam = red * Dm_At(Indice_Acier(.LitInf(0).ØHA))
            diam2 = diam
            StartAngle = 270
            SweepAngle = 90
            g.DrawArc(drawPen2, X, Y, diam, diam2, StartAngle, SweepAngle)

            X = OriX + red * (General.Semel.by - .enrLat)
            Y = Y + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2
            Y2 = Y + red * General.Semel.h / 2
            g.DrawLine(drawPen2, X, Y, X, Y2)

            X = OriX + red * (.enrLat)
            ' The intermediate stirrups sit at h/(nAt+1) and 2h/(nAt+1). For example, nAt = 2 puts
            ' them at one third and two thirds of the height.
            Y = OriY - red * (General.Semel.h / (.CadreHA.nAt + 1))
            X2 = OriX + red * (General.Semel.by - .enrLat)
            g.DrawLine(drawPen2, X, Y, X2, Y)

            Y2 = OriY - 2 * red * (General.Semel.h / (.CadreHA.nAt + 1))
            g.DrawLine(drawPen2, X, Y2, X2, Y2)

            ' Symbole dans la vue en plan
            X = OriX + red * (General.Semel.by / 2)
            ' Y2 is the upper line on screen, so the tick runs 4 pixels past both stirrups at
            ' mid-width.
            g.DrawLine(drawPen2, X, Y2 - 4, X, Y + 4)

            ' The leader starts at mid-width, mid-height and ends Ht pixels beyond the right face
            ' (by).
            X2 = OriX + red * General.Semel.by + Ht
            Y = OriY - red * General.Semel.h / 2

            g.DrawLine(drawPen2, X, Y, X2, Y)

            '--------------------------------------------------
            StrSymbole = "3"
            DrawSize = g.MeasureString(StrSymbole, FontNum6)
            Dim r As Single
            Dim X3 As Single
            Dim Y3 As Single

            ' The circle's diameter is the larger text dimension. When the text is wider than
            ' tall, X3 equals X2, so the circle starts at the leader's end.
            r = Math.Max(DrawSize.Width, DrawSize.Height)
            X3 = X2 + r / 2 - DrawSize.Width / 2
            Y3 = Y - DrawSize.Height / 2
            ' The string is drawn a quarter of its width left of the circle's box, offsetting the
            ' padding that MeasureString includes.
            g.DrawString(StrSymbole, FontNum6, drawBrush2, X3 - DrawSize.Width / 4, Y3)
            g.DrawEllipse(drawPen2, X3, Y3, r, r)

            '----------------------------------------------------
        End With

        ' These dispose whichever pens and fonts are current at this point, including the ones
        ' created in the Select branches.
        FontNum6.Dispose()
        drawFont20b.Dispose()
        drawBrush2.Dispose()
        drawPen2.Dispose()
        dashPen2.Dispose()

    End Sub

#End Region

End Module
