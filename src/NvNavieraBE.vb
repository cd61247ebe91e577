''' <summary>
''' Shipping line. idTablaCostos is the id of its repair cost table, the key of HashtableTablaCostos.
''' </summary>
Public Class NvNavieraBE

#Region "Atributos"
    ''' <summary>
    ''' Integer, so it reads 0 until the three-value constructor or the property sets it.
    ''' </summary>
    Private _id As Integer
    Private _nombre As String
    ''' <summary>
    ''' Integer like id: a shipping line made with the parameterless constructor points at cost
    ''' table 0 until this is set.
    ''' </summary>
    Private _idTablaCostos As Integer
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Leaves id and idTablaCostos at 0 and nombre at Nothing; callers fill them through the
    ''' properties.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores the three values as given, with no checks.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal nombre As String, ByVal idTablaCostos As Integer)
        _id = id
        _nombre = nombre
        _idTablaCostos = idTablaCostos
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

    Public Property idTablaCostos() As Integer
        Get
            Return _idTablaCostos
        End Get
        Set(ByVal value As Integer)
            _idTablaCostos = value
        End Set
    End Property
#End Region

End Class
