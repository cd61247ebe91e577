''' <summary>
''' Holds the usuario, password, nombre, idSucursal and role values of one user record, with no
''' checks or changes. Each property returns exactly what the five-argument constructor or its
''' setter last stored.
''' </summary>
Public Class TrUsuarioBE

#Region "Atributos"
    Private _usuario As String
    Private _password As String
    Private _nombre As String
    Private _idSucursal As Integer
    Private _role As String
#End Region

#Region "Constructores"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The first three parameters are all String, so passing them in the wrong order still compiles
    ''' and silently swaps the values. Arguments are taken in the order usuario, password, nombre,
    ''' idSucursal, role.
    ''' </summary>
    Public Sub New(ByVal usuario As String, ByVal password As String, ByVal nombre As String, ByVal idSucursal As Integer, ByVal role As String)
        _usuario = usuario
        _password = password
        _nombre = nombre
        _idSucursal = idSucursal
        _role = role
    End Sub

#End Region

#Region "Propiedades"
    Public Property usuario() As String
        Get
            Return _usuario
        End Get
        Set(ByVal value As String)
            _usuario = value
        End Set
    End Property

    Public Property password() As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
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

    Public Property idSucursal() As Integer
        Get
            Return _idSucursal
        End Get
        Set(ByVal value As Integer)
            _idSucursal = value
        End Set
    End Property

    Public Property role() As String
        Get
            Return _role
        End Get
        Set(ByVal value As String)
            _role = value
        End Set
    End Property
#End Region

End Class
