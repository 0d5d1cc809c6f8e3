''' <summary>
''' Serializable data holder for one group of bars, with counts, diameters, lengths, angles and
''' spacings as plain properties. Aire combines the bar count and diameter into the group's total
''' cross-section area.
''' </summary>
<Serializable()> _
Public Class Ferraillage_HA

    Property nbar As Integer

    Property ØHA As Double

    Property X1acier As Double

    Property X1acierLS As Double

    Property X2acier As Double

    Property X2acierLS As Double

    Property L11acier As Double

    Property L12acier As Double

    Property L13acier As Double

    Property ØDM1 As Double

    Property L21acier As Double

    Property L22acier As Double

    Property L23acier As Double

    Property ØDM2 As Double

    Property Lacier1 As Double

    Property Lacier2 As Double

    Property ØProj As Double

    Property Angle As Integer = 120

    Property Ancrage As Integer = 1

    Property EspMax As Double
    Property Espmin As Double

    Property S1 As Double
    Property S2 As Double
    Property Scourant As Double

    Function Aire() As Double
        ' Computes nbar discs of diameter ØHA, in that unit squared. For example, 4 bars of 0.02
        ' give 4·π·0.0004/4 ≈ 0.00126, and zero bars give 0.
        Aire = nbar * Math.PI * ØHA ^ 2 / 4
    End Function

    Private Sub Poubelle()

    End Sub

End Class
