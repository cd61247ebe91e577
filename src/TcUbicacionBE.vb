''' <summary>
''' Pairs a location code with an element code as plain values. They are set by the two-argument
''' constructor or the setters; the empty constructor leaves both as Nothing.
''' </summary>
Public Class TcUbicacionBE

#Region "Atributos"
    Private _codigoUbicacion As String
    Private _codigoElemento As String
#End Region

#Region "Constructores"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores both codes as given, with no checks.
    ''' </summary>
    Public Sub New(ByVal codigoUbicacion As String, ByVal codigoElemento As String)
        _codigoUbicacion = codigoUbicacion
        _codigoElemento = codigoElemento
    End Sub

#End Region

#Region "Propiedades"
    Public Property codigoUbicacion() As String
        Get
            Return _codigoUbicacion
        End Get
        Set(ByVal value As String)
            _codigoUbicacion = value
        End Set
    End Property

    Public Property codigoElemento() As String
        Get
            Return _codigoElemento
        End Get
        Set(ByVal value As String)
            _codigoElemento = value
        End Set
    End Property
#End Region

End Class
