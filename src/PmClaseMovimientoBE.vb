''' <summary>
''' Movement class. idTipoMovimiento is held as text, as PM_CLASE_MOVIMIENTO is read and filtered.
''' </summary>
Public Class PmClaseMovimientoBE

#Region "Atributos"
    Private _id As Integer
    Private _nombre As String
    ''' <summary>
    ''' Held as text, so matching it against a movement type's Integer id needs a conversion, and
    ''' "1" and "01" differ as strings.
    ''' </summary>
    Private _idTipoMovimiento As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Leaves id at 0 and both strings at Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores the values unchecked; idTipoMovimiento keeps whatever text it is handed, Nothing
    ''' included.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal nombre As String, ByVal idTipoMovimiento As String)
        _id = id
        _nombre = nombre
        _idTipoMovimiento = idTipoMovimiento
    End Sub

#End Region

#Region "Propiedades"
    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Public Property nombre() As String
        Get
            Return _nombre
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property

    Public Property idTipoMovimiento() As String
        Get
            Return _idTipoMovimiento
        End Get
        Set(ByVal value As String)
            _idTipoMovimiento = value
        End Set
    End Property
#End Region

End Class
