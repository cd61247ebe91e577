''' <summary>
''' Charge type offered for a damage: id, display name and the code stored in the damage's cargo.
''' </summary>
Public Class PmTipoCargoBE

#Region "Atributos"
    ''' <summary>
    ''' Three separate values: id, the display name, and the code copied into a damage's cargo.
    ''' </summary>
    Private _id As Integer
    Private _nombre As String
    ''' <summary>
    ''' Kept exactly as given; this class neither trims it nor changes its case.
    ''' </summary>
    Private _codigo As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' id is 0 and both strings Nothing until set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores the three values unchecked.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal nombre As String, ByVal codigo As String)
        _id = id
        _nombre = nombre
        _codigo = codigo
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

    Public Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value
        End Set
    End Property
#End Region

End Class
