<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeom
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txtnsem = New System.Windows.Forms.TextBox()
        Me.Txtnom = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GbTypeSemelle = New System.Windows.Forms.GroupBox()
        Me.Rbtn2barrette = New System.Windows.Forms.RadioButton()
        Me.Rbtn4pieu = New System.Windows.Forms.RadioButton()
        Me.Rbtn2pieu = New System.Windows.Forms.RadioButton()
        Me.Rbtn1pieu = New System.Windows.Forms.RadioButton()
        Me.Pb1 = New System.Windows.Forms.PictureBox()
        Me.GBsemelle = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSBx = New System.Windows.Forms.TextBox()
        Me.TxtSBy = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSh = New System.Windows.Forms.TextBox()
        Me.GBpoteau = New System.Windows.Forms.GroupBox()
        Me.lblPoteauby_m = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GbPoteauGeometrie = New System.Windows.Forms.GroupBox()
        Me.RbtnRectangulaire = New System.Windows.Forms.RadioButton()
        Me.RbtnCarre = New System.Windows.Forms.RadioButton()
        Me.RbtnCirculaire = New System.Windows.Forms.RadioButton()
        Me.ChkbPoteauCentre = New System.Windows.Forms.CheckBox()
        Me.lblPoteaubx = New System.Windows.Forms.Label()
        Me.TxtPx = New System.Windows.Forms.TextBox()
        Me.lblPoteauby = New System.Windows.Forms.Label()
        Me.TxtPy = New System.Windows.Forms.TextBox()
        Me.GBbarrette = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtBardx = New System.Windows.Forms.TextBox()
        Me.TxtBardy = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtBarL = New System.Windows.Forms.TextBox()
        Me.GBpieux = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblDistancePieuSuivantX_m = New System.Windows.Forms.Label()
        Me.lblDistancePieuSuivantY_m = New System.Windows.Forms.Label()
        Me.lblDistancePieuSuivantX = New System.Windows.Forms.Label()
        Me.TxtLpieuX = New System.Windows.Forms.TextBox()
        Me.TxtLpieuY = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDiamPieu = New System.Windows.Forms.TextBox()
        Me.BtnAnnuler = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GbTypeSemelle.SuspendLayout()
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBsemelle.SuspendLayout()
        Me.GBpoteau.SuspendLayout()
        Me.GbPoteauGeometrie.SuspendLayout()
        Me.GBbarrette.SuspendLayout()
        Me.GBpieux.SuspendLayout()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Identification de la semelle :"
        '
        'Txtnsem
        '
        Me.Txtnsem.Location = New System.Drawing.Point(564, 16)
        Me.Txtnsem.Name = "Txtnsem"
        Me.Txtnsem.Size = New System.Drawing.Size(59, 20)
        Me.Txtnsem.TabIndex = 24
        '
        'Txtnom
        '
        Me.Txtnom.Location = New System.Drawing.Point(155, 16)
        Me.Txtnom.Name = "Txtnom"
        Me.Txtnom.Size = New System.Drawing.Size(216, 20)
        Me.Txtnom.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(393, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "  Nombre de semelles identiques :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GbTypeSemelle
        '
        Me.GbTypeSemelle.Controls.Add(Me.Rbtn2barrette)
        Me.GbTypeSemelle.Controls.Add(Me.Rbtn4pieu)
        Me.GbTypeSemelle.Controls.Add(Me.Rbtn2pieu)
        Me.GbTypeSemelle.Controls.Add(Me.Rbtn1pieu)
        Me.GbTypeSemelle.Location = New System.Drawing.Point(12, 48)
        Me.GbTypeSemelle.Name = "GbTypeSemelle"
        Me.GbTypeSemelle.Size = New System.Drawing.Size(776, 63)
        Me.GbTypeSemelle.TabIndex = 25
        Me.GbTypeSemelle.TabStop = False
        Me.GbTypeSemelle.Text = "Type de semelle :"
        '
        'Rbtn2barrette
        '
        Me.Rbtn2barrette.AutoSize = True
        Me.Rbtn2barrette.Location = New System.Drawing.Point(401, 24)
        Me.Rbtn2barrette.Name = "Rbtn2barrette"
        Me.Rbtn2barrette.Size = New System.Drawing.Size(132, 17)
        Me.Rbtn2barrette.TabIndex = 3
        Me.Rbtn2barrette.Text = "Semelle sur 2 barrettes"
        Me.Rbtn2barrette.Visible = False
        '
        'Rbtn4pieu
        '
        Me.Rbtn4pieu.AutoSize = True
        Me.Rbtn4pieu.Location = New System.Drawing.Point(605, 24)
        Me.Rbtn4pieu.Name = "Rbtn4pieu"
        Me.Rbtn4pieu.Size = New System.Drawing.Size(116, 17)
        Me.Rbtn4pieu.TabIndex = 2
        Me.Rbtn4pieu.Text = "Semelle sur 4 pieux"
        Me.Rbtn4pieu.Visible = False
        '
        'Rbtn2pieu
        '
        Me.Rbtn2pieu.AutoSize = True
        Me.Rbtn2pieu.Location = New System.Drawing.Point(213, 24)
        Me.Rbtn2pieu.Name = "Rbtn2pieu"
        Me.Rbtn2pieu.Size = New System.Drawing.Size(116, 17)
        Me.Rbtn2pieu.TabIndex = 1
        Me.Rbtn2pieu.Text = "Semelle sur 2 pieux"
        '
        'Rbtn1pieu
        '
        Me.Rbtn1pieu.AutoSize = True
        Me.Rbtn1pieu.Location = New System.Drawing.Point(24, 24)
        Me.Rbtn1pieu.Name = "Rbtn1pieu"
        Me.Rbtn1pieu.Size = New System.Drawing.Size(117, 17)
        Me.Rbtn1pieu.TabIndex = 0
        Me.Rbtn1pieu.Text = "Semelle sur un pieu"
        '
        'Pb1
        '
        Me.Pb1.BackColor = System.Drawing.Color.White
        Me.Pb1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pb1.Location = New System.Drawing.Point(652, 132)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(257, 227)
        Me.Pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb1.TabIndex = 26
        Me.Pb1.TabStop = False
        '
        'GBsemelle
        '
        Me.GBsemelle.Controls.Add(Me.Label14)
        Me.GBsemelle.Controls.Add(Me.Label13)
        Me.GBsemelle.Controls.Add(Me.Label11)
        Me.GBsemelle.Controls.Add(Me.Label1)
        Me.GBsemelle.Controls.Add(Me.Label2)
        Me.GBsemelle.Controls.Add(Me.TxtSBx)
        Me.GBsemelle.Controls.Add(Me.TxtSBy)
        Me.GBsemelle.Controls.Add(Me.Label6)
        Me.GBsemelle.Controls.Add(Me.TxtSh)
        Me.GBsemelle.Location = New System.Drawing.Point(12, 132)
        Me.GBsemelle.Name = "GBsemelle"
        Me.GBsemelle.Size = New System.Drawing.Size(610, 94)
        Me.GBsemelle.TabIndex = 34
        Me.GBsemelle.TabStop = False
        Me.GBsemelle.Text = "Dimensions de la semelle :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(224, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "(cm)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(540, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "(cm)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(224, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "(cm)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Longueur de la semelle Bx :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(329, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Largeur de la semelle By :"
        '
        'TxtSBx
        '
        Me.TxtSBx.Location = New System.Drawing.Point(149, 29)
        Me.TxtSBx.Name = "TxtSBx"
        Me.TxtSBx.Size = New System.Drawing.Size(56, 20)
        Me.TxtSBx.TabIndex = 5
        Me.TxtSBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSBy
        '
        Me.TxtSBy.Location = New System.Drawing.Point(465, 29)
        Me.TxtSBy.Name = "TxtSBy"
        Me.TxtSBy.Size = New System.Drawing.Size(56, 20)
        Me.TxtSBy.TabIndex = 6
        Me.TxtSBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Hauteur de la semelle h :"
        '
        'TxtSh
        '
        Me.TxtSh.Location = New System.Drawing.Point(149, 60)
        Me.TxtSh.Name = "TxtSh"
        Me.TxtSh.Size = New System.Drawing.Size(56, 20)
        Me.TxtSh.TabIndex = 7
        Me.TxtSh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GBpoteau
        '
        Me.GBpoteau.Controls.Add(Me.lblPoteauby_m)
        Me.GBpoteau.Controls.Add(Me.Label4)
        Me.GBpoteau.Controls.Add(Me.GbPoteauGeometrie)
        Me.GBpoteau.Controls.Add(Me.ChkbPoteauCentre)
        Me.GBpoteau.Controls.Add(Me.lblPoteaubx)
        Me.GBpoteau.Controls.Add(Me.TxtPx)
        Me.GBpoteau.Controls.Add(Me.lblPoteauby)
        Me.GBpoteau.Controls.Add(Me.TxtPy)
        Me.GBpoteau.Location = New System.Drawing.Point(12, 243)
        Me.GBpoteau.Name = "GBpoteau"
        Me.GBpoteau.Size = New System.Drawing.Size(611, 154)
        Me.GBpoteau.TabIndex = 35
        Me.GBpoteau.TabStop = False
        Me.GBpoteau.Text = "Dimensions du poteau :"
        '
        'lblPoteauby_m
        '
        Me.lblPoteauby_m.AutoSize = True
        Me.lblPoteauby_m.Location = New System.Drawing.Point(476, 121)
        Me.lblPoteauby_m.Name = "lblPoteauby_m"
        Me.lblPoteauby_m.Size = New System.Drawing.Size(27, 13)
        Me.lblPoteauby_m.TabIndex = 21
        Me.lblPoteauby_m.Text = "(cm)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "(cm)"
        '
        'GbPoteauGeometrie
        '
        Me.GbPoteauGeometrie.Controls.Add(Me.RbtnRectangulaire)
        Me.GbPoteauGeometrie.Controls.Add(Me.RbtnCarre)
        Me.GbPoteauGeometrie.Controls.Add(Me.RbtnCirculaire)
        Me.GbPoteauGeometrie.Location = New System.Drawing.Point(6, 42)
        Me.GbPoteauGeometrie.Name = "GbPoteauGeometrie"
        Me.GbPoteauGeometrie.Size = New System.Drawing.Size(599, 50)
        Me.GbPoteauGeometrie.TabIndex = 8
        Me.GbPoteauGeometrie.TabStop = False
        Me.GbPoteauGeometrie.Text = "Modèle de poteau :"
        '
        'RbtnRectangulaire
        '
        Me.RbtnRectangulaire.AutoSize = True
        Me.RbtnRectangulaire.Location = New System.Drawing.Point(154, 23)
        Me.RbtnRectangulaire.Name = "RbtnRectangulaire"
        Me.RbtnRectangulaire.Size = New System.Drawing.Size(123, 17)
        Me.RbtnRectangulaire.TabIndex = 10
        Me.RbtnRectangulaire.TabStop = True
        Me.RbtnRectangulaire.Text = "Poteau rectangulaire"
        Me.RbtnRectangulaire.UseVisualStyleBackColor = True
        '
        'RbtnCarre
        '
        Me.RbtnCarre.AutoSize = True
        Me.RbtnCarre.Location = New System.Drawing.Point(20, 23)
        Me.RbtnCarre.Name = "RbtnCarre"
        Me.RbtnCarre.Size = New System.Drawing.Size(86, 17)
        Me.RbtnCarre.TabIndex = 9
        Me.RbtnCarre.TabStop = True
        Me.RbtnCarre.Text = "Poteau carré"
        Me.RbtnCarre.UseVisualStyleBackColor = True
        '
        'RbtnCirculaire
        '
        Me.RbtnCirculaire.AutoSize = True
        Me.RbtnCirculaire.Location = New System.Drawing.Point(325, 23)
        Me.RbtnCirculaire.Name = "RbtnCirculaire"
        Me.RbtnCirculaire.Size = New System.Drawing.Size(104, 17)
        Me.RbtnCirculaire.TabIndex = 11
        Me.RbtnCirculaire.TabStop = True
        Me.RbtnCirculaire.Text = "Poteau circulaire"
        Me.RbtnCirculaire.UseVisualStyleBackColor = True
        '
        'ChkbPoteauCentre
        '
        Me.ChkbPoteauCentre.AutoCheck = False
        Me.ChkbPoteauCentre.AutoSize = True
        Me.ChkbPoteauCentre.Checked = True
        Me.ChkbPoteauCentre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkbPoteauCentre.Enabled = False
        Me.ChkbPoteauCentre.Location = New System.Drawing.Point(9, 19)
        Me.ChkbPoteauCentre.Name = "ChkbPoteauCentre"
        Me.ChkbPoteauCentre.Size = New System.Drawing.Size(148, 17)
        Me.ChkbPoteauCentre.TabIndex = 14
        Me.ChkbPoteauCentre.Text = "Poteau centré sur semelle"
        Me.ChkbPoteauCentre.UseVisualStyleBackColor = True
        '
        'lblPoteaubx
        '
        Me.lblPoteaubx.AutoSize = True
        Me.lblPoteaubx.Location = New System.Drawing.Point(3, 121)
        Me.lblPoteaubx.Name = "lblPoteaubx"
        Me.lblPoteaubx.Size = New System.Drawing.Size(123, 13)
        Me.lblPoteaubx.TabIndex = 3
        Me.lblPoteaubx.Text = "Longueur du poteau bx :"
        '
        'TxtPx
        '
        Me.TxtPx.Location = New System.Drawing.Point(132, 118)
        Me.TxtPx.Name = "TxtPx"
        Me.TxtPx.Size = New System.Drawing.Size(56, 20)
        Me.TxtPx.TabIndex = 12
        Me.TxtPx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPoteauby
        '
        Me.lblPoteauby.AutoSize = True
        Me.lblPoteauby.Location = New System.Drawing.Point(282, 121)
        Me.lblPoteauby.Name = "lblPoteauby"
        Me.lblPoteauby.Size = New System.Drawing.Size(114, 13)
        Me.lblPoteauby.TabIndex = 4
        Me.lblPoteauby.Text = "Largeur du poteau by :"
        '
        'TxtPy
        '
        Me.TxtPy.Location = New System.Drawing.Point(402, 118)
        Me.TxtPy.Name = "TxtPy"
        Me.TxtPy.Size = New System.Drawing.Size(56, 20)
        Me.TxtPy.TabIndex = 13
        Me.TxtPy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GBbarrette
        '
        Me.GBbarrette.Controls.Add(Me.Label20)
        Me.GBbarrette.Controls.Add(Me.Label19)
        Me.GBbarrette.Controls.Add(Me.Label18)
        Me.GBbarrette.Controls.Add(Me.Label15)
        Me.GBbarrette.Controls.Add(Me.Label16)
        Me.GBbarrette.Controls.Add(Me.TxtBardx)
        Me.GBbarrette.Controls.Add(Me.TxtBardy)
        Me.GBbarrette.Controls.Add(Me.Label17)
        Me.GBbarrette.Controls.Add(Me.TxtBarL)
        Me.GBbarrette.Location = New System.Drawing.Point(12, 522)
        Me.GBbarrette.Name = "GBbarrette"
        Me.GBbarrette.Size = New System.Drawing.Size(611, 88)
        Me.GBbarrette.TabIndex = 36
        Me.GBbarrette.TabStop = False
        Me.GBbarrette.Text = "Géométrie des barrettes :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(224, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "(cm)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(224, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "(cm)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(502, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "(cm)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Largeur de la barrette Dx :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(282, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(139, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Longueur de la barrette Dy :"
        '
        'TxtBardx
        '
        Me.TxtBardx.Location = New System.Drawing.Point(142, 21)
        Me.TxtBardx.Name = "TxtBardx"
        Me.TxtBardx.Size = New System.Drawing.Size(56, 20)
        Me.TxtBardx.TabIndex = 13
        Me.TxtBardx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtBardy
        '
        Me.TxtBardy.Location = New System.Drawing.Point(427, 21)
        Me.TxtBardy.Name = "TxtBardy"
        Me.TxtBardy.Size = New System.Drawing.Size(56, 20)
        Me.TxtBardy.TabIndex = 14
        Me.TxtBardy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(85, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Entr'axe :"
        '
        'TxtBarL
        '
        Me.TxtBarL.Location = New System.Drawing.Point(142, 47)
        Me.TxtBarL.Name = "TxtBarL"
        Me.TxtBarL.Size = New System.Drawing.Size(56, 20)
        Me.TxtBarL.TabIndex = 15
        Me.TxtBarL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GBpieux
        '
        Me.GBpieux.Controls.Add(Me.Label23)
        Me.GBpieux.Controls.Add(Me.lblDistancePieuSuivantX_m)
        Me.GBpieux.Controls.Add(Me.lblDistancePieuSuivantY_m)
        Me.GBpieux.Controls.Add(Me.lblDistancePieuSuivantX)
        Me.GBpieux.Controls.Add(Me.TxtLpieuX)
        Me.GBpieux.Controls.Add(Me.TxtLpieuY)
        Me.GBpieux.Controls.Add(Me.Label3)
        Me.GBpieux.Controls.Add(Me.TxtDiamPieu)
        Me.GBpieux.Location = New System.Drawing.Point(12, 409)
        Me.GBpieux.Name = "GBpieux"
        Me.GBpieux.Size = New System.Drawing.Size(611, 87)
        Me.GBpieux.TabIndex = 37
        Me.GBpieux.TabStop = False
        Me.GBpieux.Text = "Géométrie des pieux :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(184, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 33
        Me.Label23.Text = "(cm)"
        '
        'lblDistancePieuSuivantX_m
        '
        Me.lblDistancePieuSuivantX_m.AutoSize = True
        Me.lblDistancePieuSuivantX_m.Location = New System.Drawing.Point(321, 53)
        Me.lblDistancePieuSuivantX_m.Name = "lblDistancePieuSuivantX_m"
        Me.lblDistancePieuSuivantX_m.Size = New System.Drawing.Size(94, 13)
        Me.lblDistancePieuSuivantX_m.TabIndex = 32
        Me.lblDistancePieuSuivantX_m.Text = "(cm)  -  Suivant Y :"
        '
        'lblDistancePieuSuivantY_m
        '
        Me.lblDistancePieuSuivantY_m.AutoSize = True
        Me.lblDistancePieuSuivantY_m.Location = New System.Drawing.Point(504, 53)
        Me.lblDistancePieuSuivantY_m.Name = "lblDistancePieuSuivantY_m"
        Me.lblDistancePieuSuivantY_m.Size = New System.Drawing.Size(27, 13)
        Me.lblDistancePieuSuivantY_m.TabIndex = 31
        Me.lblDistancePieuSuivantY_m.Text = "(cm)"
        '
        'lblDistancePieuSuivantX
        '
        Me.lblDistancePieuSuivantX.AutoSize = True
        Me.lblDistancePieuSuivantX.Location = New System.Drawing.Point(17, 53)
        Me.lblDistancePieuSuivantX.Name = "lblDistancePieuSuivantX"
        Me.lblDistancePieuSuivantX.Size = New System.Drawing.Size(207, 13)
        Me.lblDistancePieuSuivantX.TabIndex = 12
        Me.lblDistancePieuSuivantX.Text = "Distance entr'axe des  pieux  -  Suivant X :"
        '
        'TxtLpieuX
        '
        Me.TxtLpieuX.Location = New System.Drawing.Point(230, 50)
        Me.TxtLpieuX.Name = "TxtLpieuX"
        Me.TxtLpieuX.Size = New System.Drawing.Size(72, 20)
        Me.TxtLpieuX.TabIndex = 30
        Me.TxtLpieuX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtLpieuY
        '
        Me.TxtLpieuY.Location = New System.Drawing.Point(415, 50)
        Me.TxtLpieuY.Name = "TxtLpieuY"
        Me.TxtLpieuY.Size = New System.Drawing.Size(72, 20)
        Me.TxtLpieuY.TabIndex = 29
        Me.TxtLpieuY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Diamètre du pieu :"
        '
        'TxtDiamPieu
        '
        Me.TxtDiamPieu.Location = New System.Drawing.Point(116, 20)
        Me.TxtDiamPieu.Name = "TxtDiamPieu"
        Me.TxtDiamPieu.Size = New System.Drawing.Size(56, 20)
        Me.TxtDiamPieu.TabIndex = 8
        Me.TxtDiamPieu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Image = Global.Semelle_BA_sur_pieux_EC2.My.Resources.Resources.delete
        Me.BtnAnnuler.Location = New System.Drawing.Point(824, 421)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(85, 24)
        Me.BtnAnnuler.TabIndex = 285
        Me.BtnAnnuler.Text = "  Annuler"
        Me.BtnAnnuler.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAnnuler.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Image = Global.Semelle_BA_sur_pieux_EC2.My.Resources.Resources.valider
        Me.BtnOK.Location = New System.Drawing.Point(705, 421)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 24)
        Me.BtnOK.TabIndex = 284
        Me.BtnOK.Text = "   OK"
        Me.BtnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(638, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(284, 16)
        Me.Label5.TabIndex = 286
        Me.Label5.Text = "Affichage de la géométrie de la semelle"
        '
        'frmGeom
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(934, 622)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GBpieux)
        Me.Controls.Add(Me.GBbarrette)
        Me.Controls.Add(Me.GBpoteau)
        Me.Controls.Add(Me.GBsemelle)
        Me.Controls.Add(Me.Pb1)
        Me.Controls.Add(Me.GbTypeSemelle)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Txtnsem)
        Me.Controls.Add(Me.Txtnom)
        Me.Controls.Add(Me.Label9)
        Me.MaximizeBox = False
        Me.Name = "frmGeom"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Géométrie de la semelle de fondation"
        Me.GbTypeSemelle.ResumeLayout(False)
        Me.GbTypeSemelle.PerformLayout()
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBsemelle.ResumeLayout(False)
        Me.GBsemelle.PerformLayout()
        Me.GBpoteau.ResumeLayout(False)
        Me.GBpoteau.PerformLayout()
        Me.GbPoteauGeometrie.ResumeLayout(False)
        Me.GbPoteauGeometrie.PerformLayout()
        Me.GBbarrette.ResumeLayout(False)
        Me.GBbarrette.PerformLayout()
        Me.GBpieux.ResumeLayout(False)
        Me.GBpieux.PerformLayout()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txtnsem As System.Windows.Forms.TextBox
    Friend WithEvents Txtnom As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GbTypeSemelle As System.Windows.Forms.GroupBox
    Friend WithEvents Rbtn2barrette As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn4pieu As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn2pieu As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn1pieu As System.Windows.Forms.RadioButton
    Friend WithEvents Pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents GBsemelle As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSBx As System.Windows.Forms.TextBox
    Friend WithEvents TxtSBy As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSh As System.Windows.Forms.TextBox
    Friend WithEvents GBpoteau As System.Windows.Forms.GroupBox
    Friend WithEvents ChkbPoteauCentre As System.Windows.Forms.CheckBox
    Friend WithEvents lblPoteaubx As System.Windows.Forms.Label
    Friend WithEvents TxtPx As System.Windows.Forms.TextBox
    Friend WithEvents lblPoteauby As System.Windows.Forms.Label
    Friend WithEvents TxtPy As System.Windows.Forms.TextBox
    Friend WithEvents GBbarrette As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtBardx As System.Windows.Forms.TextBox
    Friend WithEvents TxtBardy As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtBarL As System.Windows.Forms.TextBox
    Friend WithEvents GBpieux As System.Windows.Forms.GroupBox
    Friend WithEvents lblDistancePieuSuivantX As System.Windows.Forms.Label
    Friend WithEvents TxtLpieuX As System.Windows.Forms.TextBox
    Friend WithEvents TxtLpieuY As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDiamPieu As System.Windows.Forms.TextBox
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GbPoteauGeometrie As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnRectangulaire As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnCarre As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnCirculaire As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblPoteauby_m As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblDistancePieuSuivantX_m As System.Windows.Forms.Label
    Friend WithEvents lblDistancePieuSuivantY_m As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
