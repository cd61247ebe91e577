''' <summary>
''' Yard of a branch. tipo is the yard type ("I" for an inland yard).
''' </summary>
Public Class PmPatioBE

#Region "Atributos"
    Private _id As Integer
    Private _nombre As String
    ''' <summary>
    ''' Only "I" has a stated meaning; any other value is kept as given.
    ''' </summary>
    Private _tipo As String
    ''' <summary>
    ''' A Long, while PmSucursalBE.id is an Integer; comparing the two widens the Integer, so equal
    ''' numbers still match.
    ''' </summary>
    Private _idSucursal As Long
#End Region

#Region "Constructores"
    ''' <summary>
    ''' id and idSucursal start at 0, nombre and tipo at Nothing, until the properties set them.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores all four values as given, with no checks on tipo or on the branch id.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal nombre As String, ByVal tipo As String, ByVal idSucursal As Long)
        _id = id
        _nombre = nombre
        _tipo = tipo
        _idSucursal = idSucursal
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

    Public Property tipo() As String
        Get
            Return _tipo
        End Get
        Set(ByVal value As String)
            _tipo = value
        End Set
    End Property

    Public Property idSucursal() As Long
        Get
            Return _idSucursal
        End Get
        Set(ByVal value As Long)
            _idSucursal = value
        End Set
    End Property
#End Region

End Class
