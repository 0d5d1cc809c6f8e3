''' <summary>
''' Serializable description of a pile. Its diameter and two plan dimensions pass through setters
''' that refuse negative values, and other properties carry anchorage, starter-bar and hook settings
''' with defaults. ToleranceImplantation reads the current diameter, so it reflects whatever Øpieu
''' holds when it is called.
''' </summary>
<Serializable()> _
Public Class clsPieu

    Private _Øpieu As Double
    Private _pieuLx As Double
    Private _pieuLy As Double

    Property Defini As Boolean = False

    Property Øpieu As Double
        Get
            Return _Øpieu
        End Get
        Set(value As Double)

            If Not IsNumeric(value) Then
                Throw New System.ArgumentException("La valeur du diamètre du pieu n'est pas numérique.")
            End If
            ' Zero is accepted. A negative value raises ArgumentException before assignment, so
            ' the previous diameter is kept.
            If value < 0 Then
                Throw New System.ArgumentException("La valeur du diamètre du pieu doit être positive.")
            End If

            _Øpieu = value

        End Set
    End Property

    Property pieuLx As Double
        Get
            Return _pieuLx
        End Get
        Set(value As Double)

            If Not IsNumeric(value) Then
                Throw New System.ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If
            ' Same rule as the diameter: a negative width throws and leaves _pieuLx unchanged.
            If value < 0 Then
                Throw New System.ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If

            _pieuLx = value

        End Set
    End Property

    Property pieuLy As Double
        Get
            Return _pieuLy
        End Get
        Set(value As Double)

            If Not IsNumeric(value) Then
                Throw New System.ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If
            If value < 0 Then
                Throw New System.ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If

            _pieuLy = value

        End Set
    End Property

    ''' <summary>
    ''' Longueur ancrage des cadres dans la semelle depuis le deboutée
    ''' </summary>
    Property amorce As Double = 0.4

    Property DessinAttente As Boolean = False
    Property AttenteØHA As Double

    ''' <summary>
    ''' Nombre d'attentes dans le pieu
    ''' </summary>
    Property NbAttentes As Integer = 4

    Property Crosse As Boolean = False
    Property LgCrosse As Double = 0.2

    Function ToleranceImplantation() As Double

        ' Cases are tested in order. Below 1 the result is 0.1, from 1 up to 1.5 it is 0.1·Øpieu
        ' (1.2 gives 0.12), and from 1.5 on it is 0.15. Both band edges meet, so the result never
        ' jumps. An unset diameter of 0 gives 0.1.
        Select Case Øpieu
            Case Is < 1
                Return 0.1
            Case Is < 1.5
                Return 0.1 * Øpieu
            Case Else
                Return 0.15
        End Select

    End Function

End Class
