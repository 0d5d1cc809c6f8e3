' Stand-in for the outside library To_Rtf, which can't be had here: a small RTF writer with only the
' members that the program calls. The document is kept in memory and written whole by Generate().
Imports System.IO
Imports System.Text

Namespace To_Rtf

    Public Class RtfAnsiTextWriter

        Public Enum Align
            Left
            gauche
            Center
            centre
        End Enum

        Public Enum VerticalAlign
            Top
            v_center
        End Enum

        Private ReadOnly _writer As TextWriter
        Private ReadOnly _font As Font
        Private ReadOnly _body As New StringBuilder
        Private ReadOnly _couleurs As New List(Of Color)
        ' Ligne de tableau en cours: les cellules sont déclarées entre leurs textes, la ligne est donc
        ' gardée jusqu'à EndRow pour écrire d'abord les définitions (\cellx) puis les textes.
        Private _ligne As StringBuilder
        Private _definitions As StringBuilder
        Private _cellx As Integer

        Public Sub New(ByVal writer As TextWriter, ByVal font As Font)
            _writer = writer
            _font = font
            _couleurs.Add(Color.Black)
        End Sub

        Private ReadOnly Property Sortie As StringBuilder
            Get
                If _ligne Is Nothing Then
                    Return _body
                Else
                    Return _ligne
                End If
            End Get
        End Property

        Public WriteOnly Property Bold As Boolean
            Set(ByVal value As Boolean)
                If value Then Sortie.Append("\b ") Else Sortie.Append("\b0 ")
            End Set
        End Property

        Public WriteOnly Property Underline As Boolean
            Set(ByVal value As Boolean)
                If value Then Sortie.Append("\ul ") Else Sortie.Append("\ulnone ")
            End Set
        End Property

        Public WriteOnly Property Italic As Boolean
            Set(ByVal value As Boolean)
                If value Then Sortie.Append("\i ") Else Sortie.Append("\i0 ")
            End Set
        End Property

        Public WriteOnly Property FontSize As Single
            Set(ByVal value As Single)
                Sortie.Append("\fs" & CInt(value * 2) & " ")
            End Set
        End Property

        Public Sub WriteString(ByVal texte As String)
            If texte Is Nothing Then Return
            Dim s = Sortie
            Dim i As Integer = 0
            While i < texte.Length
                Dim c As Char = texte(i)
                Select Case c
                    Case "\"c, "{"c, "}"c
                        s.Append("\"c).Append(c)
                    Case ChrW(13), ChrW(10)
                        s.Append("\line ")
                        If c = ChrW(13) AndAlso i + 1 < texte.Length AndAlso texte(i + 1) = ChrW(10) Then i += 1
                    Case Else
                        Dim code As Integer = AscW(c)
                        If code < 128 Then
                            s.Append(c)
                        Else
                            If code > 32767 Then code -= 65536
                            s.Append("\u").Append(code).Append("?"c)
                        End If
                End Select
                i += 1
            End While
        End Sub

        Public Sub NewLine()
            Sortie.Append("\line ")
        End Sub

        Public Sub NewParagraph()
            NewParagraph(Align.Left)
        End Sub

        Public Sub NewParagraph(ByVal alignement As Align)
            If alignement = Align.Center OrElse alignement = Align.centre Then
                Sortie.Append("\par\pard\qc ")
            Else
                Sortie.Append("\par\pard\ql ")
            End If
        End Sub

        Public Sub WriteStartGroup()
            Sortie.Append("{")
        End Sub

        Public Sub WriteEndGroup()
            Sortie.Append("}")
        End Sub

        ' Marges de la ligne en twips: espace entre cellules, puis gauche, haut, droite, bas.
        Public Sub BeginRow(ByVal gap As Integer, ByVal gauche As Integer, ByVal haut As Integer, ByVal droite As Integer, ByVal bas As Integer)
            _ligne = New StringBuilder
            _definitions = New StringBuilder
            _definitions.Append("\trowd\trgaph").Append(gap).Append("\trpaddl").Append(gauche).Append("\trpaddt").Append(haut) _
                        .Append("\trpaddr").Append(droite).Append("\trpaddb").Append(bas).Append("\trpaddfl3\trpaddft3\trpaddfr3\trpaddfb3")
            _cellx = 0
        End Sub

        ' Largeur en twips, couleur des bordures (ARGB), alignement vertical, épaisseurs des bordures haut, gauche, bas, droite.
        Public Sub DeclareCell(ByVal largeur As Integer, ByVal couleurBordure As Integer, ByVal vertical As VerticalAlign,
                               ByVal haut As Integer, ByVal gauche As Integer, ByVal bas As Integer, ByVal droite As Integer)
            Dim indice As Integer = -1
            For k = 0 To _couleurs.Count - 1
                If _couleurs(k).ToArgb = couleurBordure Then indice = k
            Next
            If indice < 0 Then
                _couleurs.Add(Color.FromArgb(couleurBordure))
                indice = _couleurs.Count - 1
            End If
            If vertical = VerticalAlign.v_center Then _definitions.Append("\clvertalc") Else _definitions.Append("\clvertalt")
            Dim cotes = {"t", "l", "b", "r"}
            Dim epaisseurs = {haut, gauche, bas, droite}
            For k = 0 To 3
                _definitions.Append("\clbrdr").Append(cotes(k)).Append("\brdrs\brdrw").Append(epaisseurs(k)).Append("\brdrcf").Append(indice + 1)
            Next
            _cellx += largeur
            _definitions.Append("\cellx").Append(_cellx)
        End Sub

        Public Sub BeginCell(ByVal nouveauParagraphe As Boolean)
            If nouveauParagraphe Then _ligne.Append("\pard")
            _ligne.Append("\intbl ")
        End Sub

        Public Sub EndCell()
            _ligne.Append("\cell ")
        End Sub

        Public Sub EndRow()
            Dim ligne = _ligne
            _ligne = Nothing
            _body.Append(_definitions.ToString()).Append(" ").Append(ligne.ToString()).Append("\row\pard ")
        End Sub

        ' L'image est encodée tout de suite (l'appelant la libère après l'appel), en PNG, ramenée à la largeur de la page.
        Public Sub InsertImage(ByVal image As Image)
            Dim png As Byte()
            Using ms As New MemoryStream
                image.Save(ms, Imaging.ImageFormat.Png)
                png = ms.ToArray()
            End Using
            Dim largeur = image.Width * 15, hauteur = image.Height * 15
            If largeur > 9600 Then
                hauteur = CInt(hauteur * 9600.0 / largeur)
                largeur = 9600
            End If
            Dim s = Sortie
            s.Append("{\pict\pngblip\picw").Append(image.Width).Append("\pich").Append(image.Height) _
             .Append("\picwgoal").Append(largeur).Append("\pichgoal").Append(hauteur).Append(" ")
            For Each b In png
                s.Append(b.ToString("x2"))
            Next
            s.Append("}")
        End Sub

        Public Sub Generate()
            _writer.Write("{\rtf1\ansi\ansicpg1252\deff0\uc1{\fonttbl{\f0\froman\fcharset0 " & _font.Name & ";}}")
            _writer.Write("{\colortbl ;")
            For Each c In _couleurs
                _writer.Write("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
            Next
            _writer.Write("}\f0\fs" & CInt(_font.SizeInPoints * 2) & " ")
            _writer.Write(_body.ToString())
            _writer.Write("}")
            _writer.Flush()
        End Sub

    End Class

End Namespace
