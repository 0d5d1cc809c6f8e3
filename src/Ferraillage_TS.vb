''' <summary>
''' Serializable, so every member, including the LacierY list, is written out with the object; new
''' members must be serializable too.
''' </summary>
<Serializable()> _
Public Class Ferraillage_TS

    ''' <summary>
    ''' Both backing fields start at 1, so a fresh instance already meets the setters' lower bound.
    ''' </summary>
    Private _Interval As Integer = 1
    Private _Position As Integer = 1

#Region "Ferraillage"

    Property indTS As Integer = 1


    ''' <summary>
    ''' Longueur totale du cadre de la barre M1
    ''' </summary>
    Property X1acier As Double

    ''' <summary>
    ''' Longueur totale du cadre de la barre M1
    ''' </summary>
    Property X1acierLS As Double

    ''' <summary>
    ''' Longueur totale du cadre de la barre M2
    ''' </summary>
    Property X2acier As Double

    ''' <summary>
    ''' Longueur totale du cadre de la barre M2
    ''' </summary>
    Property X2acierLS As Double

    ''' <summary>
    ''' Partie utile mur perpendiculaire à X (Plan Y fixe)
    ''' </summary>
    Property L11acier As Double
    ''' <summary>
    ''' Longueur ancrage mur perpendiculaire à X (Plan Y fixe)
    ''' </summary>
    Property L12acier As Double
    ''' <summary>
    ''' Longueur totale mur perpendiculaire à X (Plan Y fixe)
    ''' </summary>
    Property L13acier As Double
    ''' <summary>
    ''' Diamètre des barres de montage
    ''' </summary>
    Property ØDM1 As Double

    ''' <summary>
    ''' Partie utile mur perpendiculaire à X (Plan Y)
    ''' </summary>
    Property L21acier As Double
    ''' <summary>
    ''' Longueur ancrage mur perpendiculaire à X (Plan Y fixe)
    ''' </summary>
    Property L22acier As Double
    ''' <summary>
    ''' Longueur totale mur perpendiculaire à X (Plan Y fixe)
    ''' </summary>
    Property L23acier As Double
    ''' <summary>
    ''' Diamètre des barres de montage
    ''' </summary>
    Property ØDM2 As Double

    ''' <summary>
    ''' Partie utile des deux barres
    ''' </summary>
    Property Lacier1 As Double
    ''' <summary>
    ''' Recouvrement
    ''' </summary>
    Property Lacier2 As Double

    Property L31acier As Double
    ''' <summary>
    ''' Longueur ancrage mur perpendiculaire à Y ()
    ''' </summary>
    Property L32acier As Double
    ''' <summary>
    ''' Longueur totale mur perpendiculaire à Y  
    ''' </summary>
    Property L33acier As Double

    ''' <summary>
    ''' Created empty with the object, so callers can add lengths without first assigning a list.
    ''' </summary>
    Property LacierY As Collections.Generic.List(Of Double) = New Collections.Generic.List(Of Double)



    ''' <summary>
    ''' Nombre de panneau constituant l'acier considéré
    ''' </summary>
    Property nbrePanneaux As Integer = 1

    Property RecouvTr As Double

#End Region



    ''' <summary>
    ''' Only 1 or more is accepted; a smaller value throws ArgumentException and the previous value
    ''' is kept.
    ''' </summary>
    Property Intervalle As Integer
        Get
            Return _Interval
        End Get
        Set(value As Integer)
            If Not IsNumeric(value) Then
                Throw New System.ArgumentException("La valeur Intervalle n'est pas numérique.")
            End If
            If value < 1 Then
                Throw New System.ArgumentException("La valeur Intervalle doit être supérieure ou égale à 1.")
            End If
            _Interval = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as Intervalle: a value below 1 throws ArgumentException before the field changes.
    ''' </summary>
    Property Position As Integer
        Get
            Return _Position
        End Get
        Set(value As Integer)
            If Not IsNumeric(value) Then
                Throw New System.ArgumentException("La valeur Intervalle n'est pas numérique.")
            End If
            If value < 1 Then
                Throw New System.ArgumentException("La valeur Intervalle doit être supérieure ou égale à 1.")
            End If
            _Position = value
        End Set
    End Property

End Class
