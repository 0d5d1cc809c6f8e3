''' <summary>
''' Stores the dimensions of a barrette. Bar_x, Bar_y and Bar_L pass through setters that throw
''' ArgumentException on negative values but keep zero. The amorce value starts at 0.4 and Defini
''' starts False. The class is marked Serializable, so its private fields are kept when it is
''' serialized.
''' </summary>
<Serializable()>
Public Class clsBarrette

    Private _bx As Double
    Private _by As Double
    Private _h As Double
    Private _px As Double
    Private _py As Double
    Private _Øpieu As Double
    Private _pieuLx As Double
    Private _pieuLy As Double
    Private _Bar_x As Double
    Private _Bar_y As Double
    Private _Bar_L As Double

    ''' <summary>
    ''' Starts False, and nothing in this class changes it, so whatever marks the barrette as
    ''' defined must set it explicitly.
    ''' </summary>
    Public Property Defini As Boolean = False

    ''' <summary>
    ''' Largeur du poteau, de la dalle, ... Valeur comprise entre 0 et + infini
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Bar_x As Double
        Get
            Return _Bar_x
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If

            ' Only strictly negative values throw, so a zero width is stored as given; Bar_y and
            ' Bar_L apply the same rule, with -0.01 rejected and 0 accepted.
            If value < 0 Then
                Throw New ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If

            _Bar_x = value
        End Set
    End Property

    Public Property Bar_y As Double
        Get
            Return _Bar_y
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If

            If value < 0 Then
                Throw New ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If

            _Bar_y = value
        End Set
    End Property

    Public Property Bar_L As Double
        Get
            Return _Bar_L
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If

            If value < 0 Then
                Throw New ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If

            _Bar_L = value
        End Set
    End Property

    ''' <summary>
    ''' Valeur de l'amorce en 1 et en 2
    ''' </summary>
    ''' <remarks></remarks>
    Public Property amorce As Double = 0.4

End Class
