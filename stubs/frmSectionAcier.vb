' Stand-in for the outside library Section_Acier, which can't be had here: the section of a set of
' HA bars, Σ n·π·Ø²/4, for the standard diameters.
Namespace Section_Acier

    Public Class frmSectionAcier
        Inherits Form

        Private ReadOnly Diametres As Double() = {6, 8, 10, 12, 14, 16, 20, 25, 32, 40}
        Private ReadOnly Nombres As New List(Of TextBox)
        Private ReadOnly LblSection As New Label

        Public Sub New()
            Text = "Section d'une combinaison de barres HA"
            ClientSize = New Size(260, 30 * Diametres.Length + 50)
            For i = 0 To Diametres.Length - 1
                Dim l As New Label
                l.Text = "HA" & Diametres(i)
                l.Location = New Point(12, 14 + 30 * i)
                l.AutoSize = True
                Controls.Add(l)
                Dim n As New TextBox
                n.Location = New Point(80, 10 + 30 * i)
                n.Width = 70
                n.Text = "0"
                AddHandler n.TextChanged, AddressOf Calcul_Section
                Nombres.Add(n)
                Controls.Add(n)
            Next
            LblSection.AutoSize = True
            LblSection.Location = New Point(12, 20 + 30 * Diametres.Length)
            Controls.Add(LblSection)
            Calcul_Section(Nothing, EventArgs.Empty)
        End Sub

        Private Sub Calcul_Section(ByVal sender As Object, ByVal e As EventArgs)
            Dim section As Double = 0
            For i = 0 To Diametres.Length - 1
                section += Val(Nombres(i).Text) * Math.PI * (Diametres(i) / 10) ^ 2 / 4
            Next
            LblSection.Text = "Section totale : " & section.ToString("0.00") & " cm²"
        End Sub

    End Class

End Namespace
