<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAide
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RtbAide = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RtbAide
        '
        Me.RtbAide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RtbAide.Name = "RtbAide"
        Me.RtbAide.ReadOnly = True
        '
        'frmAide
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.RtbAide)
        Me.Name = "frmAide"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aide"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtbAide As System.Windows.Forms.RichTextBox
End Class
