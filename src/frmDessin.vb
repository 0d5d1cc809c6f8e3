Public Class frmDessin
    ''' <summary>
    ''' Pages printed from this document are drawn by pdoc_PrintPage below.
    ''' </summary>
    Public WithEvents pdoc As New Printing.PrintDocument

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' La page doit être en paysage avant l'impression: dans pdoc_PrintPage il est trop tard
        ' pour la page en cours.
        With pdoc.DefaultPageSettings
            .Landscape = True
        End With
    End Sub

    Private Sub frmDessin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The print and preview buttons on frmSemelle stay visible only while this form is open;
        ' frmDessin_Closing hides them again.
        frmSemelle.PrintToolStripButton.Visible = True
        frmSemelle.PrintPreviewToolStripButton.Visible = True
    End Sub

    Public Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdoc.PrintPage
        Dim g As Graphics = e.Graphics
        ' In millimetre units, the fixed A4 sizes below are used directly as drawing coordinates.
        g.PageUnit = GraphicsUnit.Millimeter

        Dim LargeurPge As Integer '  mm
        Dim HauteurPge As Integer ' mm

        LargeurPge = 210
        HauteurPge = 297

        ' The landscape page is passed 297 then 210, the reverse of the screen call, which passes
        ' width then height.
        Affichage_Coffrage_Ferraillage.Affichage_Coffrage_Ferraillage_Semelle(g, 3, HauteurPge, LargeurPge, True)

    End Sub

    Private Sub Frmdessin_Paint(ByVal sender As Object, ByVal pe As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = pe.Graphics

        Dim LargeurPge As Integer
        Dim HauteurPge As Integer

        ' On screen the form's outer size in pixels, borders included, is passed as the drawing
        ' area.
        LargeurPge = Me.Width
        HauteurPge = Me.Height

        Affichage_Coffrage_Ferraillage.Affichage_Coffrage_Ferraillage_Semelle(g, 1, LargeurPge, HauteurPge, True)
    End Sub

    Private Sub frmDessin_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        frmSemelle.PrintToolStripButton.Visible = False
        frmSemelle.PrintPreviewToolStripButton.Visible = False
    End Sub
End Class
