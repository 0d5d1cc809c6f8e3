<Serializable()> _
Public Class Ferraillage_HA_Tranchant


    Property ØHA As Double

    ''' <summary>
    ''' Created empty with the object, so spacings can be added without first assigning a list.
    ''' </summary>
    Property st As Collections.Generic.List(Of Double) = New Collections.Generic.List(Of Double)

    ''' <summary>
    ''' Ecartement selon l'axe longitudinal x de la semelle
    ''' </summary>
    ''' <remarks></remarks>
    Property st_Long As Double

    ''' <summary>
    ''' Ecartement selon l'axe longitudinal x de la semelle à prendre en compte en about des barres du sens long donc en compte en face de celles du sens transversal
    ''' </summary>
    ''' <remarks></remarks>
    Property st_Trans As Double

    ''' <summary>
    ''' Ecartement selon l'axe transversale y de la semelle à prendre en compte en about des barres du sens long donc en compte en face de celles du sens transversal
    ''' </summary>
    ''' <remarks></remarks>
    Property st_Long_about As Double

    ''' <summary>
    ''' Ecartement selon l'axe transversale y de la semelle 
    ''' </summary>
    ''' <remarks></remarks>
    Property st_Trans_About As Double

    Property nAt As Integer

    Property ØLimit As Integer = 3

    Property LtCadre As Double
    Property LtEpingleX As Double
    Property nepingleX As Integer
    Property LtEpingleY As Double
    Property nepingleY As Integer

    ''' <summary>
    ''' hauteur utile Triangle de bielle Fissuration
    ''' </summary>
    Property d_Tr As Double

    ''' <summary>
    ''' Area of one bar only, with no count applied, unlike Ferraillage_HA.Aire; a diameter of 0.01
    ''' gives about 7.854e-5.
    ''' </summary>
    Function Aire() As Double
        Aire = Math.PI * ØHA ^ 2 / 4
    End Function



End Class
