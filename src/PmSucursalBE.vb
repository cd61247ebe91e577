''' <summary>
''' Branch: id and name.
''' </summary>
Public Class PmSucursalBE

#Region "Atributos"
    ''' <summary>
    ''' Sync.RefrescarIndex matches branches by this id.
    ''' </summary>
    Private _id As Integer
    Private _nombre As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' id stays 0 and nombre Nothing until set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores both values unchecked.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal nombre As String)
        _id = id
        _nombre = nombre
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
#End Region

End Class
