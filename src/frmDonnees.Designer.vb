<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDonnees
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SpC1 = New System.Windows.Forms.SplitContainer()
        Me.Tv1 = New System.Windows.Forms.TreeView()
        Me.SpC2 = New System.Windows.Forms.SplitContainer()
        Me.Pb1 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.SpC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpC1.Panel1.SuspendLayout()
        Me.SpC1.Panel2.SuspendLayout()
        Me.SpC1.SuspendLayout()
        CType(Me.SpC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpC2.Panel1.SuspendLayout()
        Me.SpC2.Panel2.SuspendLayout()
        Me.SpC2.SuspendLayout()
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SpC1
        '
        Me.SpC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpC1.Location = New System.Drawing.Point(0, 0)
        Me.SpC1.Name = "SpC1"
        '
        'SpC1.Panel1
        '
        Me.SpC1.Panel1.Controls.Add(Me.Tv1)
        '
        'SpC1.Panel2
        '
        Me.SpC1.Panel2.Controls.Add(Me.SpC2)
        Me.SpC1.Size = New System.Drawing.Size(903, 598)
        Me.SpC1.SplitterDistance = 301
        Me.SpC1.TabIndex = 0
        '
        'Tv1
        '
        Me.Tv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tv1.Location = New System.Drawing.Point(0, 0)
        Me.Tv1.Name = "Tv1"
        Me.Tv1.Size = New System.Drawing.Size(301, 598)
        Me.Tv1.TabIndex = 0
        '
        'SpC2
        '
        Me.SpC2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpC2.Location = New System.Drawing.Point(1, 0)
        Me.SpC2.Name = "SpC2"
        Me.SpC2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SpC2.Panel1
        '
        Me.SpC2.Panel1.Controls.Add(Me.Pb1)
        '
        'SpC2.Panel2
        '
        Me.SpC2.Panel2.Controls.Add(Me.Button2)
        Me.SpC2.Panel2.Controls.Add(Me.LV1)
        Me.SpC2.Panel2.Controls.Add(Me.Button1)
        Me.SpC2.Size = New System.Drawing.Size(597, 598)
        Me.SpC2.SplitterDistance = 458
        Me.SpC2.TabIndex = 2
        '
        'Pb1
        '
        Me.Pb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pb1.BackColor = System.Drawing.Color.White
        Me.Pb1.Location = New System.Drawing.Point(0, 0)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(597, 458)
        Me.Pb1.TabIndex = 0
        Me.Pb1.TabStop = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(522, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "combinaison"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LV1
        '
        Me.LV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LV1.Location = New System.Drawing.Point(3, 3)
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(432, 121)
        Me.LV1.TabIndex = 1
        Me.LV1.UseCompatibleStateImageBehavior = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(519, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "charge"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmDonnees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 598)
        Me.ControlBox = False
        Me.Controls.Add(Me.SpC1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDonnees"
        Me.ShowIcon = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SpC1.Panel1.ResumeLayout(False)
        Me.SpC1.Panel2.ResumeLayout(False)
        CType(Me.SpC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpC1.ResumeLayout(False)
        Me.SpC2.Panel1.ResumeLayout(False)
        Me.SpC2.Panel2.ResumeLayout(False)
        CType(Me.SpC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpC2.ResumeLayout(False)
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SpC1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SpC2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Tv1 As System.Windows.Forms.TreeView
    Friend WithEvents Pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LV1 As System.Windows.Forms.ListView

End Class
