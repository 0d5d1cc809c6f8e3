' Stand-in for the outside library Editeur, which can't be had here: a read-only window that shows
' an RTF file, with the one member that the program calls.
Namespace Editeur

    Public Class frmEdit
        Inherits Form

        Private ReadOnly Texte As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

        Public Sub New()
            Controls.Add(Texte)
            Size = New Size(900, 700)
        End Sub

        Public Sub Affichage_frmEdit(ByVal chemin As String)
            Texte.LoadFile(chemin, RichTextBoxStreamType.RichText)
            Text = IO.Path.GetFileName(chemin)
            Show()
        End Sub

    End Class

End Namespace
