''' <summary>
''' Describes a container type as an id, a type name and an integer size. The full constructor is
''' what CnContenedorBE uses to build its nested type. serializeDTO renames the fields for the
''' WRInspeccion DTO.
''' </summary>
Public Class CnTipoContenedorBE

    Private _id As Integer
    Private _tipo As String
    Private _tamano As Integer

    Public Sub New()

    End Sub
    Public Sub New(ByVal id As Integer, ByVal tipo As String, ByVal tamano As Integer)
        _id = id
        _tipo = tipo
        _tamano = tamano
    End Sub

    Public Property id As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Public Property tipo As String
        Get
            Return _tipo
        End Get
        Set(ByVal value As String)
            _tipo = value
        End Set
    End Property

    Public Property tamano As Integer
        Get
            Return _tamano
        End Get
        Set(ByVal value As Integer)
            _tamano = value
        End Set
    End Property

    ''' <summary>
    ''' Joins the name and the size with no separator. For example, tipo "X" and tamano 40 give
    ''' "X40", and a Nothing tipo gives only "40".
    ''' </summary>
    Public ReadOnly Property tipoTamano As String
        Get
            Return _tipo + _tamano.ToString
        End Get
    End Property

    ''' <summary>
    ''' _tipo is sent as nombre and _tamano as tamanio. The result is typed Object and callers cast
    ''' it.
    ''' </summary>
    Public Function serializeDTO() As Object

        Dim aux As New WRInspeccion.com_brivivia_econtainer_model_dto_CnTipoContenedorDTO

        aux.idTipoContenedor = _id
        aux.nombre = _tipo
        aux.tamanio = _tamano

        Return aux

    End Function

End Class
