<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSemelle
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSemelle))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGéométrie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMateriaux = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFerraillage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModelisation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcul = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRésultats = New System.Windows.Forms.ToolStripMenuItem()
        Me.DessinDuFerraillageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteDeCalculToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MétréToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutils = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCalculatrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCombinaisonBarresHA = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAffichage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuBarreOutils = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuBarreEtat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfiguration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalculatriceToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.mnuGéométrie, Me.mnuCharge, Me.mnuMateriaux, Me.mnuFerraillage, Me.mnuModelisation, Me.mnuCalcul, Me.mnuRésultats, Me.mnuOutils, Me.mnuConfiguration, Me.mnuHelp, Me.ToolStripMenuItem1})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1063, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(54, 20)
        Me.FileMenu.Text = "&Fichier"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewToolStripMenuItem.Text = "&Nouveau"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenToolStripMenuItem.Text = "&Ouvrir"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveToolStripMenuItem.Text = "&Enregistrer"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveAsToolStripMenuItem.Text = "Enregistrer &sous"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "&Quitter"
        '
        'mnuGéométrie
        '
        Me.mnuGéométrie.Name = "mnuGéométrie"
        Me.mnuGéométrie.Size = New System.Drawing.Size(74, 20)
        Me.mnuGéométrie.Text = "Géométrie"
        '
        'mnuCharge
        '
        Me.mnuCharge.Name = "mnuCharge"
        Me.mnuCharge.Size = New System.Drawing.Size(57, 20)
        Me.mnuCharge.Text = "Charge"
        '
        'mnuMateriaux
        '
        Me.mnuMateriaux.Name = "mnuMateriaux"
        Me.mnuMateriaux.Size = New System.Drawing.Size(72, 20)
        Me.mnuMateriaux.Text = "Materiaux"
        '
        'mnuFerraillage
        '
        Me.mnuFerraillage.Name = "mnuFerraillage"
        Me.mnuFerraillage.Size = New System.Drawing.Size(73, 20)
        Me.mnuFerraillage.Text = "Ferraillage"
        '
        'mnuModelisation
        '
        Me.mnuModelisation.Name = "mnuModelisation"
        Me.mnuModelisation.Size = New System.Drawing.Size(88, 20)
        Me.mnuModelisation.Text = "Modélisation"
        '
        'mnuCalcul
        '
        Me.mnuCalcul.Name = "mnuCalcul"
        Me.mnuCalcul.Size = New System.Drawing.Size(52, 20)
        Me.mnuCalcul.Text = "Calcul"
        '
        'mnuRésultats
        '
        Me.mnuRésultats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DessinDuFerraillageToolStripMenuItem, Me.NoteDeCalculToolStripMenuItem, Me.MétréToolStripMenuItem})
        Me.mnuRésultats.Name = "mnuRésultats"
        Me.mnuRésultats.Size = New System.Drawing.Size(66, 20)
        Me.mnuRésultats.Text = "Résultats"
        '
        'DessinDuFerraillageToolStripMenuItem
        '
        Me.DessinDuFerraillageToolStripMenuItem.Name = "DessinDuFerraillageToolStripMenuItem"
        Me.DessinDuFerraillageToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DessinDuFerraillageToolStripMenuItem.Text = "Dessin du ferraillage"
        '
        'NoteDeCalculToolStripMenuItem
        '
        Me.NoteDeCalculToolStripMenuItem.Name = "NoteDeCalculToolStripMenuItem"
        Me.NoteDeCalculToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NoteDeCalculToolStripMenuItem.Text = "Note de calcul"
        '
        'MétréToolStripMenuItem
        '
        Me.MétréToolStripMenuItem.Name = "MétréToolStripMenuItem"
        Me.MétréToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MétréToolStripMenuItem.Text = "Métré"
        '
        'mnuOutils
        '
        Me.mnuOutils.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCalculatrice, Me.MnuCombinaisonBarresHA, Me.MnuAffichage})
        Me.mnuOutils.Name = "mnuOutils"
        Me.mnuOutils.Size = New System.Drawing.Size(50, 20)
        Me.mnuOutils.Text = "Outils"
        '
        'MnuCalculatrice
        '
        Me.MnuCalculatrice.Image = My.Resources.Resources.CalculatriceW
        Me.MnuCalculatrice.Name = "MnuCalculatrice"
        Me.MnuCalculatrice.Size = New System.Drawing.Size(291, 22)
        Me.MnuCalculatrice.Text = "Calculatrice"
        '
        'MnuCombinaisonBarresHA
        '
        Me.MnuCombinaisonBarresHA.Name = "MnuCombinaisonBarresHA"
        Me.MnuCombinaisonBarresHA.Size = New System.Drawing.Size(291, 22)
        Me.MnuCombinaisonBarresHA.Text = "Calculette de combinaisons de barres HA"
        '
        'MnuAffichage
        '
        Me.MnuAffichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuBarreOutils, Me.MnuBarreEtat})
        Me.MnuAffichage.Name = "MnuAffichage"
        Me.MnuAffichage.Size = New System.Drawing.Size(291, 22)
        Me.MnuAffichage.Text = "Affichage"
        '
        'MnuBarreOutils
        '
        Me.MnuBarreOutils.CheckOnClick = True
        Me.MnuBarreOutils.Checked = True
        Me.MnuBarreOutils.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuBarreOutils.Name = "MnuBarreOutils"
        Me.MnuBarreOutils.Size = New System.Drawing.Size(143, 22)
        Me.MnuBarreOutils.Text = "Barre d'outils"
        Me.MnuBarreOutils.ToolTipText = "Cochez pour faire afficher la barre d'outils"
        '
        'MnuBarreEtat
        '
        Me.MnuBarreEtat.CheckOnClick = True
        Me.MnuBarreEtat.Checked = True
        Me.MnuBarreEtat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuBarreEtat.Name = "MnuBarreEtat"
        Me.MnuBarreEtat.Size = New System.Drawing.Size(143, 22)
        Me.MnuBarreEtat.Text = "Barre d'état"
        Me.MnuBarreEtat.ToolTipText = "Cochez pour faire afficher la barre d'état"
        '
        'mnuConfiguration
        '
        Me.mnuConfiguration.Name = "mnuConfiguration"
        Me.mnuConfiguration.Size = New System.Drawing.Size(93, 20)
        Me.mnuConfiguration.Text = "Configuration"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(24, 20)
        Me.mnuHelp.Text = "&?"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.IndexToolStripMenuItem.Text = "Manuel utilisateur"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(177, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "À pr&opos de..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.CalculatriceToolStripButton, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1063, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "Nouveau"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Ouvrir"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Enregistrer"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Imprimer"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Aperçu avant impression"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CalculatriceToolStripButton
        '
        Me.CalculatriceToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CalculatriceToolStripButton.Image = My.Resources.Resources.CalculatriceW
        Me.CalculatriceToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CalculatriceToolStripButton.Name = "CalculatriceToolStripButton"
        Me.CalculatriceToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CalculatriceToolStripButton.Text = "ToolStripButton1"
        Me.CalculatriceToolStripButton.ToolTipText = "Calculatrice Windows"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Aide"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 519)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1063, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(27, 17)
        Me.ToolStripStatusLabel.Text = "État"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmSemelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1063, 541)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmSemelle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Semelle sur pieux en béton armé"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuOutils As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalcul As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGéométrie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCharge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMateriaux As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRésultats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModelisation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DessinDuFerraillageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteDeCalculToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCalculatrice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAffichage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuBarreOutils As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuBarreEtat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFerraillage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents MétréToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfiguration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCombinaisonBarresHA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculatriceToolStripButton As System.Windows.Forms.ToolStripButton
End Class
