''' <summary>
''' Repair of the repair catalogue: code and name.
''' </summary>
Public Class TcReparacionBE

#Region "Atributos"
    ''' <summary>
    ''' Code of the repair; TcReparacionDao keys _Definitions.HashtableReparaciones by it.
    ''' </summary>
    Private _codigo As String
    Private _nombre As String
#End Region

#Region "Constructores"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets both fields unchecked; the name is Nothing when TcReparacionDao reads a NULL NOMBRE.
    ''' </summary>
    Public Sub New(ByVal codigo As String, ByVal nombre As String)
        _codigo = codigo
        _nombre = nombre
    End Sub

#End Region

#Region "Propiedades"
    Public Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value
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

    ''' <summary>
    ''' Returns a new inspection-service DTO with the code in codigoReparacion and the name in
    ''' nombre, both copied unchanged, Nothing included.
    ''' </summary>
    Public Function serializeDTO() As WRInspeccion.com_brivivia_econtainer_model_dto_TcReparacionDTO
        Dim aux As New WRInspeccion.com_brivivia_econtainer_model_dto_TcReparacionDTO

        aux.codigoReparacion = _codigo
        aux.nombre = _nombre

        Return aux
    End Function

End Class
