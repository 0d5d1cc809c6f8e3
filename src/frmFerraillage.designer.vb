<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerraillage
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
        Me.TC1 = New System.Windows.Forms.TabControl()
        Me.TbStockHA = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ChkL6 = New System.Windows.Forms.CheckBox()
        Me.ChkL8 = New System.Windows.Forms.CheckBox()
        Me.ChkL10 = New System.Windows.Forms.CheckBox()
        Me.ChkL12 = New System.Windows.Forms.CheckBox()
        Me.ChkL14 = New System.Windows.Forms.CheckBox()
        Me.ChkL16 = New System.Windows.Forms.CheckBox()
        Me.ChkL20 = New System.Windows.Forms.CheckBox()
        Me.ChkL25 = New System.Windows.Forms.CheckBox()
        Me.ChkL32 = New System.Windows.Forms.CheckBox()
        Me.ChkL40 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ChkT6 = New System.Windows.Forms.CheckBox()
        Me.ChkT8 = New System.Windows.Forms.CheckBox()
        Me.ChkT10 = New System.Windows.Forms.CheckBox()
        Me.ChkT12 = New System.Windows.Forms.CheckBox()
        Me.ChkT14 = New System.Windows.Forms.CheckBox()
        Me.ChkT16 = New System.Windows.Forms.CheckBox()
        Me.ChkT20 = New System.Windows.Forms.CheckBox()
        Me.ChkT25 = New System.Windows.Forms.CheckBox()
        Me.Tb1pieu = New System.Windows.Forms.TabPage()
        Me.Gb1PieuModeleArmatures = New System.Windows.Forms.GroupBox()
        Me.Rbtn1PieuCadreEclisse = New System.Windows.Forms.RadioButton()
        Me.Rbtn1PieuDemiPanierInf = New System.Windows.Forms.RadioButton()
        Me.Rbtn1Pieu2DemiPanier = New System.Windows.Forms.RadioButton()
        Me.Rbtn1PieuCadre = New System.Windows.Forms.RadioButton()
        Me.Gb1PieuCadreEclisse = New System.Windows.Forms.GroupBox()
        Me.RbtnCage1PieuBasique = New System.Windows.Forms.RadioButton()
        Me.RbtnCage1PieuRenfortX = New System.Windows.Forms.RadioButton()
        Me.NudRenfortX = New System.Windows.Forms.NumericUpDown()
        Me.RbtnCage1PieuRenfortY = New System.Windows.Forms.RadioButton()
        Me.NudRenfortY = New System.Windows.Forms.NumericUpDown()
        Me.RbtnCage1PieuRenfortXY = New System.Windows.Forms.RadioButton()
        Me.NudRenfortXY_X = New System.Windows.Forms.NumericUpDown()
        Me.lblRenfortcoteY = New System.Windows.Forms.Label()
        Me.NudRenfortXY_Y = New System.Windows.Forms.NumericUpDown()
        Me.ChkbCage1PieuEpingle = New System.Windows.Forms.CheckBox()
        Me.PbCage = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStminCadreEclat = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStMaxCadreEclat = New System.Windows.Forms.TextBox()
        Me.Tb2pieux = New System.Windows.Forms.TabPage()
        Me.RbtnHA = New System.Windows.Forms.RadioButton()
        Me.RbtnTS = New System.Windows.Forms.RadioButton()
        Me.BtnHlpOnglet1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RbtnEquerre = New System.Windows.Forms.RadioButton()
        Me.RbtnLong135 = New System.Windows.Forms.RadioButton()
        Me.RbtnLong120 = New System.Windows.Forms.RadioButton()
        Me.RbtnNormal = New System.Windows.Forms.RadioButton()
        Me.BtnCrochetArmPrincip = New System.Windows.Forms.Button()
        Me.PbCrochet = New System.Windows.Forms.PictureBox()
        Me.GbMandrin = New System.Windows.Forms.GroupBox()
        Me.RbtnMandrinDiamNormal = New System.Windows.Forms.RadioButton()
        Me.RbtnMandrinDiamMini = New System.Windows.Forms.RadioButton()
        Me.RbtnMandrinRenard = New System.Windows.Forms.RadioButton()
        Me.RbtnMandrinRenardComplete = New System.Windows.Forms.RadioButton()
        Me.BtnHlpMandrinArmPrincip = New System.Windows.Forms.Button()
        Me.GbAncrageTirant = New System.Windows.Forms.GroupBox()
        Me.RbtnAncragePieuNuPieu = New System.Windows.Forms.RadioButton()
        Me.RbtnAncragePieuMilieuPieu = New System.Windows.Forms.RadioButton()
        Me.PbAncrage = New System.Windows.Forms.PictureBox()
        Me.ChkbAncrageTirantCadre = New System.Windows.Forms.CheckBox()
        Me.TbTransversal = New System.Windows.Forms.TabPage()
        Me.GbArmaInterET = New System.Windows.Forms.GroupBox()
        Me.RbtnModEpingle = New System.Windows.Forms.RadioButton()
        Me.RbtnModEtrier = New System.Windows.Forms.RadioButton()
        Me.RbtnCadreTr = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NudSt_Val = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NudStMax_Val = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CbCadreDiamMini = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RbtnMandrinT_Formulaire = New System.Windows.Forms.RadioButton()
        Me.RbtnMandrinT_Art8_5 = New System.Windows.Forms.RadioButton()
        Me.BtnHlpMandrinArmatureTransversale = New System.Windows.Forms.Button()
        Me.TbStockTS = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ChkST10 = New System.Windows.Forms.CheckBox()
        Me.ChkST20 = New System.Windows.Forms.CheckBox()
        Me.ChkST25 = New System.Windows.Forms.CheckBox()
        Me.ChkST30 = New System.Windows.Forms.CheckBox()
        Me.ChkST35 = New System.Windows.Forms.CheckBox()
        Me.ChkST50 = New System.Windows.Forms.CheckBox()
        Me.ChkST60 = New System.Windows.Forms.CheckBox()
        Me.ChkST15C = New System.Windows.Forms.CheckBox()
        Me.ChkST25C = New System.Windows.Forms.CheckBox()
        Me.ChkST25CS = New System.Windows.Forms.CheckBox()
        Me.ChkST40C = New System.Windows.Forms.CheckBox()
        Me.ChkST50C = New System.Windows.Forms.CheckBox()
        Me.ChkST65C = New System.Windows.Forms.CheckBox()
        Me.TbAttentes = New System.Windows.Forms.TabPage()
        Me.ChkbAttentesPieu = New System.Windows.Forms.CheckBox()
        Me.GbAttentesPieu = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CbPieuDiam = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtPieuNbBarres = New System.Windows.Forms.TextBox()
        Me.ChkbPieuBarreCrosse = New System.Windows.Forms.CheckBox()
        Me.LblPieuCrosse = New System.Windows.Forms.Label()
        Me.TxtPieuCrosseRetourDroit = New System.Windows.Forms.TextBox()
        Me.LblPieuCrosseCm = New System.Windows.Forms.Label()
        Me.ChkbAttentesPoteau = New System.Windows.Forms.CheckBox()
        Me.GbAttentesPoteau = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CbPoteauDiam = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtPoteauNbBarres = New System.Windows.Forms.TextBox()
        Me.ChkbPoteauBarreCrosse = New System.Windows.Forms.CheckBox()
        Me.LblPoteauCrosse = New System.Windows.Forms.Label()
        Me.TxtPoteauCrosseRetourDroit = New System.Windows.Forms.TextBox()
        Me.LblPoteauCrosseCm = New System.Windows.Forms.Label()
        Me.TbImpose = New System.Windows.Forms.TabPage()
        Me.ChkBxCentral = New System.Windows.Forms.CheckBox()
        Me.lblArmaLDiam = New System.Windows.Forms.Label()
        Me.CBoxArmaL = New System.Windows.Forms.ComboBox()
        Me.ChkBxTransversal = New System.Windows.Forms.CheckBox()
        Me.lblTrans = New System.Windows.Forms.Label()
        Me.CBoxTransversal = New System.Windows.Forms.ComboBox()
        Me.GbCaractéristiqueQuadrillageHA = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtEspMax = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtEspmin = New System.Windows.Forms.TextBox()
        Me.BtnHlpEspacement = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAnnuler = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'TC1
        '
        Me.TC1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TbStockHA, Me.Tb1pieu, Me.Tb2pieux, Me.TbTransversal, Me.TbStockTS, Me.TbAttentes, Me.TbImpose})
        Me.TC1.Location = New System.Drawing.Point(12, 12)
        Me.TC1.Size = New System.Drawing.Size(756, 434)
        '
        'TbStockHA
        '
        Me.TbStockHA.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label13, Me.ChkL6, Me.ChkL8, Me.ChkL10, Me.ChkL12, Me.ChkL14, Me.ChkL16, Me.ChkL20, Me.ChkL25, Me.ChkL32, Me.ChkL40, Me.Label14, Me.ChkT6, Me.ChkT8, Me.ChkT10, Me.ChkT12, Me.ChkT14, Me.ChkT16, Me.ChkT20, Me.ChkT25})
        Me.TbStockHA.Text = "Diamètres HA"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 14)
        Me.Label13.Size = New System.Drawing.Size(500, 16)
        Me.Label13.Text = "Diamètres utilisés pour les armatures longitudinales :"
        '
        'ChkL6
        '
        Me.ChkL6.Location = New System.Drawing.Point(12, 36)
        Me.ChkL6.Size = New System.Drawing.Size(60, 20)
        Me.ChkL6.Text = "HA 6"
        '
        'ChkL8
        '
        Me.ChkL8.Location = New System.Drawing.Point(76, 36)
        Me.ChkL8.Size = New System.Drawing.Size(60, 20)
        Me.ChkL8.Text = "HA 8"
        '
        'ChkL10
        '
        Me.ChkL10.Location = New System.Drawing.Point(140, 36)
        Me.ChkL10.Size = New System.Drawing.Size(60, 20)
        Me.ChkL10.Text = "HA 10"
        '
        'ChkL12
        '
        Me.ChkL12.Location = New System.Drawing.Point(204, 36)
        Me.ChkL12.Size = New System.Drawing.Size(60, 20)
        Me.ChkL12.Text = "HA 12"
        '
        'ChkL14
        '
        Me.ChkL14.Location = New System.Drawing.Point(268, 36)
        Me.ChkL14.Size = New System.Drawing.Size(60, 20)
        Me.ChkL14.Text = "HA 14"
        '
        'ChkL16
        '
        Me.ChkL16.Location = New System.Drawing.Point(332, 36)
        Me.ChkL16.Size = New System.Drawing.Size(60, 20)
        Me.ChkL16.Text = "HA 16"
        '
        'ChkL20
        '
        Me.ChkL20.Location = New System.Drawing.Point(396, 36)
        Me.ChkL20.Size = New System.Drawing.Size(60, 20)
        Me.ChkL20.Text = "HA 20"
        '
        'ChkL25
        '
        Me.ChkL25.Location = New System.Drawing.Point(460, 36)
        Me.ChkL25.Size = New System.Drawing.Size(60, 20)
        Me.ChkL25.Text = "HA 25"
        '
        'ChkL32
        '
        Me.ChkL32.Location = New System.Drawing.Point(524, 36)
        Me.ChkL32.Size = New System.Drawing.Size(60, 20)
        Me.ChkL32.Text = "HA 32"
        '
        'ChkL40
        '
        Me.ChkL40.Location = New System.Drawing.Point(588, 36)
        Me.ChkL40.Size = New System.Drawing.Size(60, 20)
        Me.ChkL40.Text = "HA 40"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 74)
        Me.Label14.Size = New System.Drawing.Size(500, 16)
        Me.Label14.Text = "Diamètres utilisés pour les armatures transversales :"
        '
        'ChkT6
        '
        Me.ChkT6.Location = New System.Drawing.Point(12, 96)
        Me.ChkT6.Size = New System.Drawing.Size(60, 20)
        Me.ChkT6.Text = "HA 6"
        '
        'ChkT8
        '
        Me.ChkT8.Location = New System.Drawing.Point(76, 96)
        Me.ChkT8.Size = New System.Drawing.Size(60, 20)
        Me.ChkT8.Text = "HA 8"
        '
        'ChkT10
        '
        Me.ChkT10.Location = New System.Drawing.Point(140, 96)
        Me.ChkT10.Size = New System.Drawing.Size(60, 20)
        Me.ChkT10.Text = "HA 10"
        '
        'ChkT12
        '
        Me.ChkT12.Location = New System.Drawing.Point(204, 96)
        Me.ChkT12.Size = New System.Drawing.Size(60, 20)
        Me.ChkT12.Text = "HA 12"
        '
        'ChkT14
        '
        Me.ChkT14.Location = New System.Drawing.Point(268, 96)
        Me.ChkT14.Size = New System.Drawing.Size(60, 20)
        Me.ChkT14.Text = "HA 14"
        '
        'ChkT16
        '
        Me.ChkT16.Location = New System.Drawing.Point(332, 96)
        Me.ChkT16.Size = New System.Drawing.Size(60, 20)
        Me.ChkT16.Text = "HA 16"
        '
        'ChkT20
        '
        Me.ChkT20.Location = New System.Drawing.Point(396, 96)
        Me.ChkT20.Size = New System.Drawing.Size(60, 20)
        Me.ChkT20.Text = "HA 20"
        '
        'ChkT25
        '
        Me.ChkT25.Location = New System.Drawing.Point(460, 96)
        Me.ChkT25.Size = New System.Drawing.Size(60, 20)
        Me.ChkT25.Text = "HA 25"
        '
        'Tb1pieu
        '
        Me.Tb1pieu.Controls.AddRange(New System.Windows.Forms.Control() {Me.Gb1PieuModeleArmatures, Me.Gb1PieuCadreEclisse})
        Me.Tb1pieu.Text = "Semelle sur 1 pieu"
        '
        'Gb1PieuModeleArmatures
        '
        Me.Gb1PieuModeleArmatures.Controls.AddRange(New System.Windows.Forms.Control() {Me.Rbtn1PieuCadreEclisse, Me.Rbtn1PieuDemiPanierInf, Me.Rbtn1Pieu2DemiPanier, Me.Rbtn1PieuCadre})
        Me.Gb1PieuModeleArmatures.Location = New System.Drawing.Point(8, 8)
        Me.Gb1PieuModeleArmatures.Size = New System.Drawing.Size(330, 130)
        Me.Gb1PieuModeleArmatures.Text = "Modèle d'armatures de la semelle sur 1 pieu"
        '
        'Rbtn1PieuCadreEclisse
        '
        Me.Rbtn1PieuCadreEclisse.Location = New System.Drawing.Point(12, 22)
        Me.Rbtn1PieuCadreEclisse.Size = New System.Drawing.Size(310, 20)
        Me.Rbtn1PieuCadreEclisse.Text = "Cadres d'éclatement (cage)"
        '
        'Rbtn1PieuDemiPanierInf
        '
        Me.Rbtn1PieuDemiPanierInf.Location = New System.Drawing.Point(12, 48)
        Me.Rbtn1PieuDemiPanierInf.Size = New System.Drawing.Size(310, 20)
        Me.Rbtn1PieuDemiPanierInf.Text = "Demi-panier inférieur (2 lignes dissymétriques)"
        '
        'Rbtn1Pieu2DemiPanier
        '
        Me.Rbtn1Pieu2DemiPanier.Location = New System.Drawing.Point(12, 74)
        Me.Rbtn1Pieu2DemiPanier.Size = New System.Drawing.Size(310, 20)
        Me.Rbtn1Pieu2DemiPanier.Text = "Deux demi-paniers (2 lignes symétriques)"
        '
        'Rbtn1PieuCadre
        '
        Me.Rbtn1PieuCadre.Location = New System.Drawing.Point(12, 100)
        Me.Rbtn1PieuCadre.Size = New System.Drawing.Size(310, 20)
        Me.Rbtn1PieuCadre.Text = "Cadres (grille symétrique)"
        '
        'Gb1PieuCadreEclisse
        '
        Me.Gb1PieuCadreEclisse.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnCage1PieuBasique, Me.RbtnCage1PieuRenfortX, Me.NudRenfortX, Me.RbtnCage1PieuRenfortY, Me.NudRenfortY, Me.RbtnCage1PieuRenfortXY, Me.NudRenfortXY_X, Me.lblRenfortcoteY, Me.NudRenfortXY_Y, Me.ChkbCage1PieuEpingle, Me.PbCage, Me.Label1, Me.txtStminCadreEclat, Me.Label2, Me.txtStMaxCadreEclat})
        Me.Gb1PieuCadreEclisse.Location = New System.Drawing.Point(346, 8)
        Me.Gb1PieuCadreEclisse.Size = New System.Drawing.Size(380, 380)
        Me.Gb1PieuCadreEclisse.Text = "Cage d'éclatement"
        '
        'RbtnCage1PieuBasique
        '
        Me.RbtnCage1PieuBasique.Location = New System.Drawing.Point(12, 22)
        Me.RbtnCage1PieuBasique.Size = New System.Drawing.Size(240, 20)
        Me.RbtnCage1PieuBasique.Text = "Cage basique sans renforts"
        '
        'RbtnCage1PieuRenfortX
        '
        Me.RbtnCage1PieuRenfortX.Location = New System.Drawing.Point(12, 48)
        Me.RbtnCage1PieuRenfortX.Size = New System.Drawing.Size(240, 20)
        Me.RbtnCage1PieuRenfortX.Text = "Avec renforts côté X"
        '
        'NudRenfortX
        '
        Me.NudRenfortX.Location = New System.Drawing.Point(256, 48)
        Me.NudRenfortX.Size = New System.Drawing.Size(45, 20)
        Me.NudRenfortX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudRenfortX.Visible = False
        '
        'RbtnCage1PieuRenfortY
        '
        Me.RbtnCage1PieuRenfortY.Location = New System.Drawing.Point(12, 74)
        Me.RbtnCage1PieuRenfortY.Size = New System.Drawing.Size(240, 20)
        Me.RbtnCage1PieuRenfortY.Text = "Avec renforts côté Y"
        '
        'NudRenfortY
        '
        Me.NudRenfortY.Location = New System.Drawing.Point(256, 74)
        Me.NudRenfortY.Size = New System.Drawing.Size(45, 20)
        Me.NudRenfortY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudRenfortY.Visible = False
        '
        'RbtnCage1PieuRenfortXY
        '
        Me.RbtnCage1PieuRenfortXY.Location = New System.Drawing.Point(12, 100)
        Me.RbtnCage1PieuRenfortXY.Size = New System.Drawing.Size(240, 20)
        Me.RbtnCage1PieuRenfortXY.Text = "Avec renforts côté X et Y"
        '
        'NudRenfortXY_X
        '
        Me.NudRenfortXY_X.Location = New System.Drawing.Point(256, 100)
        Me.NudRenfortXY_X.Size = New System.Drawing.Size(45, 20)
        Me.NudRenfortXY_X.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudRenfortXY_X.Visible = False
        '
        'lblRenfortcoteY
        '
        Me.lblRenfortcoteY.Location = New System.Drawing.Point(305, 103)
        Me.lblRenfortcoteY.Size = New System.Drawing.Size(20, 16)
        Me.lblRenfortcoteY.Text = "Y :"
        Me.lblRenfortcoteY.Visible = False
        '
        'NudRenfortXY_Y
        '
        Me.NudRenfortXY_Y.Location = New System.Drawing.Point(326, 100)
        Me.NudRenfortXY_Y.Size = New System.Drawing.Size(45, 20)
        Me.NudRenfortXY_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudRenfortXY_Y.Visible = False
        '
        'ChkbCage1PieuEpingle
        '
        Me.ChkbCage1PieuEpingle.Location = New System.Drawing.Point(12, 126)
        Me.ChkbCage1PieuEpingle.Size = New System.Drawing.Size(240, 20)
        Me.ChkbCage1PieuEpingle.Text = "Avec épingles"
        Me.ChkbCage1PieuEpingle.Visible = False
        '
        'PbCage
        '
        Me.PbCage.Location = New System.Drawing.Point(12, 152)
        Me.PbCage.Size = New System.Drawing.Size(200, 150)
        Me.PbCage.Image = Global.Semelle_BA_sur_pieux_EC2.My.Resources.Resources.cageArma1PieusansRenfort
        Me.PbCage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbCage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 317)
        Me.Label1.Size = New System.Drawing.Size(250, 16)
        Me.Label1.Text = "Espacement mini entre cadres (cm) :"
        '
        'txtStminCadreEclat
        '
        Me.txtStminCadreEclat.Location = New System.Drawing.Point(270, 314)
        Me.txtStminCadreEclat.Size = New System.Drawing.Size(50, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 345)
        Me.Label2.Size = New System.Drawing.Size(250, 16)
        Me.Label2.Text = "Espacement maxi entre cadres (cm) :"
        '
        'txtStMaxCadreEclat
        '
        Me.txtStMaxCadreEclat.Location = New System.Drawing.Point(270, 342)
        Me.txtStMaxCadreEclat.Size = New System.Drawing.Size(50, 20)
        '
        'Tb2pieux
        '
        Me.Tb2pieux.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnHA, Me.RbtnTS, Me.BtnHlpOnglet1, Me.GroupBox4, Me.GbMandrin, Me.GbAncrageTirant})
        Me.Tb2pieux.Text = "Semelle sur 2 pieux"
        '
        'RbtnHA
        '
        Me.RbtnHA.Location = New System.Drawing.Point(12, 10)
        Me.RbtnHA.Size = New System.Drawing.Size(240, 20)
        Me.RbtnHA.Text = "Armatures HA (haute adhérence)"
        '
        'RbtnTS
        '
        Me.RbtnTS.Location = New System.Drawing.Point(260, 10)
        Me.RbtnTS.Size = New System.Drawing.Size(200, 20)
        Me.RbtnTS.Text = "Treillis soudés"
        '
        'BtnHlpOnglet1
        '
        Me.BtnHlpOnglet1.Location = New System.Drawing.Point(700, 8)
        Me.BtnHlpOnglet1.Size = New System.Drawing.Size(24, 23)
        Me.BtnHlpOnglet1.Text = "?"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnEquerre, Me.RbtnLong135, Me.RbtnLong120, Me.RbtnNormal, Me.BtnCrochetArmPrincip, Me.PbCrochet})
        Me.GroupBox4.Location = New System.Drawing.Point(8, 38)
        Me.GroupBox4.Size = New System.Drawing.Size(420, 150)
        Me.GroupBox4.Text = "Crochet des armatures principales"
        '
        'RbtnEquerre
        '
        Me.RbtnEquerre.Location = New System.Drawing.Point(12, 22)
        Me.RbtnEquerre.Size = New System.Drawing.Size(250, 20)
        Me.RbtnEquerre.Text = "Retour d'équerre à 90° vers l'intérieur"
        '
        'RbtnLong135
        '
        Me.RbtnLong135.Location = New System.Drawing.Point(12, 46)
        Me.RbtnLong135.Size = New System.Drawing.Size(250, 20)
        Me.RbtnLong135.Text = "Crochet à 135° vers l'extérieur"
        '
        'RbtnLong120
        '
        Me.RbtnLong120.Location = New System.Drawing.Point(12, 70)
        Me.RbtnLong120.Size = New System.Drawing.Size(250, 20)
        Me.RbtnLong120.Text = "Crochet à 120° vers l'extérieur"
        '
        'RbtnNormal
        '
        Me.RbtnNormal.Location = New System.Drawing.Point(12, 94)
        Me.RbtnNormal.Size = New System.Drawing.Size(250, 20)
        Me.RbtnNormal.Text = "Normal mais rallongé (180°)"
        '
        'BtnCrochetArmPrincip
        '
        Me.BtnCrochetArmPrincip.Location = New System.Drawing.Point(12, 118)
        Me.BtnCrochetArmPrincip.Size = New System.Drawing.Size(24, 23)
        Me.BtnCrochetArmPrincip.Text = "?"
        '
        'PbCrochet
        '
        Me.PbCrochet.Location = New System.Drawing.Point(270, 18)
        Me.PbCrochet.Size = New System.Drawing.Size(140, 120)
        Me.PbCrochet.Image = Global.Semelle_BA_sur_pieux_EC2.My.Resources.Resources.angle135
        Me.PbCrochet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbCrochet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'GbMandrin
        '
        Me.GbMandrin.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnMandrinDiamNormal, Me.RbtnMandrinDiamMini, Me.RbtnMandrinRenard, Me.RbtnMandrinRenardComplete, Me.BtnHlpMandrinArmPrincip})
        Me.GbMandrin.Location = New System.Drawing.Point(8, 194)
        Me.GbMandrin.Size = New System.Drawing.Size(420, 150)
        Me.GbMandrin.Text = "Mandrin de cintrage des armatures principales"
        '
        'RbtnMandrinDiamNormal
        '
        Me.RbtnMandrinDiamNormal.Location = New System.Drawing.Point(12, 22)
        Me.RbtnMandrinDiamNormal.Size = New System.Drawing.Size(390, 20)
        Me.RbtnMandrinDiamNormal.Text = "Rapport dm/Ø du tableau des mandrins"
        '
        'RbtnMandrinDiamMini
        '
        Me.RbtnMandrinDiamMini.Location = New System.Drawing.Point(12, 46)
        Me.RbtnMandrinDiamMini.Size = New System.Drawing.Size(390, 20)
        Me.RbtnMandrinDiamMini.Text = "Mandrin de 4Ø (Ø < 20 mm) ou 7Ø (Ø ≥ 20 mm)"
        '
        'RbtnMandrinRenard
        '
        Me.RbtnMandrinRenard.Location = New System.Drawing.Point(12, 70)
        Me.RbtnMandrinRenard.Size = New System.Drawing.Size(390, 20)
        Me.RbtnMandrinRenard.Text = "Valeurs commerciales réelles (≥ 10Ø)"
        '
        'RbtnMandrinRenardComplete
        '
        Me.RbtnMandrinRenardComplete.Location = New System.Drawing.Point(12, 94)
        Me.RbtnMandrinRenardComplete.Size = New System.Drawing.Size(390, 20)
        Me.RbtnMandrinRenardComplete.Text = "Valeurs commerciales réelles, gamme complète"
        '
        'BtnHlpMandrinArmPrincip
        '
        Me.BtnHlpMandrinArmPrincip.Location = New System.Drawing.Point(12, 118)
        Me.BtnHlpMandrinArmPrincip.Size = New System.Drawing.Size(24, 23)
        Me.BtnHlpMandrinArmPrincip.Text = "?"
        '
        'GbAncrageTirant
        '
        Me.GbAncrageTirant.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnAncragePieuNuPieu, Me.RbtnAncragePieuMilieuPieu, Me.PbAncrage, Me.ChkbAncrageTirantCadre})
        Me.GbAncrageTirant.Location = New System.Drawing.Point(436, 38)
        Me.GbAncrageTirant.Size = New System.Drawing.Size(300, 306)
        Me.GbAncrageTirant.Text = "Ancrage des armatures dans le pieu"
        '
        'RbtnAncragePieuNuPieu
        '
        Me.RbtnAncragePieuNuPieu.Location = New System.Drawing.Point(12, 22)
        Me.RbtnAncragePieuNuPieu.Size = New System.Drawing.Size(280, 20)
        Me.RbtnAncragePieuNuPieu.Text = "Ancrage à partir du nu du pieu"
        '
        'RbtnAncragePieuMilieuPieu
        '
        Me.RbtnAncragePieuMilieuPieu.Location = New System.Drawing.Point(12, 46)
        Me.RbtnAncragePieuMilieuPieu.Size = New System.Drawing.Size(280, 20)
        Me.RbtnAncragePieuMilieuPieu.Text = "Ancrage à partir du milieu du pieu"
        '
        'PbAncrage
        '
        Me.PbAncrage.Location = New System.Drawing.Point(12, 72)
        Me.PbAncrage.Size = New System.Drawing.Size(276, 180)
        Me.PbAncrage.Image = Global.Semelle_BA_sur_pieux_EC2.My.Resources.Resources.Ancrage_total
        Me.PbAncrage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbAncrage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'ChkbAncrageTirantCadre
        '
        Me.ChkbAncrageTirantCadre.Location = New System.Drawing.Point(12, 262)
        Me.ChkbAncrageTirantCadre.Size = New System.Drawing.Size(280, 34)
        Me.ChkbAncrageTirantCadre.Text = "Cadres dans la tête de pieu dus au tirant de la semelle"
        '
        'TbTransversal
        '
        Me.TbTransversal.Controls.AddRange(New System.Windows.Forms.Control() {Me.GbArmaInterET, Me.Label5, Me.NudSt_Val, Me.Label7, Me.NudStMax_Val, Me.Label34, Me.CbCadreDiamMini, Me.GroupBox6})
        Me.TbTransversal.Text = "Armatures transversales"
        '
        'GbArmaInterET
        '
        Me.GbArmaInterET.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnModEpingle, Me.RbtnModEtrier, Me.RbtnCadreTr})
        Me.GbArmaInterET.Location = New System.Drawing.Point(8, 8)
        Me.GbArmaInterET.Size = New System.Drawing.Size(420, 100)
        Me.GbArmaInterET.Text = "Modèle des armatures d'effort tranchant"
        '
        'RbtnModEpingle
        '
        Me.RbtnModEpingle.Location = New System.Drawing.Point(12, 22)
        Me.RbtnModEpingle.Size = New System.Drawing.Size(300, 20)
        Me.RbtnModEpingle.Text = "Épingles"
        '
        'RbtnModEtrier
        '
        Me.RbtnModEtrier.Location = New System.Drawing.Point(12, 46)
        Me.RbtnModEtrier.Size = New System.Drawing.Size(300, 20)
        Me.RbtnModEtrier.Text = "Étriers"
        '
        'RbtnCadreTr
        '
        Me.RbtnCadreTr.Location = New System.Drawing.Point(12, 70)
        Me.RbtnCadreTr.Size = New System.Drawing.Size(300, 20)
        Me.RbtnCadreTr.Text = "Cadres"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 124)
        Me.Label5.Size = New System.Drawing.Size(260, 16)
        Me.Label5.Text = "Espacement mini entre cadres (cm) :"
        '
        'NudSt_Val
        '
        Me.NudSt_Val.Location = New System.Drawing.Point(280, 121)
        Me.NudSt_Val.Size = New System.Drawing.Size(60, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 152)
        Me.Label7.Size = New System.Drawing.Size(260, 16)
        Me.Label7.Text = "Espacement maxi entre cadres (cm) :"
        '
        'NudStMax_Val
        '
        Me.NudStMax_Val.Location = New System.Drawing.Point(280, 149)
        Me.NudStMax_Val.Size = New System.Drawing.Size(60, 20)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(12, 180)
        Me.Label34.Size = New System.Drawing.Size(260, 16)
        Me.Label34.Text = "Diamètre mini des cadres :"
        '
        'CbCadreDiamMini
        '
        Me.CbCadreDiamMini.Location = New System.Drawing.Point(280, 177)
        Me.CbCadreDiamMini.Size = New System.Drawing.Size(150, 21)
        Me.CbCadreDiamMini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCadreDiamMini.Items.AddRange(New Object() {"Ølong / 3", "Ølong / 2", "Ølong / 10"})
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbtnMandrinT_Formulaire, Me.RbtnMandrinT_Art8_5, Me.BtnHlpMandrinArmatureTransversale})
        Me.GroupBox6.Location = New System.Drawing.Point(8, 212)
        Me.GroupBox6.Size = New System.Drawing.Size(420, 80)
        Me.GroupBox6.Text = "Mandrin de cintrage des armatures transversales"
        '
        'RbtnMandrinT_Formulaire
        '
        Me.RbtnMandrinT_Formulaire.Location = New System.Drawing.Point(12, 22)
        Me.RbtnMandrinT_Formulaire.Size = New System.Drawing.Size(360, 20)
        Me.RbtnMandrinT_Formulaire.Text = "Mandrin du tableau des mandrins (formulaire)"
        '
        'RbtnMandrinT_Art8_5
        '
        Me.RbtnMandrinT_Art8_5.Location = New System.Drawing.Point(12, 46)
        Me.RbtnMandrinT_Art8_5.Size = New System.Drawing.Size(360, 20)
        Me.RbtnMandrinT_Art8_5.Text = "Mandrin de 5Ø"
        '
        'BtnHlpMandrinArmatureTransversale
        '
        Me.BtnHlpMandrinArmatureTransversale.Location = New System.Drawing.Point(385, 20)
        Me.BtnHlpMandrinArmatureTransversale.Size = New System.Drawing.Size(24, 23)
        Me.BtnHlpMandrinArmatureTransversale.Text = "?"
        '
        'TbStockTS
        '
        Me.TbStockTS.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label25, Me.ChkST10, Me.ChkST20, Me.ChkST25, Me.ChkST30, Me.ChkST35, Me.ChkST50, Me.ChkST60, Me.ChkST15C, Me.ChkST25C, Me.ChkST25CS, Me.ChkST40C, Me.ChkST50C, Me.ChkST65C})
        Me.TbStockTS.Text = "Treillis soudés"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 14)
        Me.Label25.Size = New System.Drawing.Size(500, 16)
        Me.Label25.Text = "Treillis soudés utilisés :"
        '
        'ChkST10
        '
        Me.ChkST10.Location = New System.Drawing.Point(12, 36)
        Me.ChkST10.Size = New System.Drawing.Size(76, 20)
        Me.ChkST10.Text = "ST10"
        '
        'ChkST20
        '
        Me.ChkST20.Location = New System.Drawing.Point(92, 36)
        Me.ChkST20.Size = New System.Drawing.Size(76, 20)
        Me.ChkST20.Text = "ST20"
        '
        'ChkST25
        '
        Me.ChkST25.Location = New System.Drawing.Point(172, 36)
        Me.ChkST25.Size = New System.Drawing.Size(76, 20)
        Me.ChkST25.Text = "ST25"
        '
        'ChkST30
        '
        Me.ChkST30.Location = New System.Drawing.Point(252, 36)
        Me.ChkST30.Size = New System.Drawing.Size(76, 20)
        Me.ChkST30.Text = "ST30"
        '
        'ChkST35
        '
        Me.ChkST35.Location = New System.Drawing.Point(332, 36)
        Me.ChkST35.Size = New System.Drawing.Size(76, 20)
        Me.ChkST35.Text = "ST35"
        '
        'ChkST50
        '
        Me.ChkST50.Location = New System.Drawing.Point(412, 36)
        Me.ChkST50.Size = New System.Drawing.Size(76, 20)
        Me.ChkST50.Text = "ST50"
        '
        'ChkST60
        '
        Me.ChkST60.Location = New System.Drawing.Point(492, 36)
        Me.ChkST60.Size = New System.Drawing.Size(76, 20)
        Me.ChkST60.Text = "ST60"
        '
        'ChkST15C
        '
        Me.ChkST15C.Location = New System.Drawing.Point(12, 62)
        Me.ChkST15C.Size = New System.Drawing.Size(76, 20)
        Me.ChkST15C.Text = "ST15C"
        '
        'ChkST25C
        '
        Me.ChkST25C.Location = New System.Drawing.Point(92, 62)
        Me.ChkST25C.Size = New System.Drawing.Size(76, 20)
        Me.ChkST25C.Text = "ST25C"
        '
        'ChkST25CS
        '
        Me.ChkST25CS.Location = New System.Drawing.Point(172, 62)
        Me.ChkST25CS.Size = New System.Drawing.Size(76, 20)
        Me.ChkST25CS.Text = "ST25CS"
        '
        'ChkST40C
        '
        Me.ChkST40C.Location = New System.Drawing.Point(252, 62)
        Me.ChkST40C.Size = New System.Drawing.Size(76, 20)
        Me.ChkST40C.Text = "ST40C"
        '
        'ChkST50C
        '
        Me.ChkST50C.Location = New System.Drawing.Point(332, 62)
        Me.ChkST50C.Size = New System.Drawing.Size(76, 20)
        Me.ChkST50C.Text = "ST50C"
        '
        'ChkST65C
        '
        Me.ChkST65C.Location = New System.Drawing.Point(412, 62)
        Me.ChkST65C.Size = New System.Drawing.Size(76, 20)
        Me.ChkST65C.Text = "ST65C"
        '
        'TbAttentes
        '
        Me.TbAttentes.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkbAttentesPieu, Me.GbAttentesPieu, Me.ChkbAttentesPoteau, Me.GbAttentesPoteau})
        Me.TbAttentes.Text = "Attentes"
        '
        'ChkbAttentesPieu
        '
        Me.ChkbAttentesPieu.Location = New System.Drawing.Point(8, 10)
        Me.ChkbAttentesPieu.Size = New System.Drawing.Size(300, 20)
        Me.ChkbAttentesPieu.Text = "Attentes dans le pieu"
        '
        'GbAttentesPieu
        '
        Me.GbAttentesPieu.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.CbPieuDiam, Me.Label4, Me.TxtPieuNbBarres, Me.ChkbPieuBarreCrosse, Me.LblPieuCrosse, Me.TxtPieuCrosseRetourDroit, Me.LblPieuCrosseCm})
        Me.GbAttentesPieu.Location = New System.Drawing.Point(8, 36)
        Me.GbAttentesPieu.Size = New System.Drawing.Size(340, 140)
        Me.GbAttentesPieu.Text = "Attentes dans le pieu"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Size = New System.Drawing.Size(130, 16)
        Me.Label3.Text = "Diamètre :"
        '
        'CbPieuDiam
        '
        Me.CbPieuDiam.Location = New System.Drawing.Point(150, 22)
        Me.CbPieuDiam.Size = New System.Drawing.Size(80, 21)
        Me.CbPieuDiam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPieuDiam.Items.AddRange(New Object() {"HA 8", "HA 10", "HA 12", "HA 14", "HA 16", "HA 20", "HA 25", "HA 32", "HA 40"})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 52)
        Me.Label4.Size = New System.Drawing.Size(130, 16)
        Me.Label4.Text = "Nombre de barres :"
        '
        'TxtPieuNbBarres
        '
        Me.TxtPieuNbBarres.Location = New System.Drawing.Point(150, 49)
        Me.TxtPieuNbBarres.Size = New System.Drawing.Size(50, 20)
        '
        'ChkbPieuBarreCrosse
        '
        Me.ChkbPieuBarreCrosse.Location = New System.Drawing.Point(12, 78)
        Me.ChkbPieuBarreCrosse.Size = New System.Drawing.Size(250, 20)
        Me.ChkbPieuBarreCrosse.Text = "Barres avec crosse"
        '
        'LblPieuCrosse
        '
        Me.LblPieuCrosse.Location = New System.Drawing.Point(12, 106)
        Me.LblPieuCrosse.Size = New System.Drawing.Size(130, 16)
        Me.LblPieuCrosse.Text = "Retour droit :"
        Me.LblPieuCrosse.Visible = False
        '
        'TxtPieuCrosseRetourDroit
        '
        Me.TxtPieuCrosseRetourDroit.Location = New System.Drawing.Point(150, 103)
        Me.TxtPieuCrosseRetourDroit.Size = New System.Drawing.Size(50, 20)
        Me.TxtPieuCrosseRetourDroit.Visible = False
        '
        'LblPieuCrosseCm
        '
        Me.LblPieuCrosseCm.Location = New System.Drawing.Point(205, 106)
        Me.LblPieuCrosseCm.Size = New System.Drawing.Size(30, 16)
        Me.LblPieuCrosseCm.Text = "cm"
        Me.LblPieuCrosseCm.Visible = False
        '
        'ChkbAttentesPoteau
        '
        Me.ChkbAttentesPoteau.Location = New System.Drawing.Point(360, 10)
        Me.ChkbAttentesPoteau.Size = New System.Drawing.Size(300, 20)
        Me.ChkbAttentesPoteau.Text = "Attentes du poteau"
        '
        'GbAttentesPoteau
        '
        Me.GbAttentesPoteau.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label10, Me.CbPoteauDiam, Me.Label9, Me.TxtPoteauNbBarres, Me.ChkbPoteauBarreCrosse, Me.LblPoteauCrosse, Me.TxtPoteauCrosseRetourDroit, Me.LblPoteauCrosseCm})
        Me.GbAttentesPoteau.Location = New System.Drawing.Point(360, 36)
        Me.GbAttentesPoteau.Size = New System.Drawing.Size(340, 140)
        Me.GbAttentesPoteau.Text = "Attentes du poteau"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 25)
        Me.Label10.Size = New System.Drawing.Size(130, 16)
        Me.Label10.Text = "Diamètre :"
        '
        'CbPoteauDiam
        '
        Me.CbPoteauDiam.Location = New System.Drawing.Point(150, 22)
        Me.CbPoteauDiam.Size = New System.Drawing.Size(80, 21)
        Me.CbPoteauDiam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPoteauDiam.Items.AddRange(New Object() {"HA 8", "HA 10", "HA 12", "HA 14", "HA 16", "HA 20", "HA 25", "HA 32", "HA 40"})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 52)
        Me.Label9.Size = New System.Drawing.Size(130, 16)
        Me.Label9.Text = "Nombre de barres :"
        '
        'TxtPoteauNbBarres
        '
        Me.TxtPoteauNbBarres.Location = New System.Drawing.Point(150, 49)
        Me.TxtPoteauNbBarres.Size = New System.Drawing.Size(50, 20)
        '
        'ChkbPoteauBarreCrosse
        '
        Me.ChkbPoteauBarreCrosse.Location = New System.Drawing.Point(12, 78)
        Me.ChkbPoteauBarreCrosse.Size = New System.Drawing.Size(250, 20)
        Me.ChkbPoteauBarreCrosse.Text = "Barres avec crosse"
        '
        'LblPoteauCrosse
        '
        Me.LblPoteauCrosse.Location = New System.Drawing.Point(12, 106)
        Me.LblPoteauCrosse.Size = New System.Drawing.Size(130, 16)
        Me.LblPoteauCrosse.Text = "Retour droit :"
        Me.LblPoteauCrosse.Visible = False
        '
        'TxtPoteauCrosseRetourDroit
        '
        Me.TxtPoteauCrosseRetourDroit.Location = New System.Drawing.Point(150, 103)
        Me.TxtPoteauCrosseRetourDroit.Size = New System.Drawing.Size(50, 20)
        Me.TxtPoteauCrosseRetourDroit.Visible = False
        '
        'LblPoteauCrosseCm
        '
        Me.LblPoteauCrosseCm.Location = New System.Drawing.Point(205, 106)
        Me.LblPoteauCrosseCm.Size = New System.Drawing.Size(30, 16)
        Me.LblPoteauCrosseCm.Text = "cm"
        Me.LblPoteauCrosseCm.Visible = False
        '
        'TbImpose
        '
        Me.TbImpose.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkBxCentral, Me.lblArmaLDiam, Me.CBoxArmaL, Me.ChkBxTransversal, Me.lblTrans, Me.CBoxTransversal})
        Me.TbImpose.Text = "Ferraillage imposé"
        '
        'ChkBxCentral
        '
        Me.ChkBxCentral.Location = New System.Drawing.Point(12, 12)
        Me.ChkBxCentral.Size = New System.Drawing.Size(400, 20)
        Me.ChkBxCentral.Text = "Diamètre imposé des armatures principales"
        '
        'lblArmaLDiam
        '
        Me.lblArmaLDiam.Location = New System.Drawing.Point(30, 40)
        Me.lblArmaLDiam.Size = New System.Drawing.Size(110, 16)
        Me.lblArmaLDiam.Text = "Diamètre :"
        Me.lblArmaLDiam.Visible = False
        '
        'CBoxArmaL
        '
        Me.CBoxArmaL.Location = New System.Drawing.Point(150, 37)
        Me.CBoxArmaL.Size = New System.Drawing.Size(80, 21)
        Me.CBoxArmaL.Visible = False
        Me.CBoxArmaL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxArmaL.Items.AddRange(New Object() {"HA 8", "HA 10", "HA 12", "HA 14", "HA 16", "HA 20", "HA 25", "HA 32", "HA 40"})
        '
        'ChkBxTransversal
        '
        Me.ChkBxTransversal.Location = New System.Drawing.Point(12, 72)
        Me.ChkBxTransversal.Size = New System.Drawing.Size(400, 20)
        Me.ChkBxTransversal.Text = "Diamètre imposé des armatures d'effort tranchant"
        '
        'lblTrans
        '
        Me.lblTrans.Location = New System.Drawing.Point(30, 100)
        Me.lblTrans.Size = New System.Drawing.Size(110, 16)
        Me.lblTrans.Text = "Diamètre :"
        Me.lblTrans.Visible = False
        '
        'CBoxTransversal
        '
        Me.CBoxTransversal.Location = New System.Drawing.Point(150, 97)
        Me.CBoxTransversal.Size = New System.Drawing.Size(80, 21)
        Me.CBoxTransversal.Visible = False
        Me.CBoxTransversal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxTransversal.Items.AddRange(New Object() {"HA 6", "HA 8", "HA 10", "HA 12", "HA 14", "HA 16", "HA 20", "HA 25"})
        '
        'GbCaractéristiqueQuadrillageHA
        '
        Me.GbCaractéristiqueQuadrillageHA.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label11, Me.TxtEspMax, Me.Label12, Me.TxtEspmin, Me.BtnHlpEspacement})
        Me.GbCaractéristiqueQuadrillageHA.Location = New System.Drawing.Point(12, 452)
        Me.GbCaractéristiqueQuadrillageHA.Size = New System.Drawing.Size(420, 80)
        Me.GbCaractéristiqueQuadrillageHA.Text = "Caractéristiques du quadrillage HA"
        Me.GbCaractéristiqueQuadrillageHA.Visible = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 24)
        Me.Label11.Size = New System.Drawing.Size(260, 16)
        Me.Label11.Text = "Espacement maxi entre barres (cm) :"
        '
        'TxtEspMax
        '
        Me.TxtEspMax.Location = New System.Drawing.Point(280, 21)
        Me.TxtEspMax.Size = New System.Drawing.Size(50, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 52)
        Me.Label12.Size = New System.Drawing.Size(260, 16)
        Me.Label12.Text = "Espacement mini entre barres (cm) :"
        '
        'TxtEspmin
        '
        Me.TxtEspmin.Location = New System.Drawing.Point(280, 49)
        Me.TxtEspmin.Size = New System.Drawing.Size(50, 20)
        '
        'BtnHlpEspacement
        '
        Me.BtnHlpEspacement.Location = New System.Drawing.Point(350, 20)
        Me.BtnHlpEspacement.Size = New System.Drawing.Size(24, 23)
        Me.BtnHlpEspacement.Text = "?"
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(602, 505)
        Me.BtnOK.Size = New System.Drawing.Size(75, 25)
        Me.BtnOK.Text = "OK"
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.Location = New System.Drawing.Point(693, 505)
        Me.BtnAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.BtnAnnuler.Text = "Annuler"
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'frmFerraillage
        '
        Me.ClientSize = New System.Drawing.Size(780, 542)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TC1, Me.GbCaractéristiqueQuadrillageHA, Me.BtnOK, Me.BtnAnnuler})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ferraillage"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TC1 As System.Windows.Forms.TabControl
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents TbImpose As System.Windows.Forms.TabPage
    Friend WithEvents NudArmaL As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblArmaLNb As System.Windows.Forms.Label
    Friend WithEvents ChkBxTransversal As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxTransversal As System.Windows.Forms.ComboBox
    Friend WithEvents lblTrans As System.Windows.Forms.Label
    Friend WithEvents CBoxArmaL As System.Windows.Forms.ComboBox
    Friend WithEvents lblArmaLDiam As System.Windows.Forms.Label
    Friend WithEvents ChkBxCentral As System.Windows.Forms.CheckBox
    Friend WithEvents TbStockHA As System.Windows.Forms.TabPage
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents TxtC40 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC32 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents TxtT40 As System.Windows.Forms.TextBox
    Friend WithEvents TxtT32 As System.Windows.Forms.TextBox
    Friend WithEvents TxtT25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TbStockTS As System.Windows.Forms.TabPage
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtST65CLa As System.Windows.Forms.TextBox
    Friend WithEvents txtST50CLa As System.Windows.Forms.TextBox
    Friend WithEvents txtST40CLa As System.Windows.Forms.TextBox
    Friend WithEvents txtST25CsLa As System.Windows.Forms.TextBox
    Friend WithEvents txtST25CLa As System.Windows.Forms.TextBox
    Friend WithEvents txtST15CLa As System.Windows.Forms.TextBox
    Friend WithEvents txtST65CL As System.Windows.Forms.TextBox
    Friend WithEvents txtST50CL As System.Windows.Forms.TextBox
    Friend WithEvents txtST40CL As System.Windows.Forms.TextBox
    Friend WithEvents txtST25CsL As System.Windows.Forms.TextBox
    Friend WithEvents txtST25CL As System.Windows.Forms.TextBox
    Friend WithEvents txtST15CL As System.Windows.Forms.TextBox
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents txtST60la As System.Windows.Forms.TextBox
    Friend WithEvents txtST50la As System.Windows.Forms.TextBox
    Friend WithEvents txtST35la As System.Windows.Forms.TextBox
    Friend WithEvents txtST30la As System.Windows.Forms.TextBox
    Friend WithEvents txtST25la As System.Windows.Forms.TextBox
    Friend WithEvents txtST20la As System.Windows.Forms.TextBox
    Friend WithEvents txtST10la As System.Windows.Forms.TextBox
    Friend WithEvents txtST60L As System.Windows.Forms.TextBox
    Friend WithEvents txtST50L As System.Windows.Forms.TextBox
    Friend WithEvents txtST35L As System.Windows.Forms.TextBox
    Friend WithEvents txtST30L As System.Windows.Forms.TextBox
    Friend WithEvents txtST25L As System.Windows.Forms.TextBox
    Friend WithEvents txtST20L As System.Windows.Forms.TextBox
    Friend WithEvents txtST10L As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ChkST40C As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST50C As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST65C As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST15C As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST25C As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST25CS As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtST60DmT As System.Windows.Forms.TextBox
    Friend WithEvents txtST50DmT As System.Windows.Forms.TextBox
    Friend WithEvents txtST35DmT As System.Windows.Forms.TextBox
    Friend WithEvents txtST30DmT As System.Windows.Forms.TextBox
    Friend WithEvents txtST25DmT As System.Windows.Forms.TextBox
    Friend WithEvents txtST20DmT As System.Windows.Forms.TextBox
    Friend WithEvents txtST10DmT As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtST60DmL As System.Windows.Forms.TextBox
    Friend WithEvents txtST50DmL As System.Windows.Forms.TextBox
    Friend WithEvents txtST35DmL As System.Windows.Forms.TextBox
    Friend WithEvents txtST30DmL As System.Windows.Forms.TextBox
    Friend WithEvents txtST25DmL As System.Windows.Forms.TextBox
    Friend WithEvents txtST20DmL As System.Windows.Forms.TextBox
    Friend WithEvents txtST10DmL As System.Windows.Forms.TextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents ChkST60 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST30 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST35 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST50 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST10 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST20 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkST25 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Tb1pieu As System.Windows.Forms.TabPage
    Friend WithEvents ChkT25 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT20 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT14 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT16 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT6 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT8 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkT10 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL25 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL32 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL40 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL20 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL14 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL16 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL6 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL8 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkL10 As System.Windows.Forms.CheckBox
    Friend WithEvents Gb1PieuCadreEclisse As System.Windows.Forms.GroupBox
    Friend WithEvents PbCage As System.Windows.Forms.PictureBox
    Friend WithEvents NudRenfortY As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudRenfortX As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkbCage1PieuEpingle As System.Windows.Forms.CheckBox
    Friend WithEvents RbtnCage1PieuRenfortY As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnCage1PieuRenfortX As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnCage1PieuBasique As System.Windows.Forms.RadioButton
    Friend WithEvents NudRenfortXY_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRenfortcoteY As System.Windows.Forms.Label
    Friend WithEvents NudRenfortXY_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents RbtnCage1PieuRenfortXY As System.Windows.Forms.RadioButton
    Friend WithEvents txtStMaxCadreEclat As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStminCadreEclat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Gb1PieuModeleArmatures As System.Windows.Forms.GroupBox
    Friend WithEvents PbCadre_demiCadre As System.Windows.Forms.PictureBox
    Friend WithEvents Rbtn1PieuCadre As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn1Pieu2DemiPanier As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn1PieuCadreEclisse As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn1PieuDemiPanierInf As System.Windows.Forms.RadioButton
    Friend WithEvents TbAttentes As System.Windows.Forms.TabPage
    Friend WithEvents GbAttentesPoteau As System.Windows.Forms.GroupBox
    Friend WithEvents LblPoteauCrosseCm As System.Windows.Forms.Label
    Friend WithEvents TxtPoteauCrosseRetourDroit As System.Windows.Forms.TextBox
    Friend WithEvents LblPoteauCrosse As System.Windows.Forms.Label
    Friend WithEvents ChkbPoteauBarreCrosse As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPoteauNbBarres As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CbPoteauDiam As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GbAttentesPieu As System.Windows.Forms.GroupBox
    Friend WithEvents LblPieuCrosseCm As System.Windows.Forms.Label
    Friend WithEvents TxtPieuCrosseRetourDroit As System.Windows.Forms.TextBox
    Friend WithEvents LblPieuCrosse As System.Windows.Forms.Label
    Friend WithEvents ChkbPieuBarreCrosse As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPieuNbBarres As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbPieuDiam As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkbAttentesPoteau As System.Windows.Forms.CheckBox
    Friend WithEvents ChkbAttentesPieu As System.Windows.Forms.CheckBox
    Friend WithEvents TbTransversal As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnMandrinT_Art8_5 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMandrinT_Formulaire As System.Windows.Forms.RadioButton
    Friend WithEvents GbArmaInterET As System.Windows.Forms.GroupBox
    Friend WithEvents pbCadreTr As System.Windows.Forms.PictureBox
    Friend WithEvents RbtnCadreTr As System.Windows.Forms.RadioButton
    Friend WithEvents PbEtrier As System.Windows.Forms.PictureBox
    Friend WithEvents PbEpingle As System.Windows.Forms.PictureBox
    Friend WithEvents RbtnModEtrier As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnModEpingle As System.Windows.Forms.RadioButton
    Friend WithEvents NudSt_Val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NudStMax_Val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Tb2pieux As System.Windows.Forms.TabPage
    Friend WithEvents GbCaractéristiqueQuadrillageHA As System.Windows.Forms.GroupBox
    Friend WithEvents TxtEspmin As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RbtnHA As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnTS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PbCrochet As System.Windows.Forms.PictureBox
    Friend WithEvents RbtnNormal As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnLong120 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnLong135 As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnEquerre As System.Windows.Forms.RadioButton
    Friend WithEvents GbMandrin As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnMandrinRenardComplete As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMandrinRenard As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMandrinDiamMini As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMandrinDiamNormal As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lblcm As System.Windows.Forms.Label
    Friend WithEvents TxtEspMax As System.Windows.Forms.TextBox
    Friend WithEvents BtnCrochetArmPrincip As System.Windows.Forms.Button
    Friend WithEvents BtnHlpMandrinArmPrincip As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents CbCadreDiamMini As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GbAncrageTirant As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnAncragePieuMilieuPieu As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnAncragePieuNuPieu As System.Windows.Forms.RadioButton
    Friend WithEvents PbAncrage As System.Windows.Forms.PictureBox
    Friend WithEvents BtnHlpEspacement As System.Windows.Forms.Button
    Friend WithEvents BtnHlpOnglet1 As System.Windows.Forms.Button
    Friend WithEvents BtnHlpMandrinArmatureTransversale As System.Windows.Forms.Button
    Friend WithEvents ChkbAncrageTirantCadre As System.Windows.Forms.CheckBox
End Class
