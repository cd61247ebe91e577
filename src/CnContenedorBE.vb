''' <summary>
''' Holds one container's data: the sigla, numero and digito strings, a nested container type and
''' material, a manufacturing date, and two integer weights. The long constructor takes flat values
''' and builds the nested CnTipoContenedorBE and CnMaterialBE itself, so callers pass only ids,
''' names and size. serializeDTO turns the object into a WRInspeccion web-service DTO and asks each
''' nested object for its own DTO. Both nested objects must be set before serializing, because
''' serializeDTO calls into them without checking.
''' </summary>
Public Class CnContenedorBE

    Private _id As Integer
    Private _sigla As String
    Private _numero As String
    Private _digito As String
    Private _tipoContenedor As CnTipoContenedorBE
    Private _material As CnMaterialBE
    Private _fechaFabricacion As DateTime
    Private _maxWeight As Integer
    Private _tare As Integer

    ''' <summary>
    ''' Weights start at zero, and the nested type and material stay Nothing, so calling
    ''' serializeDTO on an object built this way raises a NullReferenceException until both are
    ''' assigned.
    ''' </summary>
    Public Sub New()
        _maxWeight = 0
        _tare = 0
    End Sub
    ''' <summary>
    ''' TAMANIO goes only into the nested type, and the three type values and the two material
    ''' values are not kept as separate fields. For example, ID_TIPO_CONTENEDOR 3, TIPO_CONTENEDOR
    ''' "X" and TAMANIO 40 give a type whose tipoTamano is "X40".
    ''' </summary>
    Public Sub New(ByVal ID_CONTENEDOR As Integer, ByVal SIGLA As String, ByVal NUMERO As String, ByVal DIGITO As String, ByVal ID_TIPO_CONTENEDOR As Integer, ByVal TIPO_CONTENEDOR As String, ByVal TAMANIO As Integer, ByVal ID_MATERIAL As Integer, ByVal MATERIAL As String, ByVal FECHA_FABRICACION As DateTime, ByVal MAX_WEIGHT As Integer, ByVal TARA As Integer)
        _id = ID_CONTENEDOR
        _sigla = SIGLA
        _numero = NUMERO
        _digito = DIGITO
        _tipoContenedor = New CnTipoContenedorBE(ID_TIPO_CONTENEDOR, TIPO_CONTENEDOR, TAMANIO)
        _material = New CnMaterialBE(ID_MATERIAL, MATERIAL)
        _fechaFabricacion = FECHA_FABRICACION
        _maxWeight = MAX_WEIGHT
        _tare = TARA
    End Sub
    Public Property id As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property
    Public Property sigla As String
        Get
            Return _sigla
        End Get
        Set(ByVal value As String)
            _sigla = value
        End Set
    End Property
    Public Property numero As String
        Get
            Return _numero
        End Get
        Set(ByVal value As String)
            _numero = value
        End Set
    End Property
    Public Property digito As String
        Get
            Return _digito
        End Get
        Set(ByVal value As String)
            _digito = value
        End Set
    End Property
    Public Property tipoContenedor As CnTipoContenedorBE
        Get
            Return _tipoContenedor
        End Get
        Set(ByVal value As CnTipoContenedorBE)
            _tipoContenedor = value
        End Set
    End Property
    Public Property material As CnMaterialBE
        Get
            Return _material
        End Get
        Set(ByVal value As CnMaterialBE)
            _material = value
        End Set
    End Property
    Public Property fechaFabricacion As DateTime
        Get
            Return _fechaFabricacion
        End Get
        Set(ByVal value As DateTime)
            _fechaFabricacion = value
        End Set
    End Property
    Public Property maxWeight As Integer
        Get
            Return _maxWeight
        End Get
        Set(ByVal value As Integer)
            _maxWeight = value
        End Set
    End Property
    Public Property tare As Integer
        Get
            Return _tare
        End Get
        Set(ByVal value As Integer)
            _tare = value
        End Set
    End Property

    ''' <summary>
    ''' The result is typed Object, so callers must cast it to the DTO type. The id is not copied,
    ''' and the nested type and material become DTOs through their own serializeDTO methods.
    ''' </summary>
    Public Function serializeDTO() As Object
        Dim aux As New WRInspeccion.com_brivivia_econtainer_model_dto_CnContenedorDTO

        aux.sigla = _sigla
        aux.numero = _numero
        aux.digito = _digito
        aux.tipoContenedor = _tipoContenedor.serializeDTO
        aux.material = _material.serializeDTO
        ' The date travels as text built with the current culture's short-date pattern, so the
        ' string depends on the device's regional settings, and the time of day is dropped.
        aux.fechaFabricacion = _fechaFabricacion.ToShortDateString()
        aux.maxWeight = _maxWeight
        aux.tare = _tare

        Return aux
    End Function
End Class
