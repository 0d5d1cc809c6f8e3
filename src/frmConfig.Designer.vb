<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TbGeneral = New System.Windows.Forms.TabPage()
        Me.TxtChantier = New System.Windows.Forms.TextBox()
        Me.TxtRedacteur = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LblRedacteur = New System.Windows.Forms.Label()
        Me.GbDonnees = New System.Windows.Forms.GroupBox()
        Me.BtnDataModif = New System.Windows.Forms.Button()
        Me.LblData = New System.Windows.Forms.Label()
        Me.RbtndataPerso = New System.Windows.Forms.RadioButton()
        Me.RbtnDatadefaut = New System.Windows.Forms.RadioButton()
        Me.GbResult = New System.Windows.Forms.GroupBox()
        Me.BtnResultModif = New System.Windows.Forms.Button()
        Me.LblResult = New System.Windows.Forms.Label()
        Me.RbtnResultPerso = New System.Windows.Forms.RadioButton()
        Me.RbtnResultDefaut = New System.Windows.Forms.RadioButton()
        Me.TbCode = New System.Windows.Forms.TabPage()
        Me.BtnHlpEN1536 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ChkbEN1536 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ChkbReco_Fr = New System.Windows.Forms.CheckBox()
        Me.TbEditeur = New System.Windows.Forms.TabPage()
        Me.RbtnWordPad = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RbtnWord = New System.Windows.Forms.RadioButton()
        Me.RbtnEditeurInterne = New System.Windows.Forms.RadioButton()
        Me.TbCalcul = New System.Windows.Forms.TabPage()
        Me.BtnHlpDebord = New System.Windows.Forms.Button()
        Me.ChkbDebordEN1536 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtStMax = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtStmin = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEnrInfmin = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEnrMinLatSup = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDebordPoteau = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDebordPieu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TbDessin = New System.Windows.Forms.TabPage()
        Me.TxtAmorceBarrette = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtAmorcePieu = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtAmorcePoteau = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.BtnReinit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnSauvegarde = New System.Windows.Forms.Button()
        Me.BtnQuit = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TbGeneral.SuspendLayout()
        Me.GbDonnees.SuspendLayout()
        Me.GbResult.SuspendLayout()
        Me.TbCode.SuspendLayout()
        Me.TbEditeur.SuspendLayout()
        Me.TbCalcul.SuspendLayout()
        Me.TbDessin.SuspendLayout()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TbGeneral)
        Me.TabControl1.Controls.Add(Me.TbCode)
        Me.TabControl1.Controls.Add(Me.TbEditeur)
        Me.TabControl1.Controls.Add(Me.TbCalcul)
        Me.TabControl1.Controls.Add(Me.TbDessin)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(578, 412)
        Me.TabControl1.TabIndex = 0
        '
        'TbGeneral
        '
        Me.TbGeneral.Controls.Add(Me.TxtChantier)
        Me.TbGeneral.Controls.Add(Me.TxtRedacteur)
        Me.TbGeneral.Controls.Add(Me.Label22)
        Me.TbGeneral.Controls.Add(Me.LblRedacteur)
        Me.TbGeneral.Controls.Add(Me.GbDonnees)
        Me.TbGeneral.Controls.Add(Me.GbResult)
        Me.TbGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TbGeneral.Name = "TbGeneral"
        Me.TbGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TbGeneral.Size = New System.Drawing.Size(570, 386)
        Me.TbGeneral.TabIndex = 1
        Me.TbGeneral.Text = "Général"
        Me.TbGeneral.UseVisualStyleBackColor = True
        '
        'TxtChantier
        '
        Me.TxtChantier.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtChantier.Location = New System.Drawing.Point(9, 321)
        Me.TxtChantier.Name = "TxtChantier"
        Me.TxtChantier.Size = New System.Drawing.Size(549, 20)
        Me.TxtChantier.TabIndex = 33
        Me.TxtChantier.Text = "Exemple_1"
        '
        'TxtRedacteur
        '
        Me.TxtRedacteur.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtRedacteur.Location = New System.Drawing.Point(9, 262)
        Me.TxtRedacteur.Name = "TxtRedacteur"
        Me.TxtRedacteur.Size = New System.Drawing.Size(549, 20)
        Me.TxtRedacteur.TabIndex = 32
        Me.TxtRedacteur.Text = "GalvoVel_Ingenierie"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 303)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 13)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "Chantier:"
        '
        'LblRedacteur
        '
        Me.LblRedacteur.AutoSize = True
        Me.LblRedacteur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRedacteur.Location = New System.Drawing.Point(6, 246)
        Me.LblRedacteur.Name = "LblRedacteur"
        Me.LblRedacteur.Size = New System.Drawing.Size(70, 13)
        Me.LblRedacteur.TabIndex = 30
        Me.LblRedacteur.Text = "Rédacteur:"
        '
        'GbDonnees
        '
        Me.GbDonnees.Controls.Add(Me.BtnDataModif)
        Me.GbDonnees.Controls.Add(Me.LblData)
        Me.GbDonnees.Controls.Add(Me.RbtndataPerso)
        Me.GbDonnees.Controls.Add(Me.RbtnDatadefaut)
        Me.GbDonnees.Location = New System.Drawing.Point(6, 126)
        Me.GbDonnees.Name = "GbDonnees"
        Me.GbDonnees.Size = New System.Drawing.Size(558, 100)
        Me.GbDonnees.TabIndex = 24
        Me.GbDonnees.TabStop = False
        Me.GbDonnees.Text = "Répertoire de sauvegarde des fichiers de données:"
        '
        'BtnDataModif
        '
        Me.BtnDataModif.Location = New System.Drawing.Point(179, 42)
        Me.BtnDataModif.Name = "BtnDataModif"
        Me.BtnDataModif.Size = New System.Drawing.Size(75, 23)
        Me.BtnDataModif.TabIndex = 12
        Me.BtnDataModif.Text = "Modifier"
        Me.BtnDataModif.UseVisualStyleBackColor = True
        '
        'LblData
        '
        Me.LblData.AutoEllipsis = True
        Me.LblData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblData.Location = New System.Drawing.Point(6, 72)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(546, 20)
        Me.LblData.TabIndex = 11
        Me.LblData.Text = "C:\users\documents\"
        '
        'RbtndataPerso
        '
        Me.RbtndataPerso.AutoSize = True
        Me.RbtndataPerso.Location = New System.Drawing.Point(6, 45)
        Me.RbtndataPerso.Name = "RbtndataPerso"
        Me.RbtndataPerso.Size = New System.Drawing.Size(136, 17)
        Me.RbtndataPerso.TabIndex = 1
        Me.RbtndataPerso.TabStop = True
        Me.RbtndataPerso.Text = "Répertoire personnalisé"
        Me.RbtndataPerso.UseVisualStyleBackColor = True
        '
        'RbtnDatadefaut
        '
        Me.RbtnDatadefaut.AutoSize = True
        Me.RbtnDatadefaut.Location = New System.Drawing.Point(6, 19)
        Me.RbtnDatadefaut.Name = "RbtnDatadefaut"
        Me.RbtnDatadefaut.Size = New System.Drawing.Size(233, 17)
        Me.RbtnDatadefaut.TabIndex = 0
        Me.RbtnDatadefaut.TabStop = True
        Me.RbtnDatadefaut.Text = "Répertoire par défaut - Répertoire du logiciel"
        Me.RbtnDatadefaut.UseVisualStyleBackColor = True
        '
        'GbResult
        '
        Me.GbResult.Controls.Add(Me.BtnResultModif)
        Me.GbResult.Controls.Add(Me.LblResult)
        Me.GbResult.Controls.Add(Me.RbtnResultPerso)
        Me.GbResult.Controls.Add(Me.RbtnResultDefaut)
        Me.GbResult.Location = New System.Drawing.Point(6, 6)
        Me.GbResult.Name = "GbResult"
        Me.GbResult.Size = New System.Drawing.Size(558, 100)
        Me.GbResult.TabIndex = 23
        Me.GbResult.TabStop = False
        Me.GbResult.Text = "Répertoire de sauvegarde des notes de calcul:"
        '
        'BtnResultModif
        '
        Me.BtnResultModif.Location = New System.Drawing.Point(179, 42)
        Me.BtnResultModif.Name = "BtnResultModif"
        Me.BtnResultModif.Size = New System.Drawing.Size(75, 23)
        Me.BtnResultModif.TabIndex = 12
        Me.BtnResultModif.Text = "Modifier"
        Me.BtnResultModif.UseVisualStyleBackColor = True
        '
        'LblResult
        '
        Me.LblResult.AutoEllipsis = True
        Me.LblResult.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblResult.Location = New System.Drawing.Point(6, 72)
        Me.LblResult.Name = "LblResult"
        Me.LblResult.Size = New System.Drawing.Size(546, 20)
        Me.LblResult.TabIndex = 11
        Me.LblResult.Text = "C:\users\documents\"
        '
        'RbtnResultPerso
        '
        Me.RbtnResultPerso.AutoSize = True
        Me.RbtnResultPerso.Location = New System.Drawing.Point(6, 45)
        Me.RbtnResultPerso.Name = "RbtnResultPerso"
        Me.RbtnResultPerso.Size = New System.Drawing.Size(136, 17)
        Me.RbtnResultPerso.TabIndex = 1
        Me.RbtnResultPerso.TabStop = True
        Me.RbtnResultPerso.Text = "Répertoire personnalisé"
        Me.RbtnResultPerso.UseVisualStyleBackColor = True
        '
        'RbtnResultDefaut
        '
        Me.RbtnResultDefaut.AutoSize = True
        Me.RbtnResultDefaut.Location = New System.Drawing.Point(6, 19)
        Me.RbtnResultDefaut.Name = "RbtnResultDefaut"
        Me.RbtnResultDefaut.Size = New System.Drawing.Size(233, 17)
        Me.RbtnResultDefaut.TabIndex = 0
        Me.RbtnResultDefaut.TabStop = True
        Me.RbtnResultDefaut.Text = "Répertoire par défaut - Répertoire du logiciel"
        Me.RbtnResultDefaut.UseVisualStyleBackColor = True
        '
        'TbCode
        '
        Me.TbCode.Controls.Add(Me.CheckBox2)
        Me.TbCode.Controls.Add(Me.BtnHlpEN1536)
        Me.TbCode.Controls.Add(Me.Label25)
        Me.TbCode.Controls.Add(Me.Label24)
        Me.TbCode.Controls.Add(Me.ChkbEN1536)
        Me.TbCode.Controls.Add(Me.CheckBox1)
        Me.TbCode.Controls.Add(Me.RadioButton2)
        Me.TbCode.Controls.Add(Me.ChkbReco_Fr)
        Me.TbCode.Location = New System.Drawing.Point(4, 22)
        Me.TbCode.Name = "TbCode"
        Me.TbCode.Size = New System.Drawing.Size(570, 386)
        Me.TbCode.TabIndex = 2
        Me.TbCode.Text = "Codes de calcul"
        Me.TbCode.UseVisualStyleBackColor = True
        '
        'BtnHlpEN1536
        '
        Me.BtnHlpEN1536.AutoSize = True
        Me.BtnHlpEN1536.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpEN1536.FlatAppearance.BorderSize = 0
        Me.BtnHlpEN1536.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpEN1536.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpEN1536.Image = My.Resources.Resources.aide
        Me.BtnHlpEN1536.Location = New System.Drawing.Point(524, 214)
        Me.BtnHlpEN1536.Name = "BtnHlpEN1536"
        Me.BtnHlpEN1536.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpEN1536.TabIndex = 436
        Me.ToolTip1.SetToolTip(Me.BtnHlpEN1536, "Cliquez pour afficher l'aide")
        Me.BtnHlpEN1536.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(3, 181)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(564, 25)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "Normes d'exécution de pieux en béton armé                                       " & _
    "                                                                               " & _
    "                          :"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(564, 25)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "Normes de calcul béton armé                                                     " & _
    "                                                                               " & _
    "                  :"
        '
        'ChkbEN1536
        '
        Me.ChkbEN1536.AutoSize = True
        Me.ChkbEN1536.Enabled = False
        Me.ChkbEN1536.Location = New System.Drawing.Point(40, 220)
        Me.ChkbEN1536.Name = "ChkbEN1536"
        Me.ChkbEN1536.Size = New System.Drawing.Size(408, 17)
        Me.ChkbEN1536.TabIndex = 5
        Me.ChkbEN1536.Text = "complété par la NF EN 1536 - Exécution des travaux géotechniques - Pieux forés"
        Me.ToolTip1.SetToolTip(Me.ChkbEN1536, "A cocher si les pieux venant sous votre fondations doivent être conformes à la EN" & _
        " 1536")
        Me.ChkbEN1536.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(40, 87)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(230, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "complété par l'Annexe Nationale Française "
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(40, 46)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(267, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Eurocode 2 (EN1992-1-1 : 2004 AC2008  AC 2010)"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ChkbReco_Fr
        '
        Me.ChkbReco_Fr.Checked = True
        Me.ChkbReco_Fr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkbReco_Fr.Enabled = False
        Me.ChkbReco_Fr.Location = New System.Drawing.Point(40, 130)
        Me.ChkbReco_Fr.Name = "ChkbReco_Fr"
        Me.ChkbReco_Fr.Size = New System.Drawing.Size(410, 36)
        Me.ChkbReco_Fr.TabIndex = 2
        Me.ChkbReco_Fr.Text = "complété par les recommandations du Fascicule de Documentation FD P18-717 Guide d'" & _
    "application des normes NF EN 1992 de décembre 2013"
        Me.ToolTip1.SetToolTip(Me.ChkbReco_Fr, "A cocher si vous souhaitez la prise en compte des recommandations professionnelles")
        Me.ChkbReco_Fr.UseVisualStyleBackColor = True
        '
        'TbEditeur
        '
        Me.TbEditeur.Controls.Add(Me.RbtnWordPad)
        Me.TbEditeur.Controls.Add(Me.Label13)
        Me.TbEditeur.Controls.Add(Me.RbtnWord)
        Me.TbEditeur.Controls.Add(Me.RbtnEditeurInterne)
        Me.TbEditeur.Location = New System.Drawing.Point(4, 22)
        Me.TbEditeur.Name = "TbEditeur"
        Me.TbEditeur.Size = New System.Drawing.Size(570, 386)
        Me.TbEditeur.TabIndex = 3
        Me.TbEditeur.Text = "Editeur"
        Me.TbEditeur.UseVisualStyleBackColor = True
        '
        'RbtnWordPad
        '
        Me.RbtnWordPad.AutoSize = True
        Me.RbtnWordPad.Location = New System.Drawing.Point(24, 133)
        Me.RbtnWordPad.Name = "RbtnWordPad"
        Me.RbtnWordPad.Size = New System.Drawing.Size(233, 17)
        Me.RbtnWordPad.TabIndex = 34
        Me.RbtnWordPad.Text = "WordPad - implanté de base avec Windows"
        Me.RbtnWordPad.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(21, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(362, 15)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Choix de l'éditeur pour l'affichage de la note de calcul :"
        '
        'RbtnWord
        '
        Me.RbtnWord.AutoSize = True
        Me.RbtnWord.Location = New System.Drawing.Point(24, 189)
        Me.RbtnWord.Name = "RbtnWord"
        Me.RbtnWord.Size = New System.Drawing.Size(215, 17)
        Me.RbtnWord.TabIndex = 2
        Me.RbtnWord.Text = "Word de Microsoft - Version quelconque"
        Me.RbtnWord.UseVisualStyleBackColor = True
        '
        'RbtnEditeurInterne
        '
        Me.RbtnEditeurInterne.AutoSize = True
        Me.RbtnEditeurInterne.Checked = True
        Me.RbtnEditeurInterne.Location = New System.Drawing.Point(24, 77)
        Me.RbtnEditeurInterne.Name = "RbtnEditeurInterne"
        Me.RbtnEditeurInterne.Size = New System.Drawing.Size(143, 17)
        Me.RbtnEditeurInterne.TabIndex = 1
        Me.RbtnEditeurInterne.TabStop = True
        Me.RbtnEditeurInterne.Text = "Editeur interne au logiciel"
        Me.RbtnEditeurInterne.UseVisualStyleBackColor = True
        '
        'TbCalcul
        '
        Me.TbCalcul.Controls.Add(Me.BtnHlpDebord)
        Me.TbCalcul.Controls.Add(Me.ChkbDebordEN1536)
        Me.TbCalcul.Controls.Add(Me.Label11)
        Me.TbCalcul.Controls.Add(Me.TxtStMax)
        Me.TbCalcul.Controls.Add(Me.Label12)
        Me.TbCalcul.Controls.Add(Me.Label14)
        Me.TbCalcul.Controls.Add(Me.TxtStmin)
        Me.TbCalcul.Controls.Add(Me.Label15)
        Me.TbCalcul.Controls.Add(Me.Label16)
        Me.TbCalcul.Controls.Add(Me.Label6)
        Me.TbCalcul.Controls.Add(Me.txtEnrInfmin)
        Me.TbCalcul.Controls.Add(Me.Label7)
        Me.TbCalcul.Controls.Add(Me.Label8)
        Me.TbCalcul.Controls.Add(Me.txtEnrMinLatSup)
        Me.TbCalcul.Controls.Add(Me.Label9)
        Me.TbCalcul.Controls.Add(Me.Label10)
        Me.TbCalcul.Controls.Add(Me.Label5)
        Me.TbCalcul.Controls.Add(Me.txtDebordPoteau)
        Me.TbCalcul.Controls.Add(Me.Label3)
        Me.TbCalcul.Controls.Add(Me.Label4)
        Me.TbCalcul.Controls.Add(Me.txtDebordPieu)
        Me.TbCalcul.Controls.Add(Me.Label2)
        Me.TbCalcul.Controls.Add(Me.Label1)
        Me.TbCalcul.Location = New System.Drawing.Point(4, 22)
        Me.TbCalcul.Name = "TbCalcul"
        Me.TbCalcul.Size = New System.Drawing.Size(570, 386)
        Me.TbCalcul.TabIndex = 4
        Me.TbCalcul.Text = "Eléments de calcul"
        Me.TbCalcul.UseVisualStyleBackColor = True
        '
        'BtnHlpDebord
        '
        Me.BtnHlpDebord.AutoSize = True
        Me.BtnHlpDebord.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpDebord.FlatAppearance.BorderSize = 0
        Me.BtnHlpDebord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpDebord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpDebord.Image = My.Resources.Resources.aide
        Me.BtnHlpDebord.Location = New System.Drawing.Point(532, 36)
        Me.BtnHlpDebord.Name = "BtnHlpDebord"
        Me.BtnHlpDebord.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpDebord.TabIndex = 435
        Me.ToolTip1.SetToolTip(Me.BtnHlpDebord, "Cliquez pour afficher l'aide")
        Me.BtnHlpDebord.UseVisualStyleBackColor = True
        '
        'ChkbDebordEN1536
        '
        Me.ChkbDebordEN1536.AutoSize = True
        Me.ChkbDebordEN1536.Location = New System.Drawing.Point(33, 40)
        Me.ChkbDebordEN1536.Name = "ChkbDebordEN1536"
        Me.ChkbDebordEN1536.Size = New System.Drawing.Size(420, 17)
        Me.ChkbDebordEN1536.TabIndex = 21
        Me.ChkbDebordEN1536.Text = "Débord géométrique de la semelle par rapport au pieu suivant la norme NF EN 1536"
        Me.ToolTip1.SetToolTip(Me.ChkbDebordEN1536, "A cocher si vous souhaitez que le débord géométrique de la semelle par rapport au " & _
        "pieu soit conforme à la norme NF EN 1536")
        Me.ChkbDebordEN1536.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 271)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(587, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Ecartement de cadres type :                                                     " & _
    "                                                                           "
        '
        'TxtStMax
        '
        Me.TxtStMax.Location = New System.Drawing.Point(172, 342)
        Me.TxtStMax.Name = "TxtStMax"
        Me.TxtStMax.Size = New System.Drawing.Size(71, 20)
        Me.TxtStMax.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.TxtStMax, "Prévoyez une valeur minimale de 6,5 cm suivant 4.4.1.3(4)")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(249, 345)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "(cm)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(52, 345)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Ecartement Maximum :"
        '
        'TxtStmin
        '
        Me.TxtStmin.Location = New System.Drawing.Point(172, 305)
        Me.TxtStmin.Name = "TxtStmin"
        Me.TxtStmin.Size = New System.Drawing.Size(71, 20)
        Me.TxtStmin.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.TxtStmin, "Prévoyez une valeur minimale de 3 cm suivant 4.4.1.3(4)")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(249, 308)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "(cm)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(56, 308)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Ecartement minimum :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(569, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Enrobages minimaux :                                                            " & _
    "                                                                              "
        '
        'txtEnrInfmin
        '
        Me.txtEnrInfmin.Location = New System.Drawing.Point(172, 232)
        Me.txtEnrInfmin.Name = "txtEnrInfmin"
        Me.txtEnrInfmin.Size = New System.Drawing.Size(71, 20)
        Me.txtEnrInfmin.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtEnrInfmin, "Prévoyez une valeur minimale de 6,5 cm suivant 4.4.1.3(4)")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(249, 235)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "(cm)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(67, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Enrobage inférieur :"
        '
        'txtEnrMinLatSup
        '
        Me.txtEnrMinLatSup.Location = New System.Drawing.Point(172, 195)
        Me.txtEnrMinLatSup.Name = "txtEnrMinLatSup"
        Me.txtEnrMinLatSup.Size = New System.Drawing.Size(71, 20)
        Me.txtEnrMinLatSup.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtEnrMinLatSup, "Prévoyez une valeur minimale de 3 cm suivant 4.4.1.3(4)")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(249, 198)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "(cm)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 198)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Enrobage latéral et supérieur :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(582, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Configurations géométriques :                                                   " & _
    "                                                                        "
        '
        'txtDebordPoteau
        '
        Me.txtDebordPoteau.Location = New System.Drawing.Point(338, 104)
        Me.txtDebordPoteau.Name = "txtDebordPoteau"
        Me.txtDebordPoteau.Size = New System.Drawing.Size(71, 20)
        Me.txtDebordPoteau.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtDebordPoteau, "Prévoyez une valeur minimale de 10 cm")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(415, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(cm)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(315, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Débord géométrique minimal de la semelle par rapport au poteau :"
        '
        'txtDebordPieu
        '
        Me.txtDebordPieu.Location = New System.Drawing.Point(338, 67)
        Me.txtDebordPieu.Name = "txtDebordPieu"
        Me.txtDebordPieu.Size = New System.Drawing.Size(71, 20)
        Me.txtDebordPieu.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtDebordPieu, "Prévoyez une valeur minimale de 15 cm")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(415, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "(cm)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Débord géométrique minimal de la semelle par rapport au pieu :"
        '
        'TbDessin
        '
        Me.TbDessin.Controls.Add(Me.TxtAmorceBarrette)
        Me.TbDessin.Controls.Add(Me.Label21)
        Me.TbDessin.Controls.Add(Me.Label23)
        Me.TbDessin.Controls.Add(Me.TxtAmorcePieu)
        Me.TbDessin.Controls.Add(Me.Label19)
        Me.TbDessin.Controls.Add(Me.Label20)
        Me.TbDessin.Controls.Add(Me.TxtAmorcePoteau)
        Me.TbDessin.Controls.Add(Me.Label17)
        Me.TbDessin.Controls.Add(Me.Label18)
        Me.TbDessin.Location = New System.Drawing.Point(4, 22)
        Me.TbDessin.Name = "TbDessin"
        Me.TbDessin.Size = New System.Drawing.Size(570, 386)
        Me.TbDessin.TabIndex = 5
        Me.TbDessin.Text = "Eléments de dessin"
        Me.TbDessin.UseVisualStyleBackColor = True
        '
        'TxtAmorceBarrette
        '
        Me.TxtAmorceBarrette.Location = New System.Drawing.Point(126, 114)
        Me.TxtAmorceBarrette.Name = "TxtAmorceBarrette"
        Me.TxtAmorceBarrette.Size = New System.Drawing.Size(71, 20)
        Me.TxtAmorceBarrette.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.TxtAmorceBarrette, "Prévoyez une valeur minimale de 40 cm")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(203, 117)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "(cm)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 117)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(114, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Amorce de la barrette :"
        '
        'TxtAmorcePieu
        '
        Me.TxtAmorcePieu.Location = New System.Drawing.Point(126, 68)
        Me.TxtAmorcePieu.Name = "TxtAmorcePieu"
        Me.TxtAmorcePieu.Size = New System.Drawing.Size(71, 20)
        Me.TxtAmorcePieu.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TxtAmorcePieu, "Prévoyez une valeur minimale de 40 cm")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(203, 71)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "(cm)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(33, 71)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Amorce du pieu :"
        '
        'TxtAmorcePoteau
        '
        Me.TxtAmorcePoteau.Location = New System.Drawing.Point(126, 22)
        Me.TxtAmorcePoteau.Name = "TxtAmorcePoteau"
        Me.TxtAmorcePoteau.Size = New System.Drawing.Size(71, 20)
        Me.TxtAmorcePoteau.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TxtAmorcePoteau, "Prévoyez une valeur minimale de 40 cm")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(203, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "(cm)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(20, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Amorce du poteau :"
        '
        'BtnReinit
        '
        Me.BtnReinit.Location = New System.Drawing.Point(163, 440)
        Me.BtnReinit.Name = "BtnReinit"
        Me.BtnReinit.Size = New System.Drawing.Size(142, 25)
        Me.BtnReinit.TabIndex = 1
        Me.BtnReinit.Text = "Valeurs par défaut"
        Me.ToolTip1.SetToolTip(Me.BtnReinit, "Attention !!!!  En cliquant sur ce bouton vous rétablissez les valeurs par défaut" & _
        ".")
        Me.BtnReinit.UseVisualStyleBackColor = True
        '
        'BtnSauvegarde
        '
        Me.BtnSauvegarde.Image = My.Resources.Resources.data
        Me.BtnSauvegarde.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSauvegarde.Location = New System.Drawing.Point(12, 439)
        Me.BtnSauvegarde.Name = "BtnSauvegarde"
        Me.BtnSauvegarde.Size = New System.Drawing.Size(133, 25)
        Me.BtnSauvegarde.TabIndex = 216
        Me.BtnSauvegarde.Text = "Sauvegarder"
        Me.ToolTip1.SetToolTip(Me.BtnSauvegarde, "Sauvegarder les données dans le fichier Ini et quitter le formulaire")
        Me.BtnSauvegarde.UseVisualStyleBackColor = True
        '
        'BtnQuit
        '
        Me.BtnQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnQuit.Location = New System.Drawing.Point(515, 439)
        Me.BtnQuit.Name = "BtnQuit"
        Me.BtnQuit.Size = New System.Drawing.Size(75, 25)
        Me.BtnQuit.TabIndex = 217
        Me.BtnQuit.Text = "Quitter"
        Me.ToolTip1.SetToolTip(Me.BtnQuit, "Quitter le formulaire")
        Me.BtnQuit.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Image = My.Resources.Resources.valider
        Me.BtnOK.Location = New System.Drawing.Point(424, 440)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 24)
        Me.BtnOK.TabIndex = 219
        Me.BtnOK.Text = "   OK"
        Me.BtnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnOK, "Pour quitter le formulaire en conservant les valeurs renseignées")
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(40, 262)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(507, 17)
        Me.CheckBox2.TabIndex = 437
        Me.CheckBox2.Text = "complété par la NF EN 12699 -  Exécution des travaux géotechniques - Pieux avec r" & _
    "efoulement du sol"
        Me.ToolTip1.SetToolTip(Me.CheckBox2, "A cocher si les pieux venant sous votre fondations doivent être conformes à la EN" & _
        " 12699")
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnQuit
        Me.ClientSize = New System.Drawing.Size(603, 474)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnQuit)
        Me.Controls.Add(Me.BtnSauvegarde)
        Me.Controls.Add(Me.BtnReinit)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration du logiciel"
        Me.TabControl1.ResumeLayout(False)
        Me.TbGeneral.ResumeLayout(False)
        Me.TbGeneral.PerformLayout()
        Me.GbDonnees.ResumeLayout(False)
        Me.GbDonnees.PerformLayout()
        Me.GbResult.ResumeLayout(False)
        Me.GbResult.PerformLayout()
        Me.TbCode.ResumeLayout(False)
        Me.TbCode.PerformLayout()
        Me.TbEditeur.ResumeLayout(False)
        Me.TbEditeur.PerformLayout()
        Me.TbCalcul.ResumeLayout(False)
        Me.TbCalcul.PerformLayout()
        Me.TbDessin.ResumeLayout(False)
        Me.TbDessin.PerformLayout()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TbGeneral As System.Windows.Forms.TabPage
    Friend WithEvents BtnReinit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents BtnSauvegarde As System.Windows.Forms.Button
    Friend WithEvents GbResult As System.Windows.Forms.GroupBox
    Friend WithEvents BtnResultModif As System.Windows.Forms.Button
    Friend WithEvents LblResult As System.Windows.Forms.Label
    Friend WithEvents RbtnResultPerso As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnResultDefaut As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GbDonnees As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDataModif As System.Windows.Forms.Button
    Friend WithEvents LblData As System.Windows.Forms.Label
    Friend WithEvents RbtndataPerso As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDatadefaut As System.Windows.Forms.RadioButton
    Friend WithEvents TxtChantier As System.Windows.Forms.TextBox
    Friend WithEvents TxtRedacteur As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LblRedacteur As System.Windows.Forms.Label
    Friend WithEvents BtnQuit As System.Windows.Forms.Button
    Friend WithEvents TbCode As System.Windows.Forms.TabPage
    Friend WithEvents ChkbReco_Fr As System.Windows.Forms.CheckBox
    Friend WithEvents TbEditeur As System.Windows.Forms.TabPage
    Friend WithEvents RbtnWord As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnEditeurInterne As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents RbtnWordPad As System.Windows.Forms.RadioButton
    Friend WithEvents TbCalcul As System.Windows.Forms.TabPage
    Friend WithEvents txtDebordPieu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDebordPoteau As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEnrInfmin As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEnrMinLatSup As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtStMax As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtStmin As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TbDessin As System.Windows.Forms.TabPage
    Friend WithEvents TxtAmorcePieu As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtAmorcePoteau As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtAmorceBarrette As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ChkbDebordEN1536 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnHlpDebord As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ChkbEN1536 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnHlpEN1536 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
End Class
