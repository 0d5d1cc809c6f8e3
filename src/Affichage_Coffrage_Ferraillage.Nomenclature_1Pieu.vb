' Draws the reinforcement schedule table for a single-pile footing onto a Graphics surface, at one
' of three size presets chosen by Support (1, 2 or 3). Largeur_Tableau_Nomenclature first gives
' the caller the column widths, row heights and an origin that right-aligns the table. The caller
' then passes those values to one of three row-filling routines, chosen by reinforcement layout.
' Each routine resets the row counter i_tot and calls Nomenclature_Cadre (or Nomenclature_Epingle)
' once per bar group. Nomenclature_Cadre increments i_tot and uses the new value for both the
' row's vertical position and the dimension labels it writes. All bar data is read from the
' module-level Semel and Pieu objects.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing
Imports System.Drawing.Printing

Partial Module Affichage_Coffrage_Ferraillage

#Region "Ferraillage"

#Region "Largeur tableau de calcul"

    ''' <summary>
    ''' Fills the ByRef layout values for the chosen Support: four column widths, a header height
    ''' H_lig1 and a per-row height H_Lig2. OriX is placed so the table's right edge sits a fixed
    ''' margin inside largeur. For a Support outside 1 to 3, nothing is assigned and every ByRef
    ''' argument keeps the value the caller passed.
    ''' </summary>
    Private Sub Largeur_Tableau_Nomenclature(ByVal Support As Integer, ByVal largeur As Integer, ByRef OriX As Integer, Optional ByRef OriY As Integer = 0, Optional ByRef L_col1 As Integer = 0, Optional ByRef L_col2 As Integer = 0, Optional ByRef L_col3 As Integer = 0, Optional ByRef L_col4 As Integer = 0, Optional ByRef H_lig1 As Integer = 0, Optional ByRef H_Lig2 As Integer = 0)
        Select Case Support
            Case 1
                L_col1 = 20
                L_col2 = 250
                L_col3 = 100
                L_col4 = 60
                ' OriX right-aligns the table with a 20-unit margin. For largeur = 800, the
                ' columns total 20 + 250 + 100 + 60 = 430, so OriX = 800 − 430 − 20 = 350.
                OriX = largeur - L_col1 - L_col2 - L_col3 - L_col4 - 20
                OriY = 20
                H_lig1 = 20
                H_Lig2 = 50
            Case 2
                L_col1 = 20
                L_col2 = 150
                L_col3 = 65
                L_col4 = 35
                OriX = largeur - L_col1 - L_col2 - L_col3 - L_col4 - 20
                OriY = 20
                H_lig1 = 20
                H_Lig2 = 40
            Case 3
                L_col1 = 8
                L_col2 = 55
                L_col3 = 25
                L_col4 = 10
                ' The smallest preset uses a 10-unit right margin instead of 20, so largeur = 200
                ' gives OriX = 200 − 98 − 10 = 92.
                OriX = largeur - L_col1 - L_col2 - L_col3 - L_col4 - 10
                OriY = 5
                H_lig1 = 8
                H_Lig2 = 10
        End Select
    End Sub
#End Region

#Region "Nomenclature 1 pieu eclisse"
    ''' <summary>
    ''' Fills the schedule for the layout built from stirrups and pins. It always writes a stirrup
    ''' row and a row of vertical pins, then zero, one or two rows of horizontal pins depending on
    ''' Modele_Ferraillage_1pieu. i_tot is left holding the number of the last row written.
    ''' </summary>
    Private Sub Nomenclature_1Pieu_Cadre_Eclisse(ByVal g As Graphics, ByVal Support As Integer, ByVal oriX As Single, ByVal oriY As Single, ByVal L_col1 As Single, _
             ByVal L_col2 As Single, ByVal L_col3 As Single, ByVal L_col4 As Single, ByVal H_lig1 As Single, ByVal H_Lig2 As Single, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByRef i_tot As Integer)

        Dim msg1 As String = String.Empty
        Dim Lgr As Double ' longueur du rebar
        Dim Lcrt As Double ' longueur du cadre
        ' Row numbering restarts here, because the callees increment i_tot before drawing. The
        ' first row is therefore numbered 1.
        i_tot = 0
        With Semel
            ' The diameter is multiplied by 1000 and the length by 100, then both are formatted
            ' with no decimals. An ØHA of 0.012 with an LtCadre of 2.35 reads "… HA12 x 235".
            msg1 = .CadreHA.nAt.ToString("#0") & " cadres HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtCadre * 100).ToString("#0")
            Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)
            msg1 = .RenfortVertHA.nbar.ToString("#0") & " épingles HA" & (.RenfortVertHA.ØHA * 1000).ToString("#0") & " x " & (.RenfortVertHA.Lacier1 * 100).ToString("#0")
            ' Adds 0.01 and then truncates to hundredths. For example, h − enrInf − enrSup = 0.853
            ' gives 0.863, then 86.3, then 86, so Lgr = 0.86.
            Lgr = Math.Truncate((.h - .enrInf - .enrSup + 0.01) * 100) / 100
            ' The hook length is five diameters, plus half the Dm_At value looked up at the
            ' diameter's index from Indice_Acier, plus one more diameter.
            Lcrt = 5 * .RenfortVertHA.ØHA + Dm_At(Indice_Acier(.RenfortVertHA.ØHA)) / 2 + .RenfortVertHA.ØHA
            ' Rounds half-up to hundredths for positive values. For example, 0.1234 becomes 0.1284
            ' and truncates to 0.12, while 0.1256 becomes 0.1306 and gives 0.13.
            Lcrt = Math.Truncate((Lcrt + 0.005) * 100) / 100
            Nomenclature_Epingle(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1, Lgr, Lcrt)

            ' Model 21 adds pins along x sized from bx, and model 31 adds pins along y sized from
            ' by. Any other model value adds no row.
            Select Case Semel.Modele_Ferraillage_1pieu
                Case 21
                    msg1 = .CadreHA.nAt.ToString("#0") & " x " & .nepingleX.ToString("#0") & " épingles HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtEpingleX * 100).ToString("#0")
                    Lgr = Math.Truncate((.bx - 2 * .enrLat + 0.01) * 100) / 100
                    Lcrt = 5 * .CadreHA.ØHA + Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + .CadreHA.ØHA
                    Lcrt = Math.Truncate((Lcrt + 0.005) * 100) / 100
                    Nomenclature_Epingle(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1, Lgr, Lcrt)
                Case 31
                    msg1 = .CadreHA.nAt.ToString("#0") & " x " & .nepingleY.ToString("#0") & " épingles HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtEpingleY * 100).ToString("#0")
                    Lgr = Math.Truncate((.by - 2 * .enrLat + 0.01) * 100) / 100
                    Lcrt = 5 * .CadreHA.ØHA + Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + .CadreHA.ØHA
                    Lcrt = Math.Truncate((Lcrt + 0.005) * 100) / 100
                    Nomenclature_Epingle(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1, Lgr, Lcrt)
                ' Model 41 writes both pin rows, x first and then y. This consumes two row
                ' numbers.
                Case 41
                    msg1 = .CadreHA.nAt.ToString("#0") & " x " & .nepingleX.ToString("#0") & " épingles HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtEpingleX * 100).ToString("#0")
                    Lgr = Math.Truncate((.bx - 2 * .enrLat + 0.01) * 100) / 100
                    Lcrt = 5 * .CadreHA.ØHA + Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + .CadreHA.ØHA
                    Lcrt = Math.Truncate((Lcrt + 0.005) * 100) / 100
                    Nomenclature_Epingle(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1, Lgr, Lcrt)
                    msg1 = .CadreHA.nAt.ToString("#0") & " x " & .nepingleY.ToString("#0") & " épingles HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtEpingleY * 100).ToString("#0")
                    Lgr = Math.Truncate((.by - 2 * .enrLat + 0.01) * 100) / 100
                    Lcrt = 5 * .CadreHA.ØHA + Dm_At(Indice_Acier(.CadreHA.ØHA)) / 2 + .CadreHA.ØHA
                    Lcrt = Math.Truncate((Lcrt + 0.005) * 100) / 100
                    Nomenclature_Epingle(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1, Lgr, Lcrt)
            End Select

        End With
    End Sub
#End Region

#Region "Nomenclature Ferraillage de calcul 1 pieu"
    ''' <summary>
    ''' Fills the schedule for the minimum-reinforcement case. Row 1 is the first lower layer along
    ''' x, row 2 is the layer along y, and row 3 is the stirrups. Nomenclature_Cadre relies on those
    ''' numbers to choose which dimensions it prints.
    ''' </summary>
    Private Sub Nomenclature_1Pieu_Ferraillage_mini(ByVal g As Graphics, ByVal Support As Integer, ByVal oriX As Single, ByVal oriY As Single, ByVal L_col1 As Single, _
            ByVal L_col2 As Single, ByVal L_col3 As Single, ByVal L_col4 As Single, ByVal H_lig1 As Single, ByVal H_Lig2 As Single, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByRef i_tot As Integer)

        Dim msg1 As String = String.Empty
        i_tot = 0
        With Semel
            ' Lacier1 is printed unscaled with two decimals. The stirrup row below instead prints
            ' LtCadre multiplied by 100 with no decimals.
            msg1 = .LitInf(0).nbar.ToString("#0") & " cadres HA" & (.LitInf(0).ØHA * 1000).ToString("#0") & " x " & .LitInf(0).Lacier1.ToString("#0.00")
            Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)


            ' Rows are numbered by call order, and Nomenclature_Cadre picks its dimension labels
            ' from that number. A skipped row keeps its number, so the stirrups stay row 3.
            If .LitInf_Y(0).nbar > 0 Then
                msg1 = .LitInf_Y(0).nbar.ToString("#0") & " cadres HA" & (.LitInf_Y(0).ØHA * 1000).ToString("#0") & " x " & .LitInf_Y(0).Lacier1.ToString("#0.00")
                Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)
            Else
                i_tot = i_tot + 1
            End If


            ' With no stirrups, no row is drawn and i_tot is not incremented. The caller therefore
            ' gets back 2 as the last row number.
            If .CadreHA.nAt > 0 Then
                msg1 = .CadreHA.nAt.ToString("#0") & " cadres HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & (.CadreHA.LtCadre * 100).ToString("#0")
                Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)
            End If

        End With
    End Sub
#End Region

#Region "Nomenclature Ferraillage tirant comprimé 1 pieu"
    ''' <summary>
    ''' Fills the schedule for the compressed-tie model, using the same three-row order as the
    ''' minimum case. Here all three rows are written unconditionally, even when a bar count is
    ''' zero.
    ''' </summary>
    Private Sub Nomenclature_1Pieu_Ferraillage_TirantComprime(ByVal g As Graphics, ByVal Support As Integer, ByVal oriX As Single, ByVal oriY As Single, ByVal L_col1 As Single, _
            ByVal L_col2 As Single, ByVal L_col3 As Single, ByVal L_col4 As Single, ByVal H_lig1 As Single, ByVal H_Lig2 As Single, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByRef i_tot As Integer)

        Dim msg1 As String = String.Empty
        i_tot = 0
        With Semel
            msg1 = .LitInf(0).nbar.ToString("#0") & " cadres HA" & (.LitInf(0).ØHA * 1000).ToString("#0") & " x " & .LitInf(0).Lacier1.ToString("#0.00")
            Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)

            msg1 = .LitInf_Y(0).nbar.ToString("#0") & " cadres HA" & (.LitInf_Y(0).ØHA * 1000).ToString("#0") & " x " & .LitInf_Y(0).Lacier1.ToString("#0.00")
            Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)

            ' Unlike the other routines, LtCadre is printed here without the ×100 scaling, using
            ' two decimals.
            msg1 = .CadreHA.nAt.ToString("#0") & " cadres HA" & (.CadreHA.ØHA * 1000).ToString("#0") & " x " & .CadreHA.LtCadre.ToString("#0.00")
            Nomenclature_Cadre(g, oriX, oriY, L_col1, L_col2, L_col3, L_col4, H_lig1, H_Lig2, i_tot, Support, mypen, myBrush, myFont, msg1)

        End With
    End Sub
#End Region

#Region "Nomenclature cadre"
    ''' <summary>
    ''' Draws one schedule row: the row number in column 1 and msg1 in column 2. Column 3 gets a
    ''' sketch of a closed stirrup with rounded corners and a hooked end, labelled with dimensions
    ''' in centimetres. Column 4 gets a diameter value, and a horizontal rule closes the row. The
    ''' row's position comes from i_tot after it is incremented, and the labels are chosen from
    ''' Semel.type, Methode_de_Calcul, i_tot and typedeCadre.
    ''' </summary>
    Private Sub Nomenclature_Cadre(ByVal g As Graphics, ByVal oriX As Single, ByVal oriY As Single, ByVal L_col1 As Single, _
        ByVal L_col2 As Single, ByVal L_col3 As Single, ByVal L_col4 As Single, ByVal H_lig1 As Single, ByVal H_Lig2 As Single, ByRef i_tot As Integer, ByVal Support As Integer, ByVal mypen As Pen, ByVal myBrush As SolidBrush, ByVal myFont As Font, ByVal msg1 As String, Optional ByVal typedeCadre As Integer = 0)

        Dim texte As String = String.Empty
        Dim D_arc As Integer, D_crochet As Integer
        Dim startAngle As Integer, SweepAngle As Integer
        Dim xdebut As Single, xfin As Single, xdebut2 As Single
        Dim ydebut As Single, yfin As Single, ybas As Single, ahaut As Single
        Dim nBAR_X As Integer
        Dim dimens As Double
        Dim LargeurSize As Drawing.SizeF
        ' D_arc is the corner arc diameter and D_crochet is the sketch height. With a Support
        ' outside 1 to 3, both stay 0, so the sketch collapses to a point.
        Select Case Support
            Case 1
                D_arc = 8
                D_crochet = 40
            Case 2
                D_arc = 6
                D_crochet = 30
            Case 3
                D_arc = 2
                D_crochet = 8
        End Select
        ' Incrementing first makes the first row 1. It also lets the caller see the updated count
        ' through the ByRef parameter.
        i_tot = i_tot + 1
        texte = i_tot.ToString("#")
        '
        ydebut = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + H_Lig2 / 2
        ' ydebut is now the row's vertical centre. For Support 1 with oriY = 20 and row 2, that is
        ' 20 + 20 + 50 + 25 = 115.
        LargeurSize = g.MeasureString(texte, myFont)
        '
        xdebut = oriX + L_col1 / 2 - LargeurSize.Width / 2
        ' Shifting by half the measured text size centres the row number both horizontally in
        ' column 1 and vertically in the row.
        ydebut = ydebut - LargeurSize.Height / 2

        g.DrawString(texte, myFont, myBrush, xdebut, ydebut)
        '
        ydebut = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + H_Lig2 / 2
        LargeurSize = g.MeasureString(msg1, myFont)
        ' The description is left-aligned in column 2 with a small pad, and centred vertically.
        ' For a Support outside 1 to 3, xdebut keeps the row-number position.
        Select Case Support
            Case 1
                xdebut = oriX + L_col1 + 2
                ydebut = ydebut - LargeurSize.Height / 2
            Case 2
                xdebut = oriX + L_col1 + 1
                ydebut = ydebut - LargeurSize.Height / 2
            Case 3
                xdebut = oriX + L_col1 + 1
                ydebut = ydebut - LargeurSize.Height / 2
        End Select
        g.DrawString(msg1, myFont, myBrush, xdebut, ydebut)
        '
        xdebut = oriX + L_col1 + L_col2
        ' ydebut is reset to the row centre. It is not changed again, so the diameter text in
        ' column 4 is centred on it as well.
        ydebut = oriY + H_lig1 + (i_tot - 1) * H_Lig2 + H_Lig2 / 2
        ' A square footing gets a square sketch. Otherwise the sketch is twice as wide as it is
        ' tall. The comparison between the two Double values is exact.
        If Semel.bx = Semel.by Then
            nBAR_X = 1
        Else
            nBAR_X = 2
        End If
        ' The sketch starts one arc diameter into column 3. It spans nBAR_X × D_crochet
        ' horizontally and D_crochet vertically around the row centre. For Support 1 on a
        ' rectangular footing, that is 80 by 40.
        xdebut = xdebut + D_arc
        ybas = ydebut - D_crochet / 2
        xfin = xdebut + nBAR_X * D_crochet
        ahaut = ydebut + D_crochet / 2
        ' The straight sides are shortened by half an arc at each end, leaving room for the
        ' quarter arcs drawn next. D_arc is even in every preset, so the integer division loses
        ' nothing.
        g.DrawLine(mypen, xdebut, ybas + D_arc \ 2, xdebut, ahaut - D_arc \ 2)
        g.DrawLine(mypen, xfin, ybas + D_arc \ 2, xfin, ahaut - D_arc \ 2)

        g.DrawLine(mypen, xdebut + D_arc \ 2, ybas, xfin - D_arc \ 2, ybas)
        g.DrawLine(mypen, xdebut + D_arc \ 2, ahaut, xfin - D_arc \ 2, ahaut)

        '1er arc de cercle
        startAngle = 180
        SweepAngle = 90
        ' Four quarter arcs of diameter D_arc close the corners. Angles follow GDI+ conventions:
        ' clockwise from the positive x axis, with y pointing down.
        g.DrawArc(mypen, xdebut, ybas, D_arc, D_arc, startAngle, SweepAngle)
        startAngle = 270
        SweepAngle = 90
        g.DrawArc(mypen, xfin - D_arc, ybas, D_arc, D_arc, startAngle, SweepAngle)
        ' 2eme arc de cercle
        startAngle = 90
        SweepAngle = 90
        g.DrawArc(mypen, xdebut, ahaut - D_arc, D_arc, D_arc, startAngle, SweepAngle)
        startAngle = 0
        SweepAngle = 90
        g.DrawArc(mypen, xfin - D_arc, ahaut - D_arc, D_arc, D_arc, startAngle, SweepAngle)

        ' Two short parallel strokes run down-left from the top-right corner to show the hook.
        ' Their ends are offset by half an arc from the corner.
        xdebut2 = xfin - D_arc / 2
        yfin = ybas + D_arc / 2
        '
        g.DrawLine(mypen, xdebut2, ybas, xdebut2 - D_arc, ybas + D_arc)
        g.DrawLine(mypen, xfin, yfin, xfin - D_arc, yfin + D_arc)
        ' The labels use a smaller font created here. myFont is passed ByVal, so replacing it does
        ' not touch the caller's font, which was used for the row number and description.
        Select Case Support
            Case 1
                myFont = New Font("Times New Roman", 8, FontStyle.Regular)
            Case 2
                myFont = New Font("Times New Roman", 7, FontStyle.Regular)
            Case 3
                myFont = New Font("Times New Roman", 6, FontStyle.Regular)
        End Select
        Dim ØDM As Double
        With Semel
            Select Case .type
                Case 1
                    Select Case Semel.Methode_de_Calcul
                        Case 1
                            ' The label set is chosen by row number, so this relies on callers
                            ' writing the x layer, the y layer and the stirrups as rows 1, 2 and
                            ' 3.
                            Select Case i_tot
                                Case 1 '1er lit aciers (axe x-x)
                                    '
                                    ' on ecrit la longueur de la barre
                                    '
                                    texte = ((.bx - 2 * .enrLat - 2 * .CadreHA.ØHA) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    ' This label is centred on the sketch's width and sits just
                                    ' above its bottom edge, inside the shape.
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut - LargeurSize.Height)
                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.h - .enrInf - .enrSup) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    ' This label is placed to the right of the sketch, vertically
                                    ' centred on it.
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.LitInf(0).ØHA)
                                    dimens = 10 * .LitInf(0).ØHA + Dm_At(nBAR_X) / 2 + .LitInf(0).ØHA
                                    ' Converts to centimetres, adds 1 and truncates. A total of
                                    ' 0.1476 gives 14.76 + 1 = 15.76, which truncates to 15, so a
                                    ' fractional result prints one more than its whole
                                    ' centimetres.
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                                Case 2 '2eme lit aciers (axe y-y)
                                    '
                                    ' on ecrit la longueur de la barre
                                    '
                                    texte = ((.by - 2 * .enrLat - 2 * .CadreHA.ØHA - 2 * .LitInf(0).ØHA) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut - LargeurSize.Height)
                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.h - .enrInf - .enrSup - 2 * .LitInf(0).ØHA) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.LitInf_Y(0).ØHA)
                                    dimens = 10 * .LitInf_Y(0).ØHA + Dm_At(nBAR_X) / 2 + .LitInf_Y(0).ØHA
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                                Case 3 ' cadres

                                    texte = ((.bx - 2 * .enrLat) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut - LargeurSize.Height)
                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.by - 2 * .enrLat) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.CadreHA.ØHA)
                                    dimens = 10 * .CadreHA.ØHA + Dm_At(nBAR_X) / 2 + .CadreHA.ØHA
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                            End Select
                        ' In this method, only model 1 draws labels. They depend on the footing's
                        ' plan dimensions and not on i_tot, so every row gets the same three
                        ' figures.
                        Case 2
                            Select Case Semel.Modele_Arma_1pieu
                                Case 1
                                    '
                                    ' on ecrit la longueur de la barre
                                    '
                                    texte = ((.bx - 2 * .enrLat) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut - LargeurSize.Height)
                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.by - 2 * .enrLat) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.CadreHA.ØHA)
                                    dimens = 10 * .CadreHA.ØHA + Dm_At(nBAR_X) / 2 + .CadreHA.ØHA
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                                ' Models 2 to 4 draw no labels and leave ØDM at 0.
                                Case 2
                                Case 3
                                Case 4
                            End Select

                        ' In the compressed-tie method, the length label is drawn below the sketch
                        ' (ahaut plus half the text height) rather than inside its bottom edge.
                        Case 3 ' tirant comprimé
                            Select Case i_tot
                                Case 1 '1er lit aciers (axe x-x)
                                    '
                                    ' on ecrit la longueur de la barre
                                    '
                                    texte = ((.bx - 2 * .enrLat) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut + LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.h - .enrInf - .enrSup) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.LitInf(0).ØHA)
                                    dimens = 10 * .LitInf(0).ØHA + Dm_At(nBAR_X) / 2 + .LitInf(0).ØHA
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                                Case 2 '2eme lit aciers (axe y-y)
                                    '
                                    ' on ecrit la longueur de la barre
                                    '
                                    texte = ((.by - 2 * .enrLat) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut + LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.h - .enrInf - .enrSup - 2 * .LitInf(0).ØHA) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.LitInf_Y(0).ØHA)
                                    dimens = 10 * .LitInf_Y(0).ØHA + Dm_At(nBAR_X) / 2 + .LitInf_Y(0).ØHA
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                                Case 3 ' cadres
                                    '
                                    ' on ecrit la longueur de la barre
                                    '
                                    texte = ((.bx - 2 * .enrLat - 2 * .LitInf(0).ØHA) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut + LargeurSize.Height / 2)

                                    '
                                    ' on ecrit le pas des barres
                                    '
                                    texte = ((.by - 2 * .enrLat - 2 * .LitInf_Y(0).ØHA) * 100).ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xfin + LargeurSize.Width / 2, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                                    '
                                    ' on ecrit le nombre et le diametre
                                    '
                                    nBAR_X = Indice_Acier(.CadreHA.ØHA)
                                    dimens = 10 * .CadreHA.ØHA + Dm_At(nBAR_X) / 2 + .CadreHA.ØHA
                                    dimens = Math.Truncate(dimens * 100 + 1)
                                    texte = dimens.ToString("#0")
                                    LargeurSize = g.MeasureString(texte, myFont)
                                    g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                                    '
                                    ØDM = Dm_At(nBAR_X)
                            End Select

                    End Select
                ' For Semel.type 2, the labels follow typedeCadre instead of the row number. The
                ' calls in this file never pass it, so they all take case 0.
                Case 2
                    Select Case typedeCadre
                        Case 0
                            '
                            ' on ecrit la longueur de la barre
                            '
                            texte = ((.by - 2 * .enrLat) * 100).ToString("#0")
                            LargeurSize = g.MeasureString(texte, myFont)
                            g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut - LargeurSize.Height)
                            '
                            ' on ecrit le pas des barres
                            '
                            texte = ((.h - .enrInf - .enrSup) * 100).ToString("#0")
                            LargeurSize = g.MeasureString(texte, myFont)
                            ' In this case, the height label starts at the sketch's left edge
                            ' instead of to its right.
                            g.DrawString(texte, myFont, myBrush, xdebut, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                            '
                            ' on ecrit le nombre et le diametre
                            '
                            nBAR_X = Indice_Acier(.CadreHA.ØHA)
                            dimens = 10 * .CadreHA.ØHA + Dm_At(nBAR_X) / 2 + .CadreHA.ØHA
                            dimens = Math.Truncate(dimens * 100 + 1)
                            texte = dimens.ToString("#0")
                            LargeurSize = g.MeasureString(texte, myFont)
                            g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                            '
                            ØDM = Dm_At(nBAR_X)
                        Case 1
                            '
                            ' on ecrit la longueur de la barre
                            '
                            texte = ((.by - 2 * .enrLat - 2 * .CadreHA.ØHA) * 100 - 2).ToString("#0")
                            LargeurSize = g.MeasureString(texte, myFont)
                            g.DrawString(texte, myFont, myBrush, xdebut, ybas + D_crochet / 2 - LargeurSize.Height / 2)
                            '
                            ' on ecrit le pas des barres
                            '
                            texte = ((Pieu.pieuLx + Pieu.Øpieu) * 100 + 2 * .CadreHA.ØHA + 3).ToString("#0")
                            LargeurSize = g.MeasureString(texte, myFont)
                            g.DrawString(texte, myFont, myBrush, xfin - nBAR_X * D_crochet / 2 - LargeurSize.Width / 2, ahaut - LargeurSize.Height)
                            '
                            ' on ecrit le nombre et le diametre
                            '
                            nBAR_X = Indice_Acier(.CadreHA_H.ØHA)
                            dimens = 10 * .CadreHA_H.ØHA + Dm_At(nBAR_X) / 2 + .CadreHA_H.ØHA
                            dimens = Math.Truncate(dimens * 100 + 1)
                            texte = dimens.ToString("#0")
                            LargeurSize = g.MeasureString(texte, myFont)
                            g.DrawString(texte, myFont, myBrush, xdebut2 - D_arc - LargeurSize.Width, yfin)
                            '
                            ØDM = Dm_At(nBAR_X)
                    End Select

            End Select
        End With

        ' ØDM is in metres and shown in cm. It stays 0 when no branch above assigned it, and the
        ' "#.0" format prints that as ".0". Support 1 adds the "Ø = ... cm" wording; the other
        ' media show the bare number.
        If Support = 1 Then
            texte = "Ø = " & (ØDM * 100).ToString("#.0") & " cm"
        Else
            texte = (ØDM * 100).ToString("#.0")
        End If

        ' The diameter text is centred in column 4 and vertically on the row centre kept in
        ' ydebut. For a Support outside 1 to 3, nothing is drawn here.
        Select Case Support
            Case 1
                LargeurSize = g.MeasureString(texte, myFont)
                xdebut = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - LargeurSize.Width / 2
                g.DrawString(texte, myFont, myBrush, xdebut, ydebut - LargeurSize.Height / 2)
            Case 2
                LargeurSize = g.MeasureString(texte, myFont)
                xdebut = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - LargeurSize.Width / 2
                g.DrawString(texte, myFont, myBrush, xdebut, ydebut - LargeurSize.Height / 2)
            Case 3
                LargeurSize = g.MeasureString(texte, myFont)
                xdebut = oriX + L_col1 + L_col2 + L_col3 + L_col4 / 2 - LargeurSize.Width / 2
                g.DrawString(texte, myFont, myBrush, xdebut, ydebut - LargeurSize.Height / 2)
        End Select

        ' The row's bottom rule spans all four columns at oriY + H_lig1 + i_tot × H_Lig2. For
        ' Support 1, row 2, that gives a rule at y = 140.
        ybas = (oriY + H_lig1 + i_tot * H_Lig2)
        '
        ' on trace l'horizontale
        '
        g.DrawLine(mypen, oriX, ybas, oriX + L_col1 + L_col2 + L_col3 + L_col4, ybas)
        ' Only the font created in this routine is disposed. For other Support values, myFont is
        ' still the caller's font and must stay usable.
        If Support >= 1 AndAlso Support <= 3 Then myFont.Dispose()
    End Sub
#End Region

#End Region

End Module
