' Stand-in for the outside library Editeur, which can't be had here: a read-only window that shows
' an RTF file, with the one member that the program calls. Mono's RichTextBox cannot place a
' second picture (it throws while reading), so a note with several pictures is shown without
' them; the file itself keeps them. The text is put in once the window is shown: a second
' RichTextBox given its text before its window exists throws in Mono.
Namespace Editeur

    Public Class frmEdit
        Inherits Form

        Private ReadOnly Texte As New RichTextBox

        Public Sub New()
            Texte.Dock = DockStyle.Fill
            Texte.ReadOnly = True
            Controls.Add(Texte)
            Size = New Size(900, 700)
        End Sub

        Public Sub Affichage_frmEdit(ByVal chemin As String)
            Dim rtf As String = IO.File.ReadAllText(chemin)
            Dim image As New System.Text.RegularExpressions.Regex("\{\\pict[^}]*\}")
            If image.Matches(rtf).Count > 1 Then rtf = image.Replace(rtf, "")
            Text = IO.Path.GetFileName(chemin)
            Show()
            Texte.Rtf = rtf
        End Sub

    End Class

End Namespace
