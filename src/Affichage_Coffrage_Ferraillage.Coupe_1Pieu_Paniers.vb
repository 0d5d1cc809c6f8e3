' Draws two reinforcement cross-sections of a footing onto a GDI+ Graphics, reading the footing
' size, covers and bar layers from the shared General.Semel record and scaling each length by red
' around the origin (OriX, OriY). OriY marks the bottom face, so heights are subtracted from it
' and the drawing grows upward. Both routines follow the same sequence. They pick pen and font
' sizes from Support, draw end-on bars as small circles spaced evenly between the two corner bars,
' and draw the cage outline as straight lines joined by quarter-circle bends. They then add two
' inner lines at thirds of the height and leader lines running out to the right. The second
' routine also writes circled mark numbers, while the first one writes LitSup(0).L11acier back
' into the shared record.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Affichage_Coffrage_Ferraillage


  ''' <summary>
  ''' Draws the section with a bottom cage and a top cage, and returns before drawing anything when
  ''' any of the three bar layers is empty.
  ''' </summary>
  Private Sub Armatures_Coupe_1Pieu_2demiPanier(ByVal g As Graphics, ByVal Support As Integer, ByVal Coupe As Integer, ByVal OriX As Integer, ByVal OriY As Integer, ByVal red As Double)

    '########################################################################################################
    '                     COUPE ARMATURES princ dessus + cintres dessous
    '########################################################################################################


    Dim x, y, w, h, Si_a, Si_b, arc_w, arc_h, x1, y1, w1, h1 As Single
    Dim myFont As New Font("Times New Roman", 8)
    Dim myFont1 As New Font("Times New Roman", 12)
    Dim myBrush As New SolidBrush(Color.Black)
    Dim myPen As New Pen(Color.Black, 1)
    Dim myPen1 As New Pen(Color.Black, 1)

    Dim TextSize As SizeF
    Dim Text As String = String.Empty
    Dim i, j, k, Cl_presc As Integer
    Dim pasV As Double

    With General.Semel

      ' Le moteur (méthode 2) ne dimensionne pas les lits LitInf, LitInf_Y et LitSup de ce modèle:
      ' sans eux, pas d'armatures à dessiner.
      If .LitInf.Count = 0 Or .LitInf_Y.Count = 0 Or .LitSup.Count = 0 Then Exit Sub

      ' Support 1 or 2 gets heavier pens and fonts than Support 3; any other value keeps the pens
      ' and fonts created above.
      Select Case Support
        Case 1, 2
          ' The objects created at declaration are disposed before being replaced, so the Dispose
          ' calls at the end release only the replacements and nothing is left undisposed.
          myPen.Dispose()
          myPen1.Dispose()
          myFont1.Dispose()
          'semelle bâtiment
          myPen = New Pen(Color.Black, 1)
          myPen1 = New Pen(Color.Black, 2)
          myFont1 = New Font("Times New Roman", 16, FontStyle.Bold)
          Cl_presc = 15
          j = 30
          k = 4
        Case 3
          myPen.Dispose()
          myPen1.Dispose()
          myFont1.Dispose()
          'semelle Pylone
          myPen = New Pen(Color.Black, 0.2)
          myPen1 = New Pen(Color.Black, 1)
          myFont1 = New Font("Times New Roman", 12, FontStyle.Bold)
          Cl_presc = 5
          j = 10
          k = 1
      End Select


      'axial: maj des arc d'ancrage
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * .enrLat

      'cadres 11,12 (bas)
      w = 5
      h = 5
      Si_a = 0
      Si_b = 360
      ' A start angle of 0 with a sweep of 360 is a full circle, the bar seen end-on; its fixed
      ' 5-pixel size does not scale with red.
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'cadres 13,14 (bas)
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - 3
      w = 5
      h = 5
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'séparation des armatures transversales de la nappe
      i = .LitInf_Y(0).nbar - 1
      ' pasV is the pixel distance between the first and last bar centres divided by the number of
      ' gaps, and OriX cancels out. With bx = 100, enrLat = 5, bar diameter 1, red = 2 and nbar =
      ' 5, the span is 189 - 11 = 178, so pasV = 44.5.
      pasV = (OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / i
      i = i - 1
      ' With nbar = 5, i ends at 3, so this loop draws the 3 inner circles and the two corner
      ' circles above make 5 in all.
      For j = 1 To i
        x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * pasV
        w = 5
        h = 5
        g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)
      Next

      'axial bas: maj arc d'ancrage
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * (.enrLat)
      w = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      h = y
      g.DrawLine(myPen, x, y, w, h)

      'd'ancrage
      x = OriX + red * (.enrLat)
      y = OriY - red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      h = w
      Si_a = 90
      Si_b = 90
      ' GDI+ measures angles clockwise from the positive x-axis, so a start of 90 with a sweep of
      ' 90 traces the bottom-to-left quarter, which is the bottom-left bend with a radius of half
      ' a bar diameter.
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'lat
      y = OriY - red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      w = x
      ' The leg rises from the bend by the height minus both covers, plus one diameter, which
      ' stops it near the top layer.
      h = y - red * (General.Semel.h - 2 * .enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      g.DrawLine(myPen, x, y, w, h)

      'd'ancrage
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      y = OriY - red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      h = w
      Si_a = 0
      Si_b = 90
      ' A start of 0 with a sweep of 90 runs from the right point to the bottom point, which gives
      ' the bottom-right bend.
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'lat
      x = OriX + red * (General.Semel.bx - .enrLat)
      y = OriY - red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      w = x
      h = y - red * (General.Semel.h - 2 * .enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      g.DrawLine(myPen, x, y, w, h)

      'cadres 21,22 (haut)
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * (General.Semel.h - .enrLat)
      w = 5
      h = 5
      Si_a = 0
      Si_b = 360
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'cadres 23,24 (haut)
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      w = 5
      h = 5
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'séparation des armatures transversales de la nappe
      i = .LitSup(0).nbar - 1
      ' The top row's count comes from LitSup, while the spacing still uses the LitInf bar
      ' diameter. After this line, i holds LitSup(0).nbar - 2, and the leader lines further down
      ' reuse that value.
      pasV = (OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / i
      i = i - 1
      For j = 1 To i
        x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * pasV
        w = 5
        h = 5
        g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)
      Next

      ' panier
      .LitSup(0).L11acier = General.Semel.h - 2 * .enrLat

      If .LitSup(0).L11acier <> 0 Then

        'panier haut: maj arc d'ancrage
        x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
        y = OriY - red * (General.Semel.h - .enrLat)
        w = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
        h = y
        g.DrawLine(myPen, x, y, w, h)

        'd'ancrage
        x = OriX + red * (.enrLat)
        y = OriY - red * (General.Semel.h - .enrLat)
        w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
        h = w
        Si_a = 270
        Si_b = -90
        ' A start of 270 with a sweep of -90 goes counter-clockwise from the top point to the left
        ' point, which gives the top-left bend.
        g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

        'lat
        y = y + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2
        w = x
        ' y grows downward on screen, so adding the leg length draws the top cage's leg hanging
        ' down from the bend.
        h = y + red * .LitSup(0).L11acier
        g.DrawLine(myPen, x, y, w, h)

        'd'ancrage
        x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)))
        y = OriY - red * (General.Semel.h - .enrLat)
        w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
        h = w
        Si_a = 270
        Si_b = 90
        ' A start of 270 with a sweep of +90 goes clockwise from the top point to the right point,
        ' which gives the top-right bend.
        g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

        'lat
        y = y + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2
        w = x
        h = y + red * .LitSup(0).L11acier
        g.DrawLine(myPen, x, y, w, h)

      Else

        'pas de panier haut
        x = OriX + red * (.enrLat)
        ' Without a top cage, a single straight bar spans the full width between the lateral
        ' covers.
        y = OriY - red * (General.Semel.h - .enrLat)
        w = OriX + red * (General.Semel.bx - .enrLat)

        g.DrawLine(myPen, x, y, w, y)

      End If


      'lig inclinées
      j = 2
      x = OriX + red * .enrLat
      y = OriY - red * (General.Semel.h / (j + 1))
      w = OriX + red * (General.Semel.bx - .enrLat)

      g.DrawLine(myPen, x, y, w, y)
      h = OriY - 2 * red * (General.Semel.h / (j + 1))
      g.DrawLine(myPen, x, h, w, h)


      'verticale
      x = OriX + red * (General.Semel.bx / 2)
      ' h is the upper line and y the lower one, so the vertical runs from 4 pixels above the
      ' upper line to 4 pixels below the lower line.
      g.DrawLine(myPen, x, h - 4, x, y + 4)

      w = OriX + red * General.Semel.bx + 200
      y = OriY - red * General.Semel.h / 2
      g.DrawLine(myPen, x, y, w, y)


      'cotes cadres 1,2,3 haut
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + (i - 1) * pasV - 10
      y = OriY - red * (.enrLat)
      h = OriY + 50
      g.DrawLine(myPen, x, y, x, h)

      w = OriX + red * General.Semel.bx + 200
      g.DrawLine(myPen, x, h, w, h)

      'cotes cadres 4,5,6
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + 2 + (i) * pasV
      y = OriY - red * (.enrLat)
      h = OriY + 10
      g.DrawLine(myPen, x, y, x, h)

      x = x - 2
      w = OriX + red * General.Semel.bx + 200
      g.DrawLine(myPen, x, h, w, h)

      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * (.enrLat) - 2
      h = OriY + 10
      g.DrawLine(myPen, x, y, x, h)

      'cotes cadres 7,8,9 bas
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + (i - 1) * pasV - 10
      y = OriY - red * (General.Semel.h - .enrLat)
      w = x
      h = OriY - red * General.Semel.h + 3
      g.DrawLine(myPen, x, y, w, h)

      y = OriY - red * General.Semel.h + 3
      w = OriX + red * General.Semel.bx + 200
      g.DrawLine(myPen, x, y, w, y)

      'cotes cadres 10,11,12 bas
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + 2 + (i) * pasV
      y = OriY - red * (General.Semel.h - .enrLat) + 2
      w = x
      ' This leader rises to 48 pixels above the top face, above the first top leader, so that the
      ' two horizontal runs stay apart.
      h = OriY - red * General.Semel.h - 48
      g.DrawLine(myPen, x, y, w, h)

      w = OriX + red * General.Semel.bx + 200
      g.DrawLine(myPen, x, h, w, h)

      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      g.DrawLine(myPen, x, y, x, h)


    End With

    myFont.Dispose()
    myFont1.Dispose()
    myBrush.Dispose()
    myPen.Dispose()
    myPen1.Dispose()

  End Sub


    ''' <summary>
    ''' Draws a single cage that uses separate bottom and top covers and labels the bars 1, 2 and 3
    ''' with circled marks. The circle size is Cl_presc and the leader length is Decal, and both
    ''' stay zero for a Support other than 1, 2 or 3.
    ''' </summary>
    Private Sub Armatures_Coupe_1Pieu_CadresPanier_X(ByVal g As Graphics, ByVal Support As Integer, ByVal Coupe As Integer, ByVal OriX As Integer, ByVal OriY As Integer, ByVal red As Double)

    '########################################################################################################
    '                     COUPE ARMATURES princ dessous
    '########################################################################################################


    Dim x, y, w, h, Si_a, Si_b, Diam, xT, yT As Single
    Dim myFont As New Font("Times New Roman", 8)
    Dim myFont1 As New Font("Times New Roman", 12)
    Dim myBrush As New SolidBrush(Color.Black)
    Dim myPen As New Pen(Color.Black, 1)
    Dim myPen1 As New Pen(Color.Black, 1)

    Dim TextSize As SizeF
    Dim Text As String = String.Empty
    Dim i, j, Cl_presc, Decal As Integer
    Dim pasV As Double

    With General.Semel

      Select Case Support
        Case 1, 2
          myPen.Dispose()
          myPen1.Dispose()
          myFont1.Dispose()
          'semelle bâtiment
          myPen = New Pen(Color.Black, 1)
          myPen1 = New Pen(Color.Black, 2)
          myFont1 = New Font("Times New Roman", 16, FontStyle.Bold)
          Cl_presc = 5
          Decal = 30
        Case 3
          myPen.Dispose()
          myPen1.Dispose()
          myFont1.Dispose()
          'semelle Pylone
          myPen = New Pen(Color.Black, 0.2)
          myPen1 = New Pen(Color.Black, 1)
          myFont1 = New Font("Times New Roman", 12, FontStyle.Bold)
          Cl_presc = 1
          Decal = 10
      End Select


      'axial
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      ' The circle is raised by ØHA as stored, not by the Dm_At diameter, and then by Cl_presc so
      ' that it sits above the bottom bar.
      y = OriY - red * (.enrInf + .LitInf(0).ØHA) - Cl_presc
      w = Cl_presc
      h = Cl_presc
      Si_a = 0
      Si_b = 360
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'cadres 13 (bas)
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - 3
      w = Cl_presc
      h = Cl_presc
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'séparation des armatures transversales de la nappe
      i = .LitInf_Y(0).nbar - 1
      ' Both the bottom and the top rows are spaced using the LitInf_Y count.
      pasV = (OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / i
      i = i - 1
      For j = 1 To i
        x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * pasV
        w = Cl_presc
        h = Cl_presc
        g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)
      Next

      'axial bas: maj d'ancrage
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * (.enrInf)
      w = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      h = y
      g.DrawLine(myPen, x, y, w, h)

      'd'ancrage
      x = OriX + red * (.enrLat)
      y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      h = w
      Si_a = 90
      Si_b = 90
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'lat
      y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      w = x
      ' The lower legs rise to the height minus both covers plus one diameter above the bottom
      ' face.
      h = OriY - red * (General.Semel.h - .enrInf - .enrSup + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      g.DrawLine(myPen, x, y, w, h)

      'd'ancrage
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      h = w
      Si_a = 0
      Si_b = 90
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'lat
      x = OriX + red * (General.Semel.bx - .enrLat)
      y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      h = OriY - red * (General.Semel.h - .enrInf - .enrSup + Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      g.DrawLine(myPen, x, y, x, h)

      'cadres 21 (haut)
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * (General.Semel.h - .enrSup - .LitInf(0).ØHA)
      w = Cl_presc
      h = Cl_presc
      Si_a = 0
      Si_b = 360
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'cadres 23 (haut)
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      w = Cl_presc
      h = Cl_presc
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)

      'séparation des armatures transversales de la nappe
      i = .LitInf_Y(0).nbar - 1
      pasV = (OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) - (OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2))) / i
      i = i - 1
      For j = 1 To i
        x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + j * pasV
        w = Cl_presc
        h = Cl_presc
        g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)
      Next

      'panier haut: maj d'ancrage
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      y = OriY - red * (General.Semel.h - .enrSup)
      w = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      h = y
      g.DrawLine(myPen, x, y, w, h)

      'd'ancrage
      x = OriX + red * (.enrLat)
      w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      h = w
      Si_a = 270
      Si_b = -90
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)
      y = y + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2
      ' The upper legs hang down half the footing height from the top bends, so they overlap the
      ' lower legs drawn earlier.
      h = y + red * General.Semel.h / 2
      g.DrawLine(myPen, x, y, x, h)
      'lat
      x = OriX + red * (General.Semel.bx - .enrLat - Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      y = OriY - red * (General.Semel.h - .enrSup)
      w = red * (Dm_At(Indice_Acier(.LitInf(0).ØHA)))
      h = w
      Si_a = 270
      Si_b = 90
      g.DrawArc(myPen, x, y, w, h, Si_a, Si_b)
      x = OriX + red * (General.Semel.bx - .enrLat)
      y = y + red * Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2
      h = y + red * General.Semel.h / 2
      g.DrawLine(myPen, x, y, x, h)


      'lignes
      'lig int
      j = 2
      x = OriX + red * .enrLat
      y = OriY - red * (General.Semel.h / (j + 1))
      w = OriX + red * (General.Semel.bx - .enrLat)
      g.DrawLine(myPen, x, y, w, y)
      h = OriY - 2 * red * (General.Semel.h / (j + 1))
      g.DrawLine(myPen, x, h, w, h)

      'verticale
      x = OriX + red * (General.Semel.bx / 2)
      g.DrawLine(myPen, x, h - 4, x, y + 4)

      w = OriX + red * General.Semel.bx + Decal
      y = OriY - red * General.Semel.h / 2
      g.DrawLine(myPen, x, y, w, y)

      'repère 3
      Text = "3"
      TextSize = g.MeasureString(Text, myFont)
      ' The mark circle's diameter is the larger of the text's width and height, so a single
      ' character fits inside. The text is nudged right by a quarter of its width to centre it
      ' roughly.
      Diam = Math.Max(TextSize.Width, TextSize.Height)
      xT = w + Diam / 2 - TextSize.Width / 2
      yT = y - TextSize.Height / 2
      g.DrawString(Text, myFont, myBrush, xT + TextSize.Width / 4, yT)
      g.DrawEllipse(myPen, xT, yT, Diam, Diam)

      'repère 1
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + (i - 1) * pasV / 2
      y = OriY - red * (.enrInf)
      h = OriY + Cl_presc + TextSize.Height
      g.DrawLine(myPen, x, y, x, h)
      w = OriX + red * General.Semel.bx + Decal
      g.DrawLine(myPen, x, h, w, h)
      Text = "1"
      TextSize = g.MeasureString(Text, myFont)
      Diam = Math.Max(TextSize.Width, TextSize.Height)
      xT = w + Diam / 2 - TextSize.Width / 2
      yT = h - TextSize.Height / 2
      g.DrawString(Text, myFont, myBrush, xT + TextSize.Width / 4, yT)
      g.DrawEllipse(myPen, xT, yT, Diam, Diam)

      'repère 2
      x = OriX + red * (.enrLat + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2) + pasV + Cl_presc / 2
      y = OriY - red * (.enrInf + Dm_At(Indice_Acier(.LitInf(0).ØHA)) / 2)
      h = OriY - Cl_presc
      g.DrawLine(myPen, x, y, x, h)
      w = OriX + red * General.Semel.bx + Decal
      g.DrawLine(myPen, x, h, w, h)
      Text = "2"
      TextSize = g.MeasureString(Text, myFont)
      Diam = Math.Max(TextSize.Width, TextSize.Height)
      xT = w + Diam / 2 - TextSize.Width / 2
      yT = h - TextSize.Height / 2
      g.DrawString(Text, myFont, myBrush, xT + TextSize.Width / 4, yT)
      g.DrawEllipse(myPen, xT, yT, Diam, Diam)

    End With

    myFont.Dispose()
    myFont1.Dispose()
    myBrush.Dispose()
    myPen.Dispose()
    myPen1.Dispose()

  End Sub


End Module
