''' <summary>
''' Exchange rate (TRM) of one day.
''' </summary>
Public Class PmTasaBE

#Region "Atributos"
    ''' <summary>
    ''' A Date also carries a time of day, so two rates of one day compare equal only when their
    ''' times match too.
    ''' </summary>
    Private _fecha As Date
    Private _valor As Double
#End Region

#Region "Constructores"
    ''' <summary>
    ''' fecha holds Date's minimum value and valor 0 until set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores both values as given.
    ''' </summary>
    Public Sub New(ByVal fecha As Date, ByVal valor As Double)
        _fecha = fecha
        _valor = valor
    End Sub

#End Region

#Region "Propiedades"
    Public Property fecha() As Date
        Get
            Return _fecha
        End Get
        Set(ByVal value As Date)
            _fecha = value
        End Set
    End Property

    Public Property valor() As Double
        Get
            Return _valor
        End Get
        Set(ByVal value As Double)
            _valor = value
        End Set
    End Property
#End Region

End Class
