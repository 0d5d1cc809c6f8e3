<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCharge
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCharge))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TC1 = New System.Windows.Forms.TabControl()
        Me.TbCharges = New System.Windows.Forms.TabPage()
        Me.ChkbPoidsPropreSemelle = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DgvCharge = New System.Windows.Forms.DataGridView()
        Me.TbCombinaisons = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DgvComb = New System.Windows.Forms.DataGridView()
        Me.C_Charge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_Pond = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCombNb = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnCombSupprimer = New System.Windows.Forms.Button()
        Me.BtnCombAjouter = New System.Windows.Forms.Button()
        Me.lblAvertissementComb = New System.Windows.Forms.Label()
        Me.CbCombinaison = New System.Windows.Forms.ComboBox()
        Me.BtnPlusComb = New System.Windows.Forms.Button()
        Me.BtnMoinsComb = New System.Windows.Forms.Button()
        Me.LblComb = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnEffaceComb = New System.Windows.Forms.Button()
        Me.btnCombinaisons = New System.Windows.Forms.Button()
        Me.BtnAnnuler = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TC1.SuspendLayout()
        Me.TbCharges.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbCombinaisons.SuspendLayout()
        CType(Me.DgvComb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TC1
        '
        Me.TC1.Controls.Add(Me.TbCharges)
        Me.TC1.Controls.Add(Me.TbCombinaisons)
        Me.TC1.Location = New System.Drawing.Point(12, 12)
        Me.TC1.Name = "TC1"
        Me.TC1.SelectedIndex = 0
        Me.TC1.Size = New System.Drawing.Size(1468, 321)
        Me.TC1.TabIndex = 0
        '
        'TbCharges
        '
        Me.TbCharges.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TbCharges.Controls.Add(Me.ChkbPoidsPropreSemelle)
        Me.TbCharges.Controls.Add(Me.PictureBox1)
        Me.TbCharges.Controls.Add(Me.DgvCharge)
        Me.TbCharges.Location = New System.Drawing.Point(4, 22)
        Me.TbCharges.Name = "TbCharges"
        Me.TbCharges.Padding = New System.Windows.Forms.Padding(3)
        Me.TbCharges.Size = New System.Drawing.Size(1460, 295)
        Me.TbCharges.TabIndex = 0
        Me.TbCharges.Text = "Charges"
        '
        'ChkbPoidsPropreSemelle
        '
        Me.ChkbPoidsPropreSemelle.AutoSize = True
        Me.ChkbPoidsPropreSemelle.Location = New System.Drawing.Point(17, 252)
        Me.ChkbPoidsPropreSemelle.Name = "ChkbPoidsPropreSemelle"
        Me.ChkbPoidsPropreSemelle.Size = New System.Drawing.Size(367, 17)
        Me.ChkbPoidsPropreSemelle.TabIndex = 3
        Me.ChkbPoidsPropreSemelle.Text = "Prise en compte automatique du poids propre de la semelle par le logiciel"
        Me.ToolTip1.SetToolTip(Me.ChkbPoidsPropreSemelle, resources.GetString("ChkbPoidsPropreSemelle.ToolTip"))
        Me.ChkbPoidsPropreSemelle.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.sem4
        Me.PictureBox1.Location = New System.Drawing.Point(1116, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(303, 224)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'DgvCharge
        '
        Me.DgvCharge.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCharge.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvCharge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCharge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C1, Me.C2, Me.C5, Me.C6, Me.C7, Me.C8, Me.C9, Me.C10})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvCharge.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvCharge.Location = New System.Drawing.Point(17, 17)
        Me.DgvCharge.Name = "DgvCharge"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCharge.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvCharge.Size = New System.Drawing.Size(1076, 224)
        Me.DgvCharge.TabIndex = 1
        '
        'TbCombinaisons
        '
        Me.TbCombinaisons.BackColor = System.Drawing.SystemColors.Control
        Me.TbCombinaisons.Controls.Add(Me.Label1)
        Me.TbCombinaisons.Controls.Add(Me.DgvComb)
        Me.TbCombinaisons.Controls.Add(Me.lblCombNb)
        Me.TbCombinaisons.Controls.Add(Me.Label9)
        Me.TbCombinaisons.Controls.Add(Me.BtnCombSupprimer)
        Me.TbCombinaisons.Controls.Add(Me.BtnCombAjouter)
        Me.TbCombinaisons.Controls.Add(Me.lblAvertissementComb)
        Me.TbCombinaisons.Controls.Add(Me.CbCombinaison)
        Me.TbCombinaisons.Controls.Add(Me.BtnPlusComb)
        Me.TbCombinaisons.Controls.Add(Me.BtnMoinsComb)
        Me.TbCombinaisons.Controls.Add(Me.LblComb)
        Me.TbCombinaisons.Controls.Add(Me.Label4)
        Me.TbCombinaisons.Controls.Add(Me.btnEffaceComb)
        Me.TbCombinaisons.Controls.Add(Me.btnCombinaisons)
        Me.TbCombinaisons.Location = New System.Drawing.Point(4, 22)
        Me.TbCombinaisons.Name = "TbCombinaisons"
        Me.TbCombinaisons.Padding = New System.Windows.Forms.Padding(3)
        Me.TbCombinaisons.Size = New System.Drawing.Size(1460, 295)
        Me.TbCombinaisons.TabIndex = 1
        Me.TbCombinaisons.Text = "Combinaisons"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(417, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 151
        Me.Label1.Text = "Etat limite :"
        '
        'DgvComb
        '
        Me.DgvComb.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvComb.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvComb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvComb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C_Charge, Me.C_Pond})
        Me.DgvComb.Location = New System.Drawing.Point(17, 17)
        Me.DgvComb.Name = "DgvComb"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvComb.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvComb.Size = New System.Drawing.Size(226, 272)
        Me.DgvComb.TabIndex = 150
        '
        'C_Charge
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.C_Charge.DefaultCellStyle = DataGridViewCellStyle6
        Me.C_Charge.HeaderText = "Charge"
        Me.C_Charge.Name = "C_Charge"
        Me.C_Charge.ToolTipText = "n° de charge"
        '
        'C_Pond
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.C_Pond.DefaultCellStyle = DataGridViewCellStyle7
        Me.C_Pond.HeaderText = "Pondération"
        Me.C_Pond.Name = "C_Pond"
        Me.C_Pond.ToolTipText = "Coefficient de pondération"
        '
        'lblCombNb
        '
        Me.lblCombNb.BackColor = System.Drawing.Color.White
        Me.lblCombNb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCombNb.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCombNb.Location = New System.Drawing.Point(481, 17)
        Me.lblCombNb.Name = "lblCombNb"
        Me.lblCombNb.Size = New System.Drawing.Size(58, 40)
        Me.lblCombNb.TabIndex = 149
        Me.lblCombNb.Text = "1"
        Me.lblCombNb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(283, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 13)
        Me.Label9.TabIndex = 148
        Me.Label9.Text = "Nombre de combinaisons renseignées :"
        '
        'BtnCombSupprimer
        '
        Me.BtnCombSupprimer.Location = New System.Drawing.Point(797, 24)
        Me.BtnCombSupprimer.Name = "BtnCombSupprimer"
        Me.BtnCombSupprimer.Size = New System.Drawing.Size(154, 23)
        Me.BtnCombSupprimer.TabIndex = 147
        Me.BtnCombSupprimer.Text = "Supprimer une combinaison"
        Me.ToolTip1.SetToolTip(Me.BtnCombSupprimer, "Cliquez pour supprimer la combinaison affichée")
        Me.BtnCombSupprimer.UseVisualStyleBackColor = True
        '
        'BtnCombAjouter
        '
        Me.BtnCombAjouter.Location = New System.Drawing.Point(606, 24)
        Me.BtnCombAjouter.Name = "BtnCombAjouter"
        Me.BtnCombAjouter.Size = New System.Drawing.Size(154, 23)
        Me.BtnCombAjouter.TabIndex = 146
        Me.BtnCombAjouter.Text = "Ajouter une combinaison"
        Me.ToolTip1.SetToolTip(Me.BtnCombAjouter, "Cliquez pour ajouter une combinaison")
        Me.BtnCombAjouter.UseVisualStyleBackColor = True
        '
        'lblAvertissementComb
        '
        Me.lblAvertissementComb.AutoSize = True
        Me.lblAvertissementComb.BackColor = System.Drawing.Color.Yellow
        Me.lblAvertissementComb.Location = New System.Drawing.Point(1022, 29)
        Me.lblAvertissementComb.Name = "lblAvertissementComb"
        Me.lblAvertissementComb.Size = New System.Drawing.Size(110, 13)
        Me.lblAvertissementComb.TabIndex = 145
        Me.lblAvertissementComb.Text = "lblAvertissementComb"
        Me.lblAvertissementComb.Visible = False
        '
        'CbCombinaison
        '
        Me.CbCombinaison.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCombinaison.FormattingEnabled = True
        Me.CbCombinaison.Items.AddRange(New Object() {"ELU STR (fondamental)", "ELS Caractéristique"})
        Me.CbCombinaison.Location = New System.Drawing.Point(481, 139)
        Me.CbCombinaison.Name = "CbCombinaison"
        Me.CbCombinaison.Size = New System.Drawing.Size(212, 21)
        Me.CbCombinaison.TabIndex = 144
        '
        'BtnPlusComb
        '
        Me.BtnPlusComb.BackColor = System.Drawing.Color.Transparent
        Me.BtnPlusComb.Image = My.Resources.Resources.ARW02RT
        Me.BtnPlusComb.Location = New System.Drawing.Point(554, 90)
        Me.BtnPlusComb.Name = "BtnPlusComb"
        Me.BtnPlusComb.Size = New System.Drawing.Size(45, 23)
        Me.BtnPlusComb.TabIndex = 143
        Me.BtnPlusComb.UseVisualStyleBackColor = False
        '
        'BtnMoinsComb
        '
        Me.BtnMoinsComb.Image = My.Resources.Resources.ARW02LT
        Me.BtnMoinsComb.Location = New System.Drawing.Point(503, 90)
        Me.BtnMoinsComb.Name = "BtnMoinsComb"
        Me.BtnMoinsComb.Size = New System.Drawing.Size(45, 23)
        Me.BtnMoinsComb.TabIndex = 142
        Me.BtnMoinsComb.UseVisualStyleBackColor = True
        '
        'LblComb
        '
        Me.LblComb.AutoSize = True
        Me.LblComb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblComb.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblComb.Location = New System.Drawing.Point(456, 90)
        Me.LblComb.Name = "LblComb"
        Me.LblComb.Size = New System.Drawing.Size(19, 20)
        Me.LblComb.TabIndex = 141
        Me.LblComb.UseCompatibleTextRendering = True
        Me.LblComb.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(322, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 18)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Combinaison n°"
        '
        'btnEffaceComb
        '
        Me.btnEffaceComb.Location = New System.Drawing.Point(841, 194)
        Me.btnEffaceComb.Name = "btnEffaceComb"
        Me.btnEffaceComb.Size = New System.Drawing.Size(110, 35)
        Me.btnEffaceComb.TabIndex = 139
        Me.btnEffaceComb.Text = "Effacer"
        Me.ToolTip1.SetToolTip(Me.btnEffaceComb, "Cliquer pour effacer toutes les combinaisons")
        '
        'btnCombinaisons
        '
        Me.btnCombinaisons.Location = New System.Drawing.Point(709, 194)
        Me.btnCombinaisons.Name = "btnCombinaisons"
        Me.btnCombinaisons.Size = New System.Drawing.Size(110, 35)
        Me.btnCombinaisons.TabIndex = 138
        Me.btnCombinaisons.Text = "Générateur de combinaisons"
        Me.ToolTip1.SetToolTip(Me.btnCombinaisons, "Cliquez sur le bouton pour demander au logiciel de générer les combinaisons")
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Image = My.Resources.Resources.delete
        Me.BtnAnnuler.Location = New System.Drawing.Point(1391, 348)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(85, 24)
        Me.BtnAnnuler.TabIndex = 10
        Me.BtnAnnuler.Text = "  Annuler"
        Me.BtnAnnuler.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAnnuler.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Image = My.Resources.Resources.valider
        Me.BtnOK.Location = New System.Drawing.Point(1266, 348)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 24)
        Me.BtnOK.TabIndex = 9
        Me.BtnOK.Text = "   OK"
        Me.BtnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'C1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = "0"
        Me.C1.DefaultCellStyle = DataGridViewCellStyle8
        Me.C1.FillWeight = 8.919884!
        Me.C1.HeaderText = "Cas"
        Me.C1.Name = "C1"
        Me.C1.ToolTipText = "n° de cas de charge"
        '
        'C2
        '
        Me.C2.FillWeight = 30.0!
        Me.C2.HeaderText = "Nature"
        Me.C2.Items.AddRange(New Object() {"Permanente", "Exploitation Catégorie A", "Exploitation Catégorie B", "Exploitation Catégorie C", "Exploitation Catégorie D", "Exploitation Catégorie E", "Exploitation Catégorie F", "Exploitation Catégorie G", "Exploitation Catégorie H", "Neige", "Vent"})
        Me.C2.Name = "C2"
        '
        'C5
        '
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.C5.DefaultCellStyle = DataGridViewCellStyle9
        Me.C5.FillWeight = 18.39377!
        Me.C5.HeaderText = "N (KN)"
        Me.C5.Name = "C5"
        '
        'C6
        '
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.C6.DefaultCellStyle = DataGridViewCellStyle10
        Me.C6.FillWeight = 18.39377!
        Me.C6.HeaderText = "Mx (KN.m)"
        Me.C6.Name = "C6"
        '
        'C7
        '
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.C7.DefaultCellStyle = DataGridViewCellStyle11
        Me.C7.FillWeight = 18.39377!
        Me.C7.HeaderText = "My (KN.m)"
        Me.C7.Name = "C7"
        '
        'C8
        '
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.C8.DefaultCellStyle = DataGridViewCellStyle12
        Me.C8.FillWeight = 18.76778!
        Me.C8.HeaderText = "Mz (KN.m)"
        Me.C8.Name = "C8"
        '
        'C9
        '
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.C9.DefaultCellStyle = DataGridViewCellStyle13
        Me.C9.FillWeight = 18.43666!
        Me.C9.HeaderText = "Hx (KN)"
        Me.C9.Name = "C9"
        '
        'C10
        '
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.C10.DefaultCellStyle = DataGridViewCellStyle14
        Me.C10.FillWeight = 17.83977!
        Me.C10.HeaderText = "Hy (KN)"
        Me.C10.Name = "C10"
        '
        'frmCharge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(1492, 382)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TC1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmCharge"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Charges et Combinaisons"
        Me.TC1.ResumeLayout(False)
        Me.TbCharges.ResumeLayout(False)
        Me.TbCharges.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbCombinaisons.ResumeLayout(False)
        Me.TbCombinaisons.PerformLayout()
        CType(Me.DgvComb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TC1 As System.Windows.Forms.TabControl
    Friend WithEvents TbCharges As System.Windows.Forms.TabPage
    Friend WithEvents TbCombinaisons As System.Windows.Forms.TabPage
    Friend WithEvents DgvCharge As System.Windows.Forms.DataGridView
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DgvComb As System.Windows.Forms.DataGridView
    Friend WithEvents lblCombNb As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnCombSupprimer As System.Windows.Forms.Button
    Friend WithEvents BtnCombAjouter As System.Windows.Forms.Button
    Friend WithEvents lblAvertissementComb As System.Windows.Forms.Label
    Friend WithEvents CbCombinaison As System.Windows.Forms.ComboBox
    Friend WithEvents BtnPlusComb As System.Windows.Forms.Button
    Friend WithEvents BtnMoinsComb As System.Windows.Forms.Button
    Friend WithEvents LblComb As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnEffaceComb As System.Windows.Forms.Button
    Friend WithEvents btnCombinaisons As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents C_Charge As DataGridViewTextBoxColumn
    Friend WithEvents C_Pond As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents ChkbPoidsPropreSemelle As System.Windows.Forms.CheckBox
    Friend WithEvents C1 As DataGridViewTextBoxColumn
    Friend WithEvents C2 As DataGridViewComboBoxColumn
    Friend WithEvents C5 As DataGridViewTextBoxColumn
    Friend WithEvents C6 As DataGridViewTextBoxColumn
    Friend WithEvents C7 As DataGridViewTextBoxColumn
    Friend WithEvents C8 As DataGridViewTextBoxColumn
    Friend WithEvents C9 As DataGridViewTextBoxColumn
    Friend WithEvents C10 As DataGridViewTextBoxColumn
End Class
