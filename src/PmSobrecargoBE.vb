''' <summary>
''' Surcharge: tipo "P" is a percentage of the repair value, "V" a fixed total in moneda
''' ("USD" or Nothing for local currency).
''' </summary>
Public Class PmSobrecargoBE

#Region "Atributos"
    Private _tipo As String
    Private _valor As Double
    Private _moneda As String
#End Region

#Region "Constructores"
    Public Sub New()

    End Sub

    Public Sub New(ByVal tipo As String, ByVal valor As Double, ByVal moneda As String)
        _tipo = tipo
        _valor = valor
        _moneda = moneda
    End Sub

#End Region

#Region "Propiedades"
    Public Property tipo() As String
        Get
            Return _tipo
        End Get
        Set(ByVal value As String)
            _tipo = value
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

    Public Property moneda() As String
        Get
            Return _moneda
        End Get
        Set(ByVal value As String)
            _moneda = value
        End Set
    End Property
#End Region

End Class
