' Writes the quantity section of an RTF report for a footing on piles and defines the
' reinforcing-steel material data that this section reads. Tableaux_Resultats_Metre takes totals
' already stored in General.Semel and the diameters and density held in General.aci. It writes
' them as two RTF groups: a summary table, then a table by bar diameter. clsAcier holds steel
' settings and reference tables; Initialisation must run after classe changes to fill εuk and k,
' and Copie gives a shallow copy.
Imports To_Rtf
Partial Module Calcul_Semelle_Pieux_EC2

    ''' <summary>
    ''' Only reads General.Semel and General.aci, so the Metre values must be computed before this
    ''' runs; it then writes every row in order through the writer it is given.
    ''' </summary>
    Private Sub Tableaux_Resultats_Metre(ByRef rtf As RtfAnsiTextWriter)

        Dim S As String = String.Empty
        Dim bp_sol As Double = 0
        Dim bp_souspente As Double = 0

        ' Sums the steel mass per diameter at indices 0 to 9, matching the ten entries of Ø_Norm.
        Dim masse(10) As Double
        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.FontSize = 9


        rtf.NewParagraph()
        rtf.Underline = True
        rtf.WriteString("Quantitatif béton - coffrage - ferraillage - densité - masse")
        rtf.Underline = False
        rtf.NewLine()
        rtf.NewParagraph()

        'tableau configuration semelle 
        rtf.BeginRow(70, 70, 70, 70, 70)
        ' Each row declares its cells just before filling them, and every row of this table
        ' repeats the widths 3000 and 800 so the two columns stay aligned.
        rtf.DeclareCell(3000, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Semelle de fondation")
        rtf.EndCell()
        rtf.DeclareCell(800, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Total")
        rtf.EndCell()
        rtf.EndRow()

        'béton
        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(3000, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Béton - volume total (m3)")
        rtf.EndCell()
        rtf.DeclareCell(800, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        ' "#0.000" keeps at least one integer digit and three decimals, e.g. 0.5 prints as
        ' "0.500".
        rtf.WriteString(General.Semel.MetreVolTotal.ToString("#0.000"))
        rtf.EndCell()
        rtf.EndRow()

        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(3000, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Coffrage – surface totale (m2)")
        rtf.EndCell()
        rtf.DeclareCell(800, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString(General.Semel.MetreCofTotal.ToString("#0.000"))
        rtf.EndCell()
        rtf.EndRow()

        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(3000, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Armatures – masse totale  (kg)")
        rtf.EndCell()
        rtf.DeclareCell(800, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        ' "#,##0.0" adds the current culture's group separator, e.g. 1234.56 prints as "1,234.6"
        ' under en-US.
        rtf.WriteString(General.Semel.MetreArmaTotal.ToString("#,##0.0"))
        rtf.EndCell()
        rtf.EndRow()


        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(3000, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Densité de ferraillage (kg/m3)")
        rtf.EndCell()
        rtf.DeclareCell(800, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString(General.Semel.MetreDensite.ToString("#,##0.0"))
        rtf.EndCell()
        rtf.EndRow()

        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(3000, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Masse totale (kg)")
        rtf.EndCell()
        rtf.DeclareCell(800, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString(General.Semel.MetrekgTotal.ToString("#,##0.0"))
        rtf.EndCell()
        rtf.EndRow()

        rtf.WriteEndGroup()

        ' A new group for the per-diameter table, so its formatting is opened and closed apart
        ' from the summary table.
        rtf.WriteStartGroup()
        rtf.FontSize = 12
        rtf.FontSize = 9

        ' acier par diamètre
        rtf.NewParagraph()
        rtf.Underline = True
        rtf.WriteString("Quantitatif des armatures par diamètre HA")
        rtf.Underline = False
        rtf.NewLine()
        rtf.NewParagraph()

        'tableau quantitatif acier longitudinal

        rtf.BeginRow(70, 70, 70, 70, 70)
        ' A 2200-wide label column followed by ten 700-wide cells, one per entry of Ø_Norm; the
        ' two data rows below use the same widths.
        rtf.DeclareCell(2200, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("Diamètre barre HA")
        rtf.EndCell()

        ' The bound 9 is fixed, so Ø_Norm and MetreLongAcier must each hold at least ten entries
        ' in the same diameter order.
        For i = 0 To 9
            rtf.DeclareCell(700, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
            rtf.BeginCell(True)
            ' Diameters are stored in metres; times 1000 gives millimetres, and "#" rounds to a
            ' whole number, e.g. 0.012 gives "12".
            rtf.WriteString((General.aci.Ø_Norm(i) * 1000).ToString("#"))
            rtf.EndCell()
        Next
        rtf.EndRow()

        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(2200, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("  Longueur (m)")
        rtf.EndCell()

        With General.Semel
            For i = 0 To 9
                rtf.DeclareCell(700, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
                rtf.BeginCell(True)
                ' Lengths of 0.01 m or less print as an empty cell, so unused diameters show a
                ' blank rather than zero.
                If .MetreLongAcier(i) > 0.01 Then
                    rtf.WriteString(.MetreLongAcier(i).ToString("#0.00"))
                Else
                    rtf.WriteString("")
                End If
                rtf.EndCell()
            Next
        End With

        rtf.EndRow()

        rtf.BeginRow(70, 70, 70, 70, 70)
        rtf.DeclareCell(2200, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
        rtf.BeginCell(True)
        rtf.WriteString("  Masse (kg)")
        rtf.EndCell()

        With General.Semel
            For i = 0 To 9
                rtf.DeclareCell(700, -16777216, RtfAnsiTextWriter.VerticalAlign.v_center, 10, 10, 10, 10)
                rtf.BeginCell(True)
                If .MetreLongAcier(i) > 0.01 Then
                    ' Mass is length times bar area πØ²/4 times MassVol, e.g. 10 m of 0.012 gives
                    ' 10 × 1.131e-4 × 7850 ≈ 8.878, printed "8.9".
                    rtf.WriteString((.MetreLongAcier(i) * (General.aci.Ø_Norm(i) ^ 2 * Math.PI / 4) * General.aci.MassVol).ToString("#0.0"))
                Else
                    rtf.WriteString("")
                End If
                rtf.EndCell()
                ' Runs for every diameter, blank or not, with the same formula as the printed
                ' cell.
                masse(i) += .MetreLongAcier(i) * (General.aci.Ø_Norm(i) ^ 2 * Math.PI / 4) * General.aci.MassVol
            Next
        End With

        rtf.EndRow()

        ' Closes the group opened before the per-diameter heading.
        rtf.WriteEndGroup()

    End Sub

End Module
''' <summary>
''' Marked Serializable; the reference tables carry XmlIgnore, so XML serialization leaves them out
''' and they keep their initializer values.
''' </summary>
<Serializable()> _
Public Class clsAcier

#Region "Declaration des variables"

    'Declaration des variables 

    'Résistance matériaux - Acier
    Private x_k, x_εuk As Double

    Public Property γsd As Double = 1.15
    Public Property γsa As Double = 1.0
    Private _Es As Integer = 200000
    ''' <summary>
    ''' MassVol multiplies a volume in cubic metres (lengths in m, areas from diameters in m) in the
    ''' mass column headed kg.
    ''' </summary>
    Private _MassVol As Double = 7850.0

    ''' <summary>
    ''' Returns zero until Initialisation has run for a classe of 1, 2 or 3.
    ''' </summary>
    Public ReadOnly Property εuk As Double
        Get
            Return x_εuk
        End Get
    End Property

    Public ReadOnly Property Es As Integer
        Get
            Return _Es
        End Get
    End Property

    Public ReadOnly Property MassVol As Double
        Get
            Return _MassVol
        End Get
    End Property

    Public Property fyk As Integer = 500

    ''' <summary>
    ''' Like εuk, this is filled only by Initialisation.
    ''' </summary>
    Public ReadOnly Property k As Double
        Get
            Return x_k
        End Get
    End Property

    ''' <summary>
    ''' Only the values 1, 2 and 3 are handled in Initialisation; any other value leaves εuk and k
    ''' as they were.
    ''' </summary>
    Public Property classe As Integer = 2

    Public Property angl_Arma As Integer = 135
    Public Property Position_Arma As Integer = 1
    '1 : haut - 2 : bas
    Public Property Paquet2Barres As Boolean = False

#End Region

#Region "Acier barres HA "
    Public Property Ha_Lg As New List(Of Boolean)
    Public Property Ha_Tr As New List(Of Boolean)

    ' bases de données sur certains aciers à Béton

    ' Designation normalisée des diamètres d'armatures
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Ø_Norm As New List(Of Double) From {0.006, 0.008, 0.01, 0.012, 0.014, 0.016, 0.02, 0.025, 0.032, 0.04}
    ' Mandrins debout longitudinalement
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property dmL As New List(Of Double) From {0.063, 0.08, 0.1, 0.125, 0.16, 0.16, 0.2, 0.25, 0.32, 0.4}
    ' Mandrins couchés longitudinalement 
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property dmT As New List(Of Double) From {0.032, 0.04, 0.05, 0.063, 0.08, 0.08, 0.1}   ' pour les diamètres de 6 à 14mm cintrage transversal

    ''' <summary>
    ''' Only seven entries, fewer than Ø_Norm's ten, so an index taken from Ø_Norm is valid here
    ''' only up to 6; dmT and dmTab have the same length and values.
    ''' </summary>
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property dmC As New List(Of Double) From {0.1, 0.125, 0.16, 0.2, 0.2, 0.25, 0.32}
    ' Diamètre de roulement pour les treillis soudés
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property dmR As New List(Of Double) From {0.016, 0.02, 0.025, 0.03, 0.032, 0.04, 0.05, 0.063, 0.07, 0.08, 0.1, 0.125, 0.15, 0.16, 0.2, 0.25, 0.3, 0.32, 0.4, 0.5, 0.63, 0.8}

    <Xml.Serialization.XmlIgnore> Public ReadOnly Property dmTab As New List(Of Double) From {0.032, 0.04, 0.05, 0.063, 0.08, 0.08, 0.1}
    ' Diamètre des Mandrins de cintrage des armatures (Tables Stahlton)
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property dmTS As New List(Of Double) From {0.06, 0.07, 0.07, 0.07, 0.07, 0.08, 0.09, 0.07, 0.07, 0.07, 0.07, 0.08, 0.09}

    Public Property Choix_MandrinL As Integer = 1
    Public Property Choix_MandrinT As Integer = 2

#End Region

#Region "Treillis soudés"
    Public Property TS As New List(Of Boolean)
    ' poids normalisé des TS - ici le ST20 
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Ølong As New List(Of Double) From {0.0055, 0.006, 0.007, 0.006, 0.007, 0.008, 0.009, 0.006, 0.007, 0.007, 0.007, 0.008, 0.009}
    ''' <summary>
    ''' The mesh tables from Ølong to Long_TS each have thirteen entries and run in parallel, so
    ''' index i in each one refers to the same name in nomTS.
    ''' </summary>
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Esp_Long As New List(Of Double) From {0.2, 0.15, 0.15, 0.1, 0.1, 0.1, 0.1, 0.2, 0.15, 0.15, 0.1, 0.1, 0.1}
    ''' <summary>
    ''' Each entry equals the wire area πØ²/4 divided by the spacing, e.g. 0.006 m at 0.15 gives
    ''' 2.83e-5 / 0.15 ≈ 0.000189; As_trans follows the same rule with Øtrans and Esp_trans.
    ''' </summary>
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property As_long As New List(Of Double) From {0.000119, 0.000189, 0.000257, 0.000283, 0.000385, 0.000503, 0.000636, 0.000142, 0.000257, 0.000257, 0.000385, 0.000503, 0.000636}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property As_trans As New List(Of Double) From {0.000119, 0.000128, 0.000128, 0.000128, 0.000128, 0.000168, 0.000252, 0.000142, 0.000257, 0.000257, 0.000385, 0.000503, 0.000636}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Esp_trans As New List(Of Double) From {0.2, 0.3, 0.3, 0.3, 0.3, 0.3, 0.25, 0.2, 0.15, 0.15, 0.1, 0.1, 0.1}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Øtrans As New List(Of Double) From {0.0055, 0.007, 0.007, 0.007, 0.007, 0.008, 0.008, 0.006, 0.007, 0.007, 0.007, 0.008, 0.009}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property nbre_fils_N As New List(Of Integer) From {12, 16, 16, 24, 24, 24, 24, 12, 16, 16, 24, 24, 24}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property nbre_fils_ntrans As New List(Of Integer) From {24, 20, 20, 20, 20, 20, 24, 20, 40, 20, 60, 60, 60}

    ' dimension normalisé des TS 
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property nomTS As New List(Of String) From {"ST 10", "ST 20", "ST 25", "ST 30", "ST 35", "ST 50", "ST 60", "ST 15C", "ST 25C", "ST 25CS", "ST 40C", "ST 50C", "ST 65C"}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Poids_TS As New List(Of Double) From {1.87, 2.487, 3.02, 3.226, 4.026, 5.267, 6.986, 2.22, 4.026, 4.026, 6.04, 7.9, 9.98}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Larg_TS As New List(Of Double) From {2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4}
    <Xml.Serialization.XmlIgnore> Public ReadOnly Property Long_TS As New List(Of Double) From {4.8, 6.0, 6.0, 6.0, 6.0, 6.0, 6.0, 4.0, 6.0, 3.0, 6.0, 6.0, 6.0}

#End Region

#Region "Methodes"
    ''' <summary>
    ''' Maps classe to a pair of values for x_εuk and x_k; callers must run it after setting or
    ''' changing classe, because the read-only properties just return these fields.
    ''' </summary>
    Public Sub Initialisation()

        Select Case classe

            Case 1
                x_εuk = 0.025
                x_k = 1.05

            Case 2
                x_εuk = 0.05
                x_k = 1.08

            Case 3
                x_εuk = 0.075
                x_k = 1.15

        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Copie membre à membre, qui remet les valeurs d'avant une saisie refusée.
    ''' </summary>
    Public Function Copie() As clsAcier
        ' MemberwiseClone copies value fields such as classe and fyk, but the List properties are
        ' shared with the original, so changing a list through the copy also changes it in the
        ' source.
        Return CType(MemberwiseClone(), clsAcier)
    End Function

End Class
