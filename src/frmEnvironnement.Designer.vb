<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnvironnement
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RbtnXc1 = New System.Windows.Forms.RadioButton()
        Me.RbtnXf1 = New System.Windows.Forms.RadioButton()
        Me.RbtnXf2 = New System.Windows.Forms.RadioButton()
        Me.RbtnXf3 = New System.Windows.Forms.RadioButton()
        Me.RbtnXf4 = New System.Windows.Forms.RadioButton()
        Me.TxtCdev = New System.Windows.Forms.TextBox()
        Me.BtnDurabReinitialiser = New System.Windows.Forms.Button()
        Me.TxtenrLat = New System.Windows.Forms.TextBox()
        Me.BtnHlpEnv = New System.Windows.Forms.Button()
        Me.BtnCERIB = New System.Windows.Forms.Button()
        Me.BtnHlpELSContrainteFluage = New System.Windows.Forms.Button()
        Me.BtnHlpCalculSemelle = New System.Windows.Forms.Button()
        Me.RbtnMethode2 = New System.Windows.Forms.RadioButton()
        Me.RbtnMethode1 = New System.Windows.Forms.RadioButton()
        Me.BtnHlpImperfection = New System.Windows.Forms.Button()
        Me.RbtnRaccHautEC2 = New System.Windows.Forms.RadioButton()
        Me.RbtnRaccHautCommission = New System.Windows.Forms.RadioButton()
        Me.RbtnRaccBasEC2 = New System.Windows.Forms.RadioButton()
        Me.RbtnRaccBasCommission = New System.Windows.Forms.RadioButton()
        Me.TxtenrInf = New System.Windows.Forms.TextBox()
        Me.TxtenrSup = New System.Windows.Forms.TextBox()
        Me.ChkbBetondeProprete = New System.Windows.Forms.CheckBox()
        Me.ChkbFacesCoffrees = New System.Windows.Forms.CheckBox()
        Me.ChkbImperAN = New System.Windows.Forms.CheckBox()
        Me.ChkbConfinementNoeud = New System.Windows.Forms.CheckBox()
        Me.RbtnTraction659 = New System.Windows.Forms.RadioButton()
        Me.RbtnTraction659Modif = New System.Windows.Forms.RadioButton()
        Me.RbtnTraction659_2024 = New System.Windows.Forms.RadioButton()
        Me.BtnHlpCalageBT = New System.Windows.Forms.Button()
        Me.ChkbGeomSemelPoutre = New System.Windows.Forms.CheckBox()
        Me.RbtnMethode4 = New System.Windows.Forms.RadioButton()
        Me.RbtnMethode3 = New System.Windows.Forms.RadioButton()
        Me.BtnAnnuler = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TbSeisme = New System.Windows.Forms.TabPage()
        Me.Cbsismique = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TbEnv = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ChkbEnrobage = New System.Windows.Forms.CheckBox()
        Me.GBExposition = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CbDuree = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GbChimique = New System.Windows.Forms.GroupBox()
        Me.RbtnXa3 = New System.Windows.Forms.RadioButton()
        Me.RbtnXa2 = New System.Windows.Forms.RadioButton()
        Me.RbtnXa1 = New System.Windows.Forms.RadioButton()
        Me.GbGel = New System.Windows.Forms.GroupBox()
        Me.GbMer = New System.Windows.Forms.GroupBox()
        Me.RbtnXs3 = New System.Windows.Forms.RadioButton()
        Me.RbtnXs2 = New System.Windows.Forms.RadioButton()
        Me.RbtnXs1 = New System.Windows.Forms.RadioButton()
        Me.GbChlorure = New System.Windows.Forms.GroupBox()
        Me.RbtnXd3 = New System.Windows.Forms.RadioButton()
        Me.RbtnXd2 = New System.Windows.Forms.RadioButton()
        Me.RbtnXd1 = New System.Windows.Forms.RadioButton()
        Me.GbCarbo = New System.Windows.Forms.GroupBox()
        Me.RbtnXc4 = New System.Windows.Forms.RadioButton()
        Me.RbtnXc3 = New System.Windows.Forms.RadioButton()
        Me.RbtnXc2 = New System.Windows.Forms.RadioButton()
        Me.TbFluage = New System.Windows.Forms.TabPage()
        Me.GbContrainteFluage = New System.Windows.Forms.GroupBox()
        Me.CbTinf = New System.Windows.Forms.ComboBox()
        Me.lbltfinal = New System.Windows.Forms.Label()
        Me.lblt0jours = New System.Windows.Forms.Label()
        Me.lblt0 = New System.Windows.Forms.Label()
        Me.lblRHpourcent = New System.Windows.Forms.Label()
        Me.lblRH = New System.Windows.Forms.Label()
        Me.txtT0 = New System.Windows.Forms.TextBox()
        Me.txtRH = New System.Windows.Forms.TextBox()
        Me.RbtnFluageContAnnexeB = New System.Windows.Forms.RadioButton()
        Me.TxtFluageImposé = New System.Windows.Forms.TextBox()
        Me.RbtnFluageImposé = New System.Windows.Forms.RadioButton()
        Me.TbELUcalcul = New System.Windows.Forms.TabPage()
        Me.GbCalageBT = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.GbModelisationSemelle = New System.Windows.Forms.GroupBox()
        Me.Chkb1PieuMethode2Epingle = New System.Windows.Forms.CheckBox()
        Me.TC1 = New System.Windows.Forms.TabControl()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbSeisme.SuspendLayout()
        Me.TbEnv.SuspendLayout()
        Me.GBExposition.SuspendLayout()
        Me.GbChimique.SuspendLayout()
        Me.GbGel.SuspendLayout()
        Me.GbMer.SuspendLayout()
        Me.GbChlorure.SuspendLayout()
        Me.GbCarbo.SuspendLayout()
        Me.TbFluage.SuspendLayout()
        Me.GbContrainteFluage.SuspendLayout()
        Me.TbELUcalcul.SuspendLayout()
        Me.GbCalageBT.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GbModelisationSemelle.SuspendLayout()
        Me.TC1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RbtnXc1
        '
        Me.RbtnXc1.AutoSize = True
        Me.RbtnXc1.Location = New System.Drawing.Point(6, 19)
        Me.RbtnXc1.Name = "RbtnXc1"
        Me.RbtnXc1.Size = New System.Drawing.Size(200, 17)
        Me.RbtnXc1.TabIndex = 3
        Me.RbtnXc1.TabStop = True
        Me.RbtnXc1.Text = "XC1 - sec ou humide en permanence"
        Me.ToolTip1.SetToolTip(Me.RbtnXc1, "Béton à l'intérieur de bâtiments ou le taux d'humidité de l'air ambiant est faible" &
        "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Béton submergé en permanence dans de l'eau.")
        Me.RbtnXc1.UseVisualStyleBackColor = True
        '
        'RbtnXf1
        '
        Me.RbtnXf1.AutoSize = True
        Me.RbtnXf1.Location = New System.Drawing.Point(6, 19)
        Me.RbtnXf1.Name = "RbtnXf1"
        Me.RbtnXf1.Size = New System.Drawing.Size(236, 17)
        Me.RbtnXf1.TabIndex = 3
        Me.RbtnXf1.TabStop = True
        Me.RbtnXf1.Text = "XF1 - saturation modérée sans déverglaçage"
        Me.ToolTip1.SetToolTip(Me.RbtnXf1, "Béton à l'intérieur de bâtiments ou le taux d'humidité de l'air ambiant est faible" &
        "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Béton submergé en permanence dans de l'eau.")
        Me.RbtnXf1.UseVisualStyleBackColor = True
        '
        'RbtnXf2
        '
        Me.RbtnXf2.AutoSize = True
        Me.RbtnXf2.Location = New System.Drawing.Point(248, 19)
        Me.RbtnXf2.Name = "RbtnXf2"
        Me.RbtnXf2.Size = New System.Drawing.Size(238, 17)
        Me.RbtnXf2.TabIndex = 7
        Me.RbtnXf2.TabStop = True
        Me.RbtnXf2.Text = "XF2 - saturation modérée avec déverglaçage"
        Me.ToolTip1.SetToolTip(Me.RbtnXf2, "Béton à l'intérieur de bâtiments ou le taux d'humidité de l'air ambiant est faible" &
        "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Béton submergé en permanence dans de l'eau.")
        Me.RbtnXf2.UseVisualStyleBackColor = True
        '
        'RbtnXf3
        '
        Me.RbtnXf3.AutoSize = True
        Me.RbtnXf3.Location = New System.Drawing.Point(492, 19)
        Me.RbtnXf3.Name = "RbtnXf3"
        Me.RbtnXf3.Size = New System.Drawing.Size(216, 17)
        Me.RbtnXf3.TabIndex = 8
        Me.RbtnXf3.TabStop = True
        Me.RbtnXf3.Text = "XF3 - saturation forte sans déverglaçage"
        Me.ToolTip1.SetToolTip(Me.RbtnXf3, "Béton à l'intérieur de bâtiments ou le taux d'humidité de l'air ambiant est faible" &
        "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Béton submergé en permanence dans de l'eau.")
        Me.RbtnXf3.UseVisualStyleBackColor = True
        '
        'RbtnXf4
        '
        Me.RbtnXf4.AutoSize = True
        Me.RbtnXf4.Location = New System.Drawing.Point(719, 19)
        Me.RbtnXf4.Name = "RbtnXf4"
        Me.RbtnXf4.Size = New System.Drawing.Size(218, 17)
        Me.RbtnXf4.TabIndex = 9
        Me.RbtnXf4.TabStop = True
        Me.RbtnXf4.Text = "XF4 - saturation forte avec déverglaçage"
        Me.ToolTip1.SetToolTip(Me.RbtnXf4, "Béton à l'intérieur de bâtiments ou le taux d'humidité de l'air ambiant est faible" &
        "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Béton submergé en permanence dans de l'eau.")
        Me.RbtnXf4.UseVisualStyleBackColor = True
        '
        'TxtCdev
        '
        Me.TxtCdev.Enabled = False
        Me.TxtCdev.Location = New System.Drawing.Point(474, 24)
        Me.TxtCdev.Name = "TxtCdev"
        Me.TxtCdev.Size = New System.Drawing.Size(55, 20)
        Me.TxtCdev.TabIndex = 351
        Me.TxtCdev.Text = "10"
        Me.TxtCdev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TxtCdev, "= Cnom latéral")
        '
        'BtnDurabReinitialiser
        '
        Me.BtnDurabReinitialiser.Location = New System.Drawing.Point(884, 21)
        Me.BtnDurabReinitialiser.Name = "BtnDurabReinitialiser"
        Me.BtnDurabReinitialiser.Size = New System.Drawing.Size(75, 23)
        Me.BtnDurabReinitialiser.TabIndex = 353
        Me.BtnDurabReinitialiser.Text = "Ré-initialiser"
        Me.ToolTip1.SetToolTip(Me.BtnDurabReinitialiser, "A cliquer si sous sous êtes trompé dans l'entrée des classes d'exposition")
        Me.BtnDurabReinitialiser.UseVisualStyleBackColor = True
        '
        'TxtenrLat
        '
        Me.TxtenrLat.Location = New System.Drawing.Point(274, 400)
        Me.TxtenrLat.Name = "TxtenrLat"
        Me.TxtenrLat.Size = New System.Drawing.Size(55, 20)
        Me.TxtenrLat.TabIndex = 106
        Me.ToolTip1.SetToolTip(Me.TxtenrLat, "= Cnom latéral")
        '
        'BtnHlpEnv
        '
        Me.BtnHlpEnv.AutoSize = True
        Me.BtnHlpEnv.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpEnv.FlatAppearance.BorderSize = 0
        Me.BtnHlpEnv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpEnv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpEnv.Image = My.Resources.Resources.aide
        Me.BtnHlpEnv.Location = New System.Drawing.Point(953, 6)
        Me.BtnHlpEnv.Name = "BtnHlpEnv"
        Me.BtnHlpEnv.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpEnv.TabIndex = 110
        Me.ToolTip1.SetToolTip(Me.BtnHlpEnv, "Cliquez pour afficher l'aide")
        Me.BtnHlpEnv.UseVisualStyleBackColor = True
        '
        'BtnCERIB
        '
        Me.BtnCERIB.Image = My.Resources.Resources.aide
        Me.BtnCERIB.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCERIB.Location = New System.Drawing.Point(767, 6)
        Me.BtnCERIB.Name = "BtnCERIB"
        Me.BtnCERIB.Size = New System.Drawing.Size(127, 23)
        Me.BtnCERIB.TabIndex = 111
        Me.BtnCERIB.Text = "Document CERIB"
        Me.BtnCERIB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.BtnCERIB, "Cliquez pour afficher le document CERIB précisant l'emploi des classes d'expositio" &
        "ns")
        Me.BtnCERIB.UseVisualStyleBackColor = True
        '
        'BtnHlpELSContrainteFluage
        '
        Me.BtnHlpELSContrainteFluage.AutoSize = True
        Me.BtnHlpELSContrainteFluage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpELSContrainteFluage.FlatAppearance.BorderSize = 0
        Me.BtnHlpELSContrainteFluage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpELSContrainteFluage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpELSContrainteFluage.Image = My.Resources.Resources.aide
        Me.BtnHlpELSContrainteFluage.Location = New System.Drawing.Point(683, 19)
        Me.BtnHlpELSContrainteFluage.Name = "BtnHlpELSContrainteFluage"
        Me.BtnHlpELSContrainteFluage.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpELSContrainteFluage.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.BtnHlpELSContrainteFluage, "Cliquez pour afficher l'aide")
        Me.BtnHlpELSContrainteFluage.UseVisualStyleBackColor = True
        '
        'BtnHlpCalculSemelle
        '
        Me.BtnHlpCalculSemelle.AutoSize = True
        Me.BtnHlpCalculSemelle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpCalculSemelle.FlatAppearance.BorderSize = 0
        Me.BtnHlpCalculSemelle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpCalculSemelle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpCalculSemelle.Image = My.Resources.Resources.aide
        Me.BtnHlpCalculSemelle.Location = New System.Drawing.Point(469, 19)
        Me.BtnHlpCalculSemelle.Name = "BtnHlpCalculSemelle"
        Me.BtnHlpCalculSemelle.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpCalculSemelle.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.BtnHlpCalculSemelle, "Cliquez pour afficher l'aide")
        Me.BtnHlpCalculSemelle.UseVisualStyleBackColor = True
        '
        'RbtnMethode2
        '
        Me.RbtnMethode2.AutoSize = True
        Me.RbtnMethode2.Location = New System.Drawing.Point(19, 80)
        Me.RbtnMethode2.Name = "RbtnMethode2"
        Me.RbtnMethode2.Size = New System.Drawing.Size(324, 17)
        Me.RbtnMethode2.TabIndex = 28
        Me.RbtnMethode2.Text = "Suivant méthode de la semelle sur rocher (EN1992 -1-1: §9.8.4)"
        Me.ToolTip1.SetToolTip(Me.RbtnMethode2, "Calcul suivant article 9.8.4 de l'EN 1992-1-1 2004")
        Me.RbtnMethode2.UseVisualStyleBackColor = True
        '
        'RbtnMethode1
        '
        Me.RbtnMethode1.AutoSize = True
        Me.RbtnMethode1.Location = New System.Drawing.Point(19, 30)
        Me.RbtnMethode1.Name = "RbtnMethode1"
        Me.RbtnMethode1.Size = New System.Drawing.Size(333, 17)
        Me.RbtnMethode1.TabIndex = 383
        Me.RbtnMethode1.Text = "Suivant méthode des bielles - Recommandations Professionnelles"
        Me.ToolTip1.SetToolTip(Me.RbtnMethode1, "Suivant la méthode présentée par les Recommandations Professionnelles de mars 2007")
        Me.RbtnMethode1.UseVisualStyleBackColor = True
        '
        'BtnHlpImperfection
        '
        Me.BtnHlpImperfection.AutoSize = True
        Me.BtnHlpImperfection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpImperfection.FlatAppearance.BorderSize = 0
        Me.BtnHlpImperfection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpImperfection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpImperfection.Image = My.Resources.Resources.aide
        Me.BtnHlpImperfection.Location = New System.Drawing.Point(933, 284)
        Me.BtnHlpImperfection.Name = "BtnHlpImperfection"
        Me.BtnHlpImperfection.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpImperfection.TabIndex = 431
        Me.ToolTip1.SetToolTip(Me.BtnHlpImperfection, "Cliquez pour afficher l'aide")
        Me.BtnHlpImperfection.UseVisualStyleBackColor = True
        Me.BtnHlpImperfection.Visible = False
        '
        'RbtnRaccHautEC2
        '
        Me.RbtnRaccHautEC2.AutoSize = True
        Me.RbtnRaccHautEC2.Checked = True
        Me.RbtnRaccHautEC2.Location = New System.Drawing.Point(16, 23)
        Me.RbtnRaccHautEC2.Name = "RbtnRaccHautEC2"
        Me.RbtnRaccHautEC2.Size = New System.Drawing.Size(230, 17)
        Me.RbtnRaccHautEC2.TabIndex = 0
        Me.RbtnRaccHautEC2.TabStop = True
        Me.RbtnRaccHautEC2.Text = "Suivant les conditions de l'Eurocode 2 strict"
        Me.ToolTip1.SetToolTip(Me.RbtnRaccHautEC2, "Cliquez si vous voulez l'application stricte des conditions du chapitre 8 de l'EN1" &
        "992-1-1")
        Me.RbtnRaccHautEC2.UseVisualStyleBackColor = True
        '
        'RbtnRaccHautCommission
        '
        Me.RbtnRaccHautCommission.AutoSize = True
        Me.RbtnRaccHautCommission.Location = New System.Drawing.Point(16, 47)
        Me.RbtnRaccHautCommission.Name = "RbtnRaccHautCommission"
        Me.RbtnRaccHautCommission.Size = New System.Drawing.Size(278, 17)
        Me.RbtnRaccHautCommission.TabIndex = 1
        Me.RbtnRaccHautCommission.TabStop = True
        Me.RbtnRaccHautCommission.Text = "Suivant les commentaires de la Commission Française"
        Me.ToolTip1.SetToolTip(Me.RbtnRaccHautCommission, "Cliquez si vous souhaitez l'application suivant les commentaires de la Commission " &
        "française de suivi de l'Eurocode")
        Me.RbtnRaccHautCommission.UseVisualStyleBackColor = True
        '
        'RbtnRaccBasEC2
        '
        Me.RbtnRaccBasEC2.AutoSize = True
        Me.RbtnRaccBasEC2.Checked = True
        Me.RbtnRaccBasEC2.Location = New System.Drawing.Point(16, 23)
        Me.RbtnRaccBasEC2.Name = "RbtnRaccBasEC2"
        Me.RbtnRaccBasEC2.Size = New System.Drawing.Size(230, 17)
        Me.RbtnRaccBasEC2.TabIndex = 0
        Me.RbtnRaccBasEC2.TabStop = True
        Me.RbtnRaccBasEC2.Text = "Suivant les conditions de l'Eurocode 2 strict"
        Me.ToolTip1.SetToolTip(Me.RbtnRaccBasEC2, "Cliquez si vous voulez l'application stricte des conditions du chapitre 8 de l'EN1" &
        "992-1-1")
        Me.RbtnRaccBasEC2.UseVisualStyleBackColor = True
        '
        'RbtnRaccBasCommission
        '
        Me.RbtnRaccBasCommission.AutoSize = True
        Me.RbtnRaccBasCommission.Location = New System.Drawing.Point(16, 47)
        Me.RbtnRaccBasCommission.Name = "RbtnRaccBasCommission"
        Me.RbtnRaccBasCommission.Size = New System.Drawing.Size(278, 17)
        Me.RbtnRaccBasCommission.TabIndex = 1
        Me.RbtnRaccBasCommission.TabStop = True
        Me.RbtnRaccBasCommission.Text = "Suivant les commentaires de la Commission Française"
        Me.ToolTip1.SetToolTip(Me.RbtnRaccBasCommission, "Cliquez si vous souhaitez l'application suivant les commentaires de la Commission " &
        "française de suivi de l'Eurocode")
        Me.RbtnRaccBasCommission.UseVisualStyleBackColor = True
        '
        'TxtenrInf
        '
        Me.TxtenrInf.Location = New System.Drawing.Point(502, 400)
        Me.TxtenrInf.Name = "TxtenrInf"
        Me.TxtenrInf.Size = New System.Drawing.Size(55, 20)
        Me.TxtenrInf.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.TxtenrInf, "= Cnom latéral")
        '
        'TxtenrSup
        '
        Me.TxtenrSup.Location = New System.Drawing.Point(721, 400)
        Me.TxtenrSup.Name = "TxtenrSup"
        Me.TxtenrSup.Size = New System.Drawing.Size(55, 20)
        Me.TxtenrSup.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.TxtenrSup, "= Cnom latéral")
        '
        'ChkbBetondeProprete
        '
        Me.ChkbBetondeProprete.AutoSize = True
        Me.ChkbBetondeProprete.Location = New System.Drawing.Point(6, 430)
        Me.ChkbBetondeProprete.Name = "ChkbBetondeProprete"
        Me.ChkbBetondeProprete.Size = New System.Drawing.Size(345, 17)
        Me.ChkbBetondeProprete.TabIndex = 118
        Me.ChkbBetondeProprete.Text = "Mise en oeuvre d'un béton de propreté sous la semelle de fondation"
        Me.ToolTip1.SetToolTip(Me.ChkbBetondeProprete, "A cocher si vous prévoyez un béton de propreté sur lequel sera coulé le béton de l" &
        "a fondation")
        Me.ChkbBetondeProprete.UseVisualStyleBackColor = True
        '
        'ChkbFacesCoffrees
        '
        Me.ChkbFacesCoffrees.AutoSize = True
        Me.ChkbFacesCoffrees.Location = New System.Drawing.Point(370, 430)
        Me.ChkbFacesCoffrees.Name = "ChkbFacesCoffrees"
        Me.ChkbFacesCoffrees.Size = New System.Drawing.Size(279, 17)
        Me.ChkbFacesCoffrees.TabIndex = 119
        Me.ChkbFacesCoffrees.Text = "Les faces de la semelle en tête de pieux sont coffrées"
        Me.ToolTip1.SetToolTip(Me.ChkbFacesCoffrees, "A cocher si les faces de la fondation sont coulées entre banches sinon le logiciel " &
        "prendra une valeur d'enrobage de 65mm pour un béton coulé directement au contact" &
        " du sol")
        Me.ChkbFacesCoffrees.UseVisualStyleBackColor = True
        '
        'ChkbImperAN
        '
        Me.ChkbImperAN.AutoSize = True
        Me.ChkbImperAN.Location = New System.Drawing.Point(623, 288)
        Me.ChkbImperAN.Name = "ChkbImperAN"
        Me.ChkbImperAN.Size = New System.Drawing.Size(294, 17)
        Me.ChkbImperAN.TabIndex = 430
        Me.ChkbImperAN.Text = "Prise en compte de l'impact des tolérances d'implantation"
        Me.ToolTip1.SetToolTip(Me.ChkbImperAN, "Ajout dans le calcul de dimensionnement, de moment et modification d'angle de bielle" &
        " suite aux modifications géométriques")
        Me.ChkbImperAN.UseVisualStyleBackColor = True
        Me.ChkbImperAN.Visible = False
        '
        'ChkbConfinementNoeud
        '
        Me.ChkbConfinementNoeud.AutoSize = True
        Me.ChkbConfinementNoeud.Location = New System.Drawing.Point(6, 31)
        Me.ChkbConfinementNoeud.Name = "ChkbConfinementNoeud"
        Me.ChkbConfinementNoeud.Size = New System.Drawing.Size(287, 17)
        Me.ChkbConfinementNoeud.TabIndex = 434
        Me.ChkbConfinementNoeud.Text = "Le noeud sous le poteau est considéré comme confiné."
        Me.ToolTip1.SetToolTip(Me.ChkbConfinementNoeud, "Application du coefficient de majoration de 10% sur la contrainte maximale autoris" &
        "ée")
        Me.ChkbConfinementNoeud.UseVisualStyleBackColor = True
        '
        'RbtnTraction659
        '
        Me.RbtnTraction659.AutoSize = True
        Me.RbtnTraction659.Checked = True
        Me.RbtnTraction659.Location = New System.Drawing.Point(6, 63)
        Me.RbtnTraction659.Name = "RbtnTraction659"
        Me.RbtnTraction659.Size = New System.Drawing.Size(432, 17)
        Me.RbtnTraction659.TabIndex = 435
        Me.RbtnTraction659.TabStop = True
        Me.RbtnTraction659.Text = "Effort de traction dans la bielle comprimée suivant équation 6.59 de l'EN1992-1-1:" &
    "2004"
        Me.ToolTip1.SetToolTip(Me.RbtnTraction659, "Cliquez si vous voulez l'application stricte des conditions du chapitre 8 de l'EN1" &
        "992-1-1")
        Me.RbtnTraction659.UseVisualStyleBackColor = True
        '
        'RbtnTraction659Modif
        '
        Me.RbtnTraction659Modif.AutoSize = True
        Me.RbtnTraction659Modif.Location = New System.Drawing.Point(6, 95)
        Me.RbtnTraction659Modif.Name = "RbtnTraction659Modif"
        Me.RbtnTraction659Modif.Size = New System.Drawing.Size(368, 17)
        Me.RbtnTraction659Modif.TabIndex = 436
        Me.RbtnTraction659Modif.Text = "Effort de traction dans la bielle comprimée suivant équation 6.59 modifiée"
        Me.ToolTip1.SetToolTip(Me.RbtnTraction659Modif, "Cliquez si vous voulez prendre en compte les observations de la FD P18-877")
        Me.RbtnTraction659Modif.UseVisualStyleBackColor = True
        '
        'RbtnTraction659_2024
        '
        Me.RbtnTraction659_2024.AutoSize = True
        Me.RbtnTraction659_2024.Location = New System.Drawing.Point(6, 127)
        Me.RbtnTraction659_2024.Name = "RbtnTraction659_2024"
        Me.RbtnTraction659_2024.Size = New System.Drawing.Size(448, 17)
        Me.RbtnTraction659_2024.TabIndex = 437
        Me.RbtnTraction659_2024.Text = "Effort de traction dans la bielle comprimée suivant équation 8.103 de la future EN" &
    "1992-1-1"
        Me.ToolTip1.SetToolTip(Me.RbtnTraction659_2024, "Cliquez si vous voulez l'application stricte des conditions projetées de la future" &
        " EN1992-1-1")
        Me.RbtnTraction659_2024.UseVisualStyleBackColor = True
        Me.RbtnTraction659_2024.Visible = False
        '
        'BtnHlpCalageBT
        '
        Me.BtnHlpCalageBT.AutoSize = True
        Me.BtnHlpCalageBT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnHlpCalageBT.FlatAppearance.BorderSize = 0
        Me.BtnHlpCalageBT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHlpCalageBT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnHlpCalageBT.Image = My.Resources.Resources.aide
        Me.BtnHlpCalageBT.Location = New System.Drawing.Point(469, 17)
        Me.BtnHlpCalageBT.Name = "BtnHlpCalageBT"
        Me.BtnHlpCalageBT.Size = New System.Drawing.Size(23, 23)
        Me.BtnHlpCalageBT.TabIndex = 438
        Me.ToolTip1.SetToolTip(Me.BtnHlpCalageBT, "Cliquez pour afficher l'aide")
        Me.BtnHlpCalageBT.UseVisualStyleBackColor = True
        '
        'ChkbGeomSemelPoutre
        '
        Me.ChkbGeomSemelPoutre.AutoSize = True
        Me.ChkbGeomSemelPoutre.Location = New System.Drawing.Point(40, 57)
        Me.ChkbGeomSemelPoutre.Name = "ChkbGeomSemelPoutre"
        Me.ChkbGeomSemelPoutre.Size = New System.Drawing.Size(392, 17)
        Me.ChkbGeomSemelPoutre.TabIndex = 437
        Me.ChkbGeomSemelPoutre.Text = "Retenir la définition de l'article 5.3.1(3) pour qualifier la géométrie de la seme" &
    "lle"
        Me.ToolTip1.SetToolTip(Me.ChkbGeomSemelPoutre, "Uniquement pour les semelles sur 2 pieux ou barrettes - A cocher si vous souhaitez" &
        " que la semelle soit assimilée à une poutre suivant les conditions de l'article " &
    "5.3.1(3), à savoir portée >= 3.hauteur")
        Me.ChkbGeomSemelPoutre.UseVisualStyleBackColor = True
        '
        'RbtnMethode4
        '
        Me.RbtnMethode4.AutoSize = True
        Me.RbtnMethode4.Location = New System.Drawing.Point(19, 180)
        Me.RbtnMethode4.Name = "RbtnMethode4"
        Me.RbtnMethode4.Size = New System.Drawing.Size(114, 17)
        Me.RbtnMethode4.TabIndex = 29
        Me.RbtnMethode4.Text = "Suivant méthode 4"
        Me.RbtnMethode4.UseVisualStyleBackColor = True
        '
        'RbtnMethode3
        '
        Me.RbtnMethode3.AutoSize = True
        Me.RbtnMethode3.Location = New System.Drawing.Point(19, 130)
        Me.RbtnMethode3.Name = "RbtnMethode3"
        Me.RbtnMethode3.Size = New System.Drawing.Size(114, 17)
        Me.RbtnMethode3.TabIndex = 382
        Me.RbtnMethode3.Text = "Suivant méthode 3"
        Me.RbtnMethode3.UseVisualStyleBackColor = True
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Image = My.Resources.Resources.delete
        Me.BtnAnnuler.Location = New System.Drawing.Point(923, 509)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(85, 24)
        Me.BtnAnnuler.TabIndex = 6
        Me.BtnAnnuler.Text = "  Annuler"
        Me.BtnAnnuler.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAnnuler.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Image = My.Resources.Resources.valider
        Me.BtnOK.Location = New System.Drawing.Point(804, 509)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 24)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "   OK"
        Me.BtnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'TbSeisme
        '
        Me.TbSeisme.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TbSeisme.Controls.Add(Me.Cbsismique)
        Me.TbSeisme.Controls.Add(Me.Label28)
        Me.TbSeisme.Location = New System.Drawing.Point(4, 22)
        Me.TbSeisme.Name = "TbSeisme"
        Me.TbSeisme.Size = New System.Drawing.Size(988, 465)
        Me.TbSeisme.TabIndex = 2
        Me.TbSeisme.Text = "Résistance sismique"
        '
        'Cbsismique
        '
        Me.Cbsismique.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbsismique.FormattingEnabled = True
        Me.Cbsismique.Items.AddRange(New Object() {"Absente", "Classe de plasticité moyenne", "Classe de plasticité élevée"})
        Me.Cbsismique.Location = New System.Drawing.Point(311, 33)
        Me.Cbsismique.Name = "Cbsismique"
        Me.Cbsismique.Size = New System.Drawing.Size(121, 21)
        Me.Cbsismique.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(60, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(245, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Dispositions sismiques suivant NF EN 1998-1/AN :"
        '
        'TbEnv
        '
        Me.TbEnv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TbEnv.Controls.Add(Me.ChkbFacesCoffrees)
        Me.TbEnv.Controls.Add(Me.ChkbBetondeProprete)
        Me.TbEnv.Controls.Add(Me.Label4)
        Me.TbEnv.Controls.Add(Me.Label3)
        Me.TbEnv.Controls.Add(Me.TxtenrSup)
        Me.TbEnv.Controls.Add(Me.Label2)
        Me.TbEnv.Controls.Add(Me.TxtenrInf)
        Me.TbEnv.Controls.Add(Me.Label1)
        Me.TbEnv.Controls.Add(Me.BtnCERIB)
        Me.TbEnv.Controls.Add(Me.BtnHlpEnv)
        Me.TbEnv.Controls.Add(Me.TxtenrLat)
        Me.TbEnv.Controls.Add(Me.Label30)
        Me.TbEnv.Controls.Add(Me.ChkbEnrobage)
        Me.TbEnv.Controls.Add(Me.GBExposition)
        Me.TbEnv.Location = New System.Drawing.Point(4, 22)
        Me.TbEnv.Name = "TbEnv"
        Me.TbEnv.Padding = New System.Windows.Forms.Padding(3)
        Me.TbEnv.Size = New System.Drawing.Size(988, 465)
        Me.TbEnv.TabIndex = 0
        Me.TbEnv.Text = "Durabilité"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(398, 403)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "enrobage inférieur :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(611, 403)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "enrobage supérieur :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(782, 403)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "(cm)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(563, 403)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "(cm)"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(335, 403)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 105
        Me.Label30.Text = "(cm)"
        '
        'ChkbEnrobage
        '
        Me.ChkbEnrobage.AutoSize = True
        Me.ChkbEnrobage.Location = New System.Drawing.Point(6, 402)
        Me.ChkbEnrobage.Name = "ChkbEnrobage"
        Me.ChkbEnrobage.Size = New System.Drawing.Size(262, 17)
        Me.ChkbEnrobage.TabIndex = 103
        Me.ChkbEnrobage.Text = "Forçage de l'enrobage nominal - enrobage latéral :"
        Me.ChkbEnrobage.UseVisualStyleBackColor = True
        '
        'GBExposition
        '
        Me.GBExposition.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GBExposition.Controls.Add(Me.BtnDurabReinitialiser)
        Me.GBExposition.Controls.Add(Me.Label11)
        Me.GBExposition.Controls.Add(Me.TxtCdev)
        Me.GBExposition.Controls.Add(Me.Label10)
        Me.GBExposition.Controls.Add(Me.CbDuree)
        Me.GBExposition.Controls.Add(Me.Label34)
        Me.GBExposition.Controls.Add(Me.GbChimique)
        Me.GBExposition.Controls.Add(Me.GbGel)
        Me.GBExposition.Controls.Add(Me.GbMer)
        Me.GBExposition.Controls.Add(Me.GbChlorure)
        Me.GBExposition.Controls.Add(Me.GbCarbo)
        Me.GBExposition.Location = New System.Drawing.Point(6, 35)
        Me.GBExposition.Name = "GBExposition"
        Me.GBExposition.Size = New System.Drawing.Size(976, 351)
        Me.GBExposition.TabIndex = 0
        Me.GBExposition.TabStop = False
        Me.GBExposition.Text = "Classe d'exposition :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(540, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 352
        Me.Label11.Text = "(mm)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(315, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(153, 13)
        Me.Label10.TabIndex = 350
        Me.Label10.Text = "Tolérance d'exécution  ΔCdev:"
        '
        'CbDuree
        '
        Me.CbDuree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbDuree.FormattingEnabled = True
        Me.CbDuree.Items.AddRange(New Object() {"10 ans", "25 ans", "50 ans ", "100 ans"})
        Me.CbDuree.Location = New System.Drawing.Point(155, 24)
        Me.CbDuree.Name = "CbDuree"
        Me.CbDuree.Size = New System.Drawing.Size(103, 21)
        Me.CbDuree.TabIndex = 109
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(9, 27)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(140, 13)
        Me.Label34.TabIndex = 108
        Me.Label34.Text = "Durée d'utilisation du projet :"
        '
        'GbChimique
        '
        Me.GbChimique.Controls.Add(Me.RbtnXa3)
        Me.GbChimique.Controls.Add(Me.RbtnXa2)
        Me.GbChimique.Controls.Add(Me.RbtnXa1)
        Me.GbChimique.Location = New System.Drawing.Point(6, 276)
        Me.GbChimique.Name = "GbChimique"
        Me.GbChimique.Size = New System.Drawing.Size(518, 51)
        Me.GbChimique.TabIndex = 7
        Me.GbChimique.TabStop = False
        Me.GbChimique.Text = "Attaques chimiques :"
        '
        'RbtnXa3
        '
        Me.RbtnXa3.AutoSize = True
        Me.RbtnXa3.Location = New System.Drawing.Point(358, 19)
        Me.RbtnXa3.Name = "RbtnXa3"
        Me.RbtnXa3.Size = New System.Drawing.Size(128, 17)
        Me.RbtnXa3.TabIndex = 6
        Me.RbtnXa3.TabStop = True
        Me.RbtnXa3.Text = "XA3 - forte agressivité"
        Me.RbtnXa3.UseVisualStyleBackColor = True
        '
        'RbtnXa2
        '
        Me.RbtnXa2.AutoSize = True
        Me.RbtnXa2.Location = New System.Drawing.Point(172, 19)
        Me.RbtnXa2.Name = "RbtnXa2"
        Me.RbtnXa2.Size = New System.Drawing.Size(148, 17)
        Me.RbtnXa2.TabIndex = 4
        Me.RbtnXa2.TabStop = True
        Me.RbtnXa2.Text = "XA2 - agressivité modérée"
        Me.RbtnXa2.UseVisualStyleBackColor = True
        '
        'RbtnXa1
        '
        Me.RbtnXa1.AutoSize = True
        Me.RbtnXa1.Location = New System.Drawing.Point(6, 19)
        Me.RbtnXa1.Name = "RbtnXa1"
        Me.RbtnXa1.Size = New System.Drawing.Size(132, 17)
        Me.RbtnXa1.TabIndex = 3
        Me.RbtnXa1.TabStop = True
        Me.RbtnXa1.Text = "XA1 - faible agressivité"
        Me.RbtnXa1.UseVisualStyleBackColor = True
        '
        'GbGel
        '
        Me.GbGel.Controls.Add(Me.RbtnXf4)
        Me.GbGel.Controls.Add(Me.RbtnXf3)
        Me.GbGel.Controls.Add(Me.RbtnXf2)
        Me.GbGel.Controls.Add(Me.RbtnXf1)
        Me.GbGel.Location = New System.Drawing.Point(6, 199)
        Me.GbGel.Name = "GbGel"
        Me.GbGel.Size = New System.Drawing.Size(958, 51)
        Me.GbGel.TabIndex = 6
        Me.GbGel.TabStop = False
        Me.GbGel.Text = "Attaque gel / dégel :"
        '
        'GbMer
        '
        Me.GbMer.Controls.Add(Me.RbtnXs3)
        Me.GbMer.Controls.Add(Me.RbtnXs2)
        Me.GbMer.Controls.Add(Me.RbtnXs1)
        Me.GbMer.Location = New System.Drawing.Point(537, 122)
        Me.GbMer.Name = "GbMer"
        Me.GbMer.Size = New System.Drawing.Size(422, 51)
        Me.GbMer.TabIndex = 5
        Me.GbMer.TabStop = False
        Me.GbMer.Text = "Corrosion induite par les chlorures présents dans l'eau de mer :"
        '
        'RbtnXs3
        '
        Me.RbtnXs3.AutoSize = True
        Me.RbtnXs3.Location = New System.Drawing.Point(209, 19)
        Me.RbtnXs3.Name = "RbtnXs3"
        Me.RbtnXs3.Size = New System.Drawing.Size(199, 17)
        Me.RbtnXs3.TabIndex = 6
        Me.RbtnXs3.TabStop = True
        Me.RbtnXs3.Text = "XS3 - Marnage, projections, embruns"
        Me.RbtnXs3.UseVisualStyleBackColor = True
        '
        'RbtnXs2
        '
        Me.RbtnXs2.AutoSize = True
        Me.RbtnXs2.Location = New System.Drawing.Point(106, 19)
        Me.RbtnXs2.Name = "RbtnXs2"
        Me.RbtnXs2.Size = New System.Drawing.Size(97, 17)
        Me.RbtnXs2.TabIndex = 4
        Me.RbtnXs2.TabStop = True
        Me.RbtnXs2.Text = "XS2 - Immergé "
        Me.RbtnXs2.UseVisualStyleBackColor = True
        '
        'RbtnXs1
        '
        Me.RbtnXs1.AutoSize = True
        Me.RbtnXs1.Location = New System.Drawing.Point(6, 19)
        Me.RbtnXs1.Name = "RbtnXs1"
        Me.RbtnXs1.Size = New System.Drawing.Size(94, 17)
        Me.RbtnXs1.TabIndex = 3
        Me.RbtnXs1.TabStop = True
        Me.RbtnXs1.Text = "XS1 - Air marin"
        Me.RbtnXs1.UseVisualStyleBackColor = True
        '
        'GbChlorure
        '
        Me.GbChlorure.Controls.Add(Me.RbtnXd3)
        Me.GbChlorure.Controls.Add(Me.RbtnXd2)
        Me.GbChlorure.Controls.Add(Me.RbtnXd1)
        Me.GbChlorure.Location = New System.Drawing.Point(6, 122)
        Me.GbChlorure.Name = "GbChlorure"
        Me.GbChlorure.Size = New System.Drawing.Size(518, 51)
        Me.GbChlorure.TabIndex = 4
        Me.GbChlorure.TabStop = False
        Me.GbChlorure.Text = "Corrosion induite par les chlorures :"
        '
        'RbtnXd3
        '
        Me.RbtnXd3.AutoSize = True
        Me.RbtnXd3.Location = New System.Drawing.Point(312, 19)
        Me.RbtnXd3.Name = "RbtnXd3"
        Me.RbtnXd3.Size = New System.Drawing.Size(196, 17)
        Me.RbtnXd3.TabIndex = 6
        Me.RbtnXd3.TabStop = True
        Me.RbtnXd3.Text = "XD3 - alternativement humide et sec"
        Me.RbtnXd3.UseVisualStyleBackColor = True
        '
        'RbtnXd2
        '
        Me.RbtnXd2.AutoSize = True
        Me.RbtnXd2.Location = New System.Drawing.Point(150, 19)
        Me.RbtnXd2.Name = "RbtnXd2"
        Me.RbtnXd2.Size = New System.Drawing.Size(156, 17)
        Me.RbtnXd2.TabIndex = 4
        Me.RbtnXd2.TabStop = True
        Me.RbtnXd2.Text = "XD2 - humide, rarement sec"
        Me.RbtnXd2.UseVisualStyleBackColor = True
        '
        'RbtnXd1
        '
        Me.RbtnXd1.AutoSize = True
        Me.RbtnXd1.Location = New System.Drawing.Point(6, 19)
        Me.RbtnXd1.Name = "RbtnXd1"
        Me.RbtnXd1.Size = New System.Drawing.Size(138, 17)
        Me.RbtnXd1.TabIndex = 3
        Me.RbtnXd1.TabStop = True
        Me.RbtnXd1.Text = "XD1 - humidité modérée"
        Me.RbtnXd1.UseVisualStyleBackColor = True
        '
        'GbCarbo
        '
        Me.GbCarbo.Controls.Add(Me.RbtnXc4)
        Me.GbCarbo.Controls.Add(Me.RbtnXc3)
        Me.GbCarbo.Controls.Add(Me.RbtnXc2)
        Me.GbCarbo.Controls.Add(Me.RbtnXc1)
        Me.GbCarbo.Location = New System.Drawing.Point(7, 53)
        Me.GbCarbo.Name = "GbCarbo"
        Me.GbCarbo.Size = New System.Drawing.Size(952, 51)
        Me.GbCarbo.TabIndex = 3
        Me.GbCarbo.TabStop = False
        Me.GbCarbo.Text = "Corrosion induite par la carbonatation :"
        '
        'RbtnXc4
        '
        Me.RbtnXc4.AutoSize = True
        Me.RbtnXc4.Location = New System.Drawing.Point(708, 19)
        Me.RbtnXc4.Name = "RbtnXc4"
        Me.RbtnXc4.Size = New System.Drawing.Size(195, 17)
        Me.RbtnXc4.TabIndex = 6
        Me.RbtnXc4.TabStop = True
        Me.RbtnXc4.Text = "XC4 - alternativement humide et sec"
        Me.RbtnXc4.UseVisualStyleBackColor = True
        '
        'RbtnXc3
        '
        Me.RbtnXc3.AutoSize = True
        Me.RbtnXc3.Location = New System.Drawing.Point(489, 19)
        Me.RbtnXc3.Name = "RbtnXc3"
        Me.RbtnXc3.Size = New System.Drawing.Size(145, 17)
        Me.RbtnXc3.TabIndex = 5
        Me.RbtnXc3.TabStop = True
        Me.RbtnXc3.Text = "XC3 - humididité modérée"
        Me.RbtnXc3.UseVisualStyleBackColor = True
        '
        'RbtnXc2
        '
        Me.RbtnXc2.AutoSize = True
        Me.RbtnXc2.Location = New System.Drawing.Point(267, 19)
        Me.RbtnXc2.Name = "RbtnXc2"
        Me.RbtnXc2.Size = New System.Drawing.Size(155, 17)
        Me.RbtnXc2.TabIndex = 4
        Me.RbtnXc2.TabStop = True
        Me.RbtnXc2.Text = "XC2 - humide, rarement sec"
        Me.RbtnXc2.UseVisualStyleBackColor = True
        '
        'TbFluage
        '
        Me.TbFluage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TbFluage.Controls.Add(Me.GbContrainteFluage)
        Me.TbFluage.Location = New System.Drawing.Point(4, 22)
        Me.TbFluage.Name = "TbFluage"
        Me.TbFluage.Size = New System.Drawing.Size(988, 465)
        Me.TbFluage.TabIndex = 7
        Me.TbFluage.Text = "Fluage"
        '
        'GbContrainteFluage
        '
        Me.GbContrainteFluage.Controls.Add(Me.BtnHlpELSContrainteFluage)
        Me.GbContrainteFluage.Controls.Add(Me.CbTinf)
        Me.GbContrainteFluage.Controls.Add(Me.lbltfinal)
        Me.GbContrainteFluage.Controls.Add(Me.lblt0jours)
        Me.GbContrainteFluage.Controls.Add(Me.lblt0)
        Me.GbContrainteFluage.Controls.Add(Me.lblRHpourcent)
        Me.GbContrainteFluage.Controls.Add(Me.lblRH)
        Me.GbContrainteFluage.Controls.Add(Me.txtT0)
        Me.GbContrainteFluage.Controls.Add(Me.txtRH)
        Me.GbContrainteFluage.Controls.Add(Me.RbtnFluageContAnnexeB)
        Me.GbContrainteFluage.Controls.Add(Me.TxtFluageImposé)
        Me.GbContrainteFluage.Controls.Add(Me.RbtnFluageImposé)
        Me.GbContrainteFluage.Location = New System.Drawing.Point(20, 35)
        Me.GbContrainteFluage.Name = "GbContrainteFluage"
        Me.GbContrainteFluage.Size = New System.Drawing.Size(713, 131)
        Me.GbContrainteFluage.TabIndex = 28
        Me.GbContrainteFluage.TabStop = False
        Me.GbContrainteFluage.Text = "Mode de calcul du coefficient de fluage:"
        '
        'CbTinf
        '
        Me.CbTinf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTinf.FormattingEnabled = True
        Me.CbTinf.Items.AddRange(New Object() {"10 ans", "25 ans", "50 ans ", "100 ans"})
        Me.CbTinf.Location = New System.Drawing.Point(585, 87)
        Me.CbTinf.Name = "CbTinf"
        Me.CbTinf.Size = New System.Drawing.Size(121, 21)
        Me.CbTinf.TabIndex = 19
        Me.CbTinf.Visible = False
        '
        'lbltfinal
        '
        Me.lbltfinal.AutoSize = True
        Me.lbltfinal.Location = New System.Drawing.Point(454, 90)
        Me.lbltfinal.Name = "lbltfinal"
        Me.lbltfinal.Size = New System.Drawing.Size(125, 13)
        Me.lbltfinal.TabIndex = 18
        Me.lbltfinal.Text = "Chargement age final t∞ :"
        Me.lbltfinal.Visible = False
        '
        'lblt0jours
        '
        Me.lblt0jours.AutoSize = True
        Me.lblt0jours.Location = New System.Drawing.Point(413, 90)
        Me.lblt0jours.Name = "lblt0jours"
        Me.lblt0jours.Size = New System.Drawing.Size(35, 13)
        Me.lblt0jours.TabIndex = 17
        Me.lblt0jours.Text = "(jours)"
        '
        'lblt0
        '
        Me.lblt0.AutoSize = True
        Me.lblt0.Location = New System.Drawing.Point(226, 90)
        Me.lblt0.Name = "lblt0"
        Me.lblt0.Size = New System.Drawing.Size(129, 13)
        Me.lblt0.TabIndex = 16
        Me.lblt0.Text = "Chargement age initial t0 :"
        '
        'lblRHpourcent
        '
        Me.lblRHpourcent.AutoSize = True
        Me.lblRHpourcent.Location = New System.Drawing.Point(190, 90)
        Me.lblRHpourcent.Name = "lblRHpourcent"
        Me.lblRHpourcent.Size = New System.Drawing.Size(21, 13)
        Me.lblRHpourcent.TabIndex = 15
        Me.lblRHpourcent.Text = "(%)"
        '
        'lblRH
        '
        Me.lblRH.AutoSize = True
        Me.lblRH.Location = New System.Drawing.Point(23, 90)
        Me.lblRH.Name = "lblRH"
        Me.lblRH.Size = New System.Drawing.Size(109, 13)
        Me.lblRH.TabIndex = 14
        Me.lblRH.Text = " Taux d'humidité RH :"
        '
        'txtT0
        '
        Me.txtT0.Location = New System.Drawing.Point(361, 87)
        Me.txtT0.Name = "txtT0"
        Me.txtT0.Size = New System.Drawing.Size(46, 20)
        Me.txtT0.TabIndex = 13
        '
        'txtRH
        '
        Me.txtRH.Location = New System.Drawing.Point(138, 87)
        Me.txtRH.Name = "txtRH"
        Me.txtRH.Size = New System.Drawing.Size(46, 20)
        Me.txtRH.TabIndex = 12
        '
        'RbtnFluageContAnnexeB
        '
        Me.RbtnFluageContAnnexeB.AutoSize = True
        Me.RbtnFluageContAnnexeB.Checked = True
        Me.RbtnFluageContAnnexeB.Location = New System.Drawing.Point(24, 57)
        Me.RbtnFluageContAnnexeB.Name = "RbtnFluageContAnnexeB"
        Me.RbtnFluageContAnnexeB.Size = New System.Drawing.Size(327, 17)
        Me.RbtnFluageContAnnexeB.TabIndex = 6
        Me.RbtnFluageContAnnexeB.TabStop = True
        Me.RbtnFluageContAnnexeB.Text = "Coefficient de fluage calculé suivant l'annexe B de l'EN1992-1-1"
        Me.RbtnFluageContAnnexeB.UseVisualStyleBackColor = True
        '
        'TxtFluageImposé
        '
        Me.TxtFluageImposé.Location = New System.Drawing.Point(191, 19)
        Me.TxtFluageImposé.Name = "TxtFluageImposé"
        Me.TxtFluageImposé.Size = New System.Drawing.Size(46, 20)
        Me.TxtFluageImposé.TabIndex = 5
        '
        'RbtnFluageImposé
        '
        Me.RbtnFluageImposé.AutoSize = True
        Me.RbtnFluageImposé.Location = New System.Drawing.Point(24, 19)
        Me.RbtnFluageImposé.Name = "RbtnFluageImposé"
        Me.RbtnFluageImposé.Size = New System.Drawing.Size(161, 17)
        Me.RbtnFluageImposé.TabIndex = 0
        Me.RbtnFluageImposé.TabStop = True
        Me.RbtnFluageImposé.Text = "Coefficient de fluage imposé:"
        Me.RbtnFluageImposé.UseVisualStyleBackColor = True
        '
        'TbELUcalcul
        '
        Me.TbELUcalcul.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TbELUcalcul.Controls.Add(Me.GbCalageBT)
        Me.TbELUcalcul.Controls.Add(Me.GroupBox1)
        Me.TbELUcalcul.Controls.Add(Me.BtnHlpImperfection)
        Me.TbELUcalcul.Controls.Add(Me.ChkbImperAN)
        Me.TbELUcalcul.Controls.Add(Me.Label85)
        Me.TbELUcalcul.Controls.Add(Me.GbModelisationSemelle)
        Me.TbELUcalcul.Location = New System.Drawing.Point(4, 22)
        Me.TbELUcalcul.Name = "TbELUcalcul"
        Me.TbELUcalcul.Size = New System.Drawing.Size(988, 465)
        Me.TbELUcalcul.TabIndex = 3
        Me.TbELUcalcul.Text = "ELU - Méthodes de calcul"
        '
        'GbCalageBT
        '
        Me.GbCalageBT.Controls.Add(Me.BtnHlpCalageBT)
        Me.GbCalageBT.Controls.Add(Me.RbtnTraction659_2024)
        Me.GbCalageBT.Controls.Add(Me.RbtnTraction659Modif)
        Me.GbCalageBT.Controls.Add(Me.RbtnTraction659)
        Me.GbCalageBT.Controls.Add(Me.ChkbConfinementNoeud)
        Me.GbCalageBT.Location = New System.Drawing.Point(13, 271)
        Me.GbCalageBT.Name = "GbCalageBT"
        Me.GbCalageBT.Size = New System.Drawing.Size(503, 155)
        Me.GbCalageBT.TabIndex = 435
        Me.GbCalageBT.TabStop = False
        Me.GbCalageBT.Text = "Calage du modèle BT:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(620, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 232)
        Me.GroupBox1.TabIndex = 432
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Recouvrements des armatures aux extrémités du poteau:"
        Me.GroupBox1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbtnRaccBasCommission)
        Me.GroupBox3.Controls.Add(Me.RbtnRaccBasEC2)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 137)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(329, 78)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "En partie basse du poteau :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbtnRaccHautCommission)
        Me.GroupBox2.Controls.Add(Me.RbtnRaccHautEC2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 78)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "En partie haute du poteau :"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(601, 257)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(142, 13)
        Me.Label85.TabIndex = 429
        Me.Label85.Text = "Imperfections géométriques :"
        Me.Label85.Visible = False
        '
        'GbModelisationSemelle
        '
        Me.GbModelisationSemelle.Controls.Add(Me.ChkbGeomSemelPoutre)
        Me.GbModelisationSemelle.Controls.Add(Me.Chkb1PieuMethode2Epingle)
        Me.GbModelisationSemelle.Controls.Add(Me.RbtnMethode1)
        Me.GbModelisationSemelle.Controls.Add(Me.RbtnMethode3)
        Me.GbModelisationSemelle.Controls.Add(Me.RbtnMethode4)
        Me.GbModelisationSemelle.Controls.Add(Me.RbtnMethode2)
        Me.GbModelisationSemelle.Controls.Add(Me.BtnHlpCalculSemelle)
        Me.GbModelisationSemelle.Location = New System.Drawing.Point(13, 12)
        Me.GbModelisationSemelle.Name = "GbModelisationSemelle"
        Me.GbModelisationSemelle.Size = New System.Drawing.Size(503, 232)
        Me.GbModelisationSemelle.TabIndex = 25
        Me.GbModelisationSemelle.TabStop = False
        Me.GbModelisationSemelle.Text = "Méthode d'analyse de structure :"
        '
        'Chkb1PieuMethode2Epingle
        '
        Me.Chkb1PieuMethode2Epingle.AutoSize = True
        Me.Chkb1PieuMethode2Epingle.Location = New System.Drawing.Point(40, 105)
        Me.Chkb1PieuMethode2Epingle.Name = "Chkb1PieuMethode2Epingle"
        Me.Chkb1PieuMethode2Epingle.Size = New System.Drawing.Size(293, 17)
        Me.Chkb1PieuMethode2Epingle.TabIndex = 431
        Me.Chkb1PieuMethode2Epingle.Text = "Les épingles participent à la reprise de l'effort de traction."
        Me.Chkb1PieuMethode2Epingle.UseVisualStyleBackColor = True
        '
        'TC1
        '
        Me.TC1.Controls.Add(Me.TbELUcalcul)
        Me.TC1.Controls.Add(Me.TbFluage)
        Me.TC1.Controls.Add(Me.TbEnv)
        Me.TC1.Controls.Add(Me.TbSeisme)
        Me.TC1.Location = New System.Drawing.Point(12, 12)
        Me.TC1.Name = "TC1"
        Me.TC1.SelectedIndex = 0
        Me.TC1.Size = New System.Drawing.Size(996, 491)
        Me.TC1.TabIndex = 0
        '
        'frmEnvironnement
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(1020, 545)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TC1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnvironnement"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modélisation - Environnement"
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbSeisme.ResumeLayout(False)
        Me.TbSeisme.PerformLayout()
        Me.TbEnv.ResumeLayout(False)
        Me.TbEnv.PerformLayout()
        Me.GBExposition.ResumeLayout(False)
        Me.GBExposition.PerformLayout()
        Me.GbChimique.ResumeLayout(False)
        Me.GbChimique.PerformLayout()
        Me.GbGel.ResumeLayout(False)
        Me.GbGel.PerformLayout()
        Me.GbMer.ResumeLayout(False)
        Me.GbMer.PerformLayout()
        Me.GbChlorure.ResumeLayout(False)
        Me.GbChlorure.PerformLayout()
        Me.GbCarbo.ResumeLayout(False)
        Me.GbCarbo.PerformLayout()
        Me.TbFluage.ResumeLayout(False)
        Me.GbContrainteFluage.ResumeLayout(False)
        Me.GbContrainteFluage.PerformLayout()
        Me.TbELUcalcul.ResumeLayout(False)
        Me.TbELUcalcul.PerformLayout()
        Me.GbCalageBT.ResumeLayout(False)
        Me.GbCalageBT.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GbModelisationSemelle.ResumeLayout(False)
        Me.GbModelisationSemelle.PerformLayout()
        Me.TC1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents TC1 As System.Windows.Forms.TabControl
    Friend WithEvents TbELUcalcul As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnRaccBasCommission As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnRaccBasEC2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnRaccHautCommission As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnRaccHautEC2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnHlpImperfection As System.Windows.Forms.Button
    Friend WithEvents ChkbImperAN As System.Windows.Forms.CheckBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents GbModelisationSemelle As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnMethode1 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMethode3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMethode4 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMethode2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnHlpCalculSemelle As System.Windows.Forms.Button
    Friend WithEvents TbFluage As System.Windows.Forms.TabPage
    Friend WithEvents GbContrainteFluage As System.Windows.Forms.GroupBox
    Friend WithEvents BtnHlpELSContrainteFluage As System.Windows.Forms.Button
    Friend WithEvents CbTinf As System.Windows.Forms.ComboBox
    Friend WithEvents lbltfinal As System.Windows.Forms.Label
    Friend WithEvents lblt0jours As System.Windows.Forms.Label
    Friend WithEvents lblt0 As System.Windows.Forms.Label
    Friend WithEvents lblRHpourcent As System.Windows.Forms.Label
    Friend WithEvents lblRH As System.Windows.Forms.Label
    Friend WithEvents txtT0 As System.Windows.Forms.TextBox
    Friend WithEvents txtRH As System.Windows.Forms.TextBox
    Friend WithEvents RbtnFluageContAnnexeB As System.Windows.Forms.RadioButton
    Friend WithEvents TxtFluageImposé As System.Windows.Forms.TextBox
    Friend WithEvents RbtnFluageImposé As System.Windows.Forms.RadioButton
    Friend WithEvents TbEnv As System.Windows.Forms.TabPage
    Friend WithEvents BtnCERIB As System.Windows.Forms.Button
    Friend WithEvents BtnHlpEnv As System.Windows.Forms.Button
    Friend WithEvents TxtenrLat As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ChkbEnrobage As System.Windows.Forms.CheckBox
    Friend WithEvents GBExposition As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDurabReinitialiser As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCdev As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CbDuree As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GbChimique As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnXa3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXa2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXa1 As System.Windows.Forms.RadioButton
    Friend WithEvents GbGel As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnXf4 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXf3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXf2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXf1 As System.Windows.Forms.RadioButton
    Friend WithEvents GbMer As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnXs3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXs2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXs1 As System.Windows.Forms.RadioButton
    Friend WithEvents GbChlorure As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnXd3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXd2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXd1 As System.Windows.Forms.RadioButton
    Friend WithEvents GbCarbo As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnXc4 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXc3 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXc2 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnXc1 As System.Windows.Forms.RadioButton
    Friend WithEvents TbSeisme As TabPage
    Friend WithEvents Cbsismique As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtenrSup As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtenrInf As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Chkb1PieuMethode2Epingle As CheckBox
    Friend WithEvents ChkbBetondeProprete As CheckBox
    Friend WithEvents ChkbFacesCoffrees As CheckBox
    Friend WithEvents GbCalageBT As GroupBox
    Friend WithEvents BtnHlpCalageBT As Button
    Friend WithEvents RbtnTraction659_2024 As RadioButton
    Friend WithEvents RbtnTraction659Modif As RadioButton
    Friend WithEvents RbtnTraction659 As RadioButton
    Friend WithEvents ChkbConfinementNoeud As CheckBox
    Friend WithEvents ChkbGeomSemelPoutre As CheckBox
End Class
