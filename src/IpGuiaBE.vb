''' <summary>
''' Inspection guide (IP_GUIA): the container, who brought it, the movement and the priced totals.
''' estado is the send status: "W" waiting, "B" being sent, "S" sent. A guide without a document
''' has idDocumento 0, one without a client has a cliente with id -1, and transportadora is Nothing
''' until a carrier is chosen; IpGuiaDao.Create stores each of these as NULL.
''' </summary>
Public Class IpGuiaBE

#Region "Atributos"
    ''' <summary>
    ''' Used with InvariantCulture so the text is the same on any device culture; HH is the 24-hour
    ''' clock, so 2:07:09 PM is written 14:07:09.
    ''' </summary>
    Private Const FormatoFecha As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' Kept on the object but not sent by serializeDTO.
    ''' </summary>
    Private _idGuia As Integer
    Private _idDocumento As Integer
    Private _numeroContrato As String
    Private _bl As String
    ''' <summary>
    ''' Of the catalogue objects only the id is sent, so their names are for display.
    ''' </summary>
    Private _sucursal As PmSucursalBE
    Private _patio As PmPatioBE
    Private _naviera As NvNavieraBE
    ''' <summary>
    ''' Only the parameterless constructor leaves it Nothing; the database constructor always builds
    ''' one from whatever idTransportadora holds.
    ''' </summary>
    Private _transportadora As TrTransportadoraBE
    ''' <summary>
    ''' Not sent by serializeDTO; the parameterless constructor makes an empty one so the inspection
    ''' can fill it in.
    ''' </summary>
    Private _contenedor As CnContenedorBE
    Private _estadoFisico As CnEstadoFisicoBE
    Private _tipoMovimiento As PmTipoMovimientoBE
    Private _claseMovimiento As PmClaseMovimientoBE
    ''' <summary>
    ''' The inspector stored with the guide; serializeDTO sends it apart from usuario, which is
    ''' whoever is logged in at sending time.
    ''' </summary>
    Private _inspector As String
    ''' <summary>
    ''' Never Nothing after either constructor; a guide without a client carries id -1, which is
    ''' sent as is.
    ''' </summary>
    Private _cliente As TrClienteBE
    Private _cedulaConductor As String
    Private _nombreConductor As String
    Private _placa As String
    Private _fullEmpty As String
    ''' <summary>
    ''' The parameterless constructor leaves it at Date's default, which would be formatted and sent
    ''' like any other date.
    ''' </summary>
    Private _fechaInspeccion As Date
    Private _oxidacion As String
    Private _precinto As String
    ''' <summary>
    ''' Stored and sent unchanged; nothing in this class applies it to the totals.
    ''' </summary>
    Private _tasa As Double
    ''' <summary>
    ''' The totals are stored and sent as given; no code here derives subtotal, IVA or total from
    ''' each other or from the damage lines.
    ''' </summary>
    Private _tiempoTotalHorasHombre As Double
    Private _valorTotalHorasHombre As Double
    Private _valorTotalMaterial As Double
    Private _valorSubtotal As Double
    Private _valorIva As Double
    Private _valorTotal As Double
    Private _tipoInspeccion As String
    ''' <summary>
    ''' Not sent by serializeDTO; the database constructor sets it and nothing else in this class
    ''' changes it.
    ''' </summary>
    Private _estado As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' A new guide: an empty container, no document, no client (id -1) and no carrier.
    ''' </summary>
    Public Sub New()
        ' Only the container and client are created; sucursal, patio, naviera, estadoFisico,
        ' tipoMovimiento and claseMovimiento stay Nothing and must be set before serializeDTO
        ' reads their ids.
        _idDocumento = 0
        _contenedor = New CnContenedorBE
        _cliente = New TrClienteBE(-1, Nothing)
    End Sub

    ''' <summary>
    ''' Builds a stored guide from the columns IpGuiaDao reads. ID_DOCUMENTO, ID_CLIENTE and
    ''' NOMBRE_CLIENTE come as read and may be DBNull: a NULL document gives idDocumento 0, a NULL
    ''' client id gives client id -1 and a NULL client name gives Nothing.
    ''' </summary>
    Public Sub New(ByVal idGuia As Integer, ByVal idDocumento As Object, ByVal numeroContrato As String, ByVal bl As String, _
                   ByVal idSucursal As Integer, ByVal sucursal As String, ByVal idPatio As Integer, ByVal patio As String, ByVal tipoPatio As String, _
                   ByVal idNaviera As Integer, ByVal naviera As String, ByVal idTabla As Integer, _
                   ByVal idTransportadora As Integer, ByVal transportadora As String, _
                   ByVal idContenedor As Integer, ByVal sigla As String, ByVal numero As String, ByVal digito As String, _
                   ByVal idMaterial As Integer, ByVal material As String, ByVal idTipoContenedor As Integer, ByVal tipoContenedor As String, ByVal tamanio As Integer, _
                   ByVal fechaFabricacion As Date, ByVal maxWeight As Integer, ByVal tara As Integer, _
                   ByVal idEstadoFisico As Integer, ByVal estadoFisico As String, _
                   ByVal idTipoMovimiento As Integer, ByVal tipoMovimiento As String, ByVal idClaseMovimiento As Integer, ByVal claseMovimiento As String, _
                   ByVal inspector As String, ByVal idCliente As Object, ByVal nombreCliente As Object, _
                   ByVal cedulaConductor As String, ByVal nombreConductor As String, ByVal placa As String, ByVal fullEmpty As String, _
                   ByVal fechaInspeccion As Date, ByVal oxidacion As String, ByVal precinto As String, ByVal tasa As Double, _
                   ByVal tiempoTotalHorasHombre As Double, ByVal valorTotalHorasHombre As Double, ByVal valorTotalMaterial As Double, _
                   ByVal valorSubtotal As Double, ByVal valorIva As Double, ByVal valorTotal As Double, _
                   ByVal tipoInspeccion As String, ByVal estado As String)
        _idGuia = idGuia
        ' CInt converts whatever numeric type the reader returns, e.g. a boxed 57 gives 57.
        If IsDBNull(idDocumento) Then _idDocumento = 0 Else _idDocumento = CInt(idDocumento)
        _numeroContrato = numeroContrato
        _bl = bl
        _sucursal = New PmSucursalBE(idSucursal, sucursal)
        ' The yard is tied to the guide's own idSucursal rather than to a separate column.
        _patio = New PmPatioBE(idPatio, patio, tipoPatio, idSucursal)
        _naviera = New NvNavieraBE(idNaviera, naviera, idTabla)
        _transportadora = New TrTransportadoraBE(idTransportadora, transportadora)
        ' The argument order here differs from this constructor's parameters: container type comes
        ' before material, and fechaFabricacion after material.
        _contenedor = New CnContenedorBE(idContenedor, sigla, numero, digito, idTipoContenedor, tipoContenedor, tamanio, idMaterial, material, fechaFabricacion, maxWeight, tara)
        _estadoFisico = New CnEstadoFisicoBE(idEstadoFisico, estadoFisico)
        _tipoMovimiento = New PmTipoMovimientoBE(idTipoMovimiento, tipoMovimiento)
        ' The third value of the movement class is not read from this row and is passed as
        ' Nothing.
        _claseMovimiento = New PmClaseMovimientoBE(idClaseMovimiento, claseMovimiento, Nothing)
        _inspector = inspector
        ' If with three operands evaluates only the chosen branch, so CInt and CStr never see a
        ' DBNull, e.g. ID_CLIENTE NULL with a NULL name gives a client (-1, Nothing).
        _cliente = New TrClienteBE(If(IsDBNull(idCliente), -1, CInt(idCliente)), If(IsDBNull(nombreCliente), Nothing, CStr(nombreCliente)))
        _cedulaConductor = cedulaConductor
        _nombreConductor = nombreConductor
        _placa = placa
        _fullEmpty = fullEmpty
        _fechaInspeccion = fechaInspeccion
        _oxidacion = oxidacion
        _precinto = precinto
        _tasa = tasa
        _tiempoTotalHorasHombre = tiempoTotalHorasHombre
        _valorTotalHorasHombre = valorTotalHorasHombre
        _valorTotalMaterial = valorTotalMaterial
        _valorSubtotal = valorSubtotal
        _valorIva = valorIva
        _valorTotal = valorTotal
        _tipoInspeccion = tipoInspeccion
        _estado = estado
    End Sub

#End Region

#Region "Propiedades"
    Public Property idGuia() As Integer
        Get
            Return _idGuia
        End Get
        Set(ByVal value As Integer)
            _idGuia = value
        End Set
    End Property

    Public Property idDocumento() As Integer
        Get
            Return _idDocumento
        End Get
        Set(ByVal value As Integer)
            _idDocumento = value
        End Set
    End Property

    Public Property numeroContrato() As String
        Get
            Return _numeroContrato
        End Get
        Set(ByVal value As String)
            _numeroContrato = value
        End Set
    End Property

    Public Property bl() As String
        Get
            Return _bl
        End Get
        Set(ByVal value As String)
            _bl = value
        End Set
    End Property

    Public Property sucursal() As PmSucursalBE
        Get
            Return _sucursal
        End Get
        Set(ByVal value As PmSucursalBE)
            _sucursal = value
        End Set
    End Property

    Public Property patio() As PmPatioBE
        Get
            Return _patio
        End Get
        Set(ByVal value As PmPatioBE)
            _patio = value
        End Set
    End Property

    Public Property naviera() As NvNavieraBE
        Get
            Return _naviera
        End Get
        Set(ByVal value As NvNavieraBE)
            _naviera = value
        End Set
    End Property

    ''' <summary>
    ''' Set by FrmConsultarTransportadora when a carrier is chosen.
    ''' </summary>
    Public Property transportadora() As TrTransportadoraBE
        Get
            Return _transportadora
        End Get
        Set(ByVal value As TrTransportadoraBE)
            _transportadora = value
        End Set
    End Property

    Public Property contenedor() As CnContenedorBE
        Get
            Return _contenedor
        End Get
        Set(ByVal value As CnContenedorBE)
            _contenedor = value
        End Set
    End Property

    Public Property estadoFisico() As CnEstadoFisicoBE
        Get
            Return _estadoFisico
        End Get
        Set(ByVal value As CnEstadoFisicoBE)
            _estadoFisico = value
        End Set
    End Property

    Public Property tipoMovimiento() As PmTipoMovimientoBE
        Get
            Return _tipoMovimiento
        End Get
        Set(ByVal value As PmTipoMovimientoBE)
            _tipoMovimiento = value
        End Set
    End Property

    Public Property claseMovimiento() As PmClaseMovimientoBE
        Get
            Return _claseMovimiento
        End Get
        Set(ByVal value As PmClaseMovimientoBE)
            _claseMovimiento = value
        End Set
    End Property

    Public Property inspector() As String
        Get
            Return _inspector
        End Get
        Set(ByVal value As String)
            _inspector = value
        End Set
    End Property

    ''' <summary>
    ''' Replaced by FrmConsultarCliente with the client picked from the web search.
    ''' </summary>
    Public Property cliente() As TrClienteBE
        Get
            Return _cliente
        End Get
        Set(ByVal value As TrClienteBE)
            _cliente = value
        End Set
    End Property

    Public Property cedulaConductor() As String
        Get
            Return _cedulaConductor
        End Get
        Set(ByVal value As String)
            _cedulaConductor = value
        End Set
    End Property

    Public Property nombreConductor() As String
        Get
            Return _nombreConductor
        End Get
        Set(ByVal value As String)
            _nombreConductor = value
        End Set
    End Property

    Public Property placa() As String
        Get
            Return _placa
        End Get
        Set(ByVal value As String)
            _placa = value
        End Set
    End Property

    Public Property fullEmpty() As String
        Get
            Return _fullEmpty
        End Get
        Set(ByVal value As String)
            _fullEmpty = value
        End Set
    End Property

    Public Property fechaInspeccion() As Date
        Get
            Return _fechaInspeccion
        End Get
        Set(ByVal value As Date)
            _fechaInspeccion = value
        End Set
    End Property

    Public Property oxidacion() As String
        Get
            Return _oxidacion
        End Get
        Set(ByVal value As String)
            _oxidacion = value
        End Set
    End Property

    Public Property precinto() As String
        Get
            Return _precinto
        End Get
        Set(ByVal value As String)
            _precinto = value
        End Set
    End Property

    Public Property tasa() As Double
        Get
            Return _tasa
        End Get
        Set(ByVal value As Double)
            _tasa = value
        End Set
    End Property

    Public Property tiempoTotalHorasHombre() As Double
        Get
            Return _tiempoTotalHorasHombre
        End Get
        Set(ByVal value As Double)
            _tiempoTotalHorasHombre = value
        End Set
    End Property

    Public Property valorTotalHorasHombre() As Double
        Get
            Return _valorTotalHorasHombre
        End Get
        Set(ByVal value As Double)
            _valorTotalHorasHombre = value
        End Set
    End Property

    Public Property valorTotalMaterial() As Double
        Get
            Return _valorTotalMaterial
        End Get
        Set(ByVal value As Double)
            _valorTotalMaterial = value
        End Set
    End Property

    Public Property valorSubtotal() As Double
        Get
            Return _valorSubtotal
        End Get
        Set(ByVal value As Double)
            _valorSubtotal = value
        End Set
    End Property

    Public Property valorIva() As Double
        Get
            Return _valorIva
        End Get
        Set(ByVal value As Double)
            _valorIva = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of valorSubtotal and valorIva; setting one does not update the others.
    ''' </summary>
    Public Property valorTotal() As Double
        Get
            Return _valorTotal
        End Get
        Set(ByVal value As Double)
            _valorTotal = value
        End Set
    End Property

    Public Property tipoInspeccion() As String
        Get
            Return _tipoInspeccion
        End Get
        Set(ByVal value As String)
            _tipoInspeccion = value
        End Set
    End Property

    ''' <summary>
    ''' Holds "W", "B" or "S" as described above; callers change it through this setter.
    ''' </summary>
    Public Property estado() As String
        Get
            Return _estado
        End Get
        Set(ByVal value As String)
            _estado = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The guide as crearPreliquidacion takes it. Dates go as "yyyy-MM-dd HH:mm:ss"; fecha is the
    ''' moment of sending, usuario the logged-in user, terminal and bateria the device's serial
    ''' number and battery percentage. Without a carrier idTransportadora goes as 0.
    ''' </summary>
    Public Function serializeDTO() As WRInspeccion.com_brivivia_econtainer_model_dto_IpPreliquidacionDTO
        Dim aux As New WRInspeccion.com_brivivia_econtainer_model_dto_IpPreliquidacionDTO

        aux.idDocumento = _idDocumento
        aux.numeroContrato = _numeroContrato
        aux.bl = _bl
        ' Throws a NullReferenceException if sucursal, patio, naviera, tipoMovimiento,
        ' claseMovimiento, estadoFisico or cliente is Nothing.
        aux.idSucursal = _sucursal.id
        aux.idPatio = _patio.id
        aux.idNaviera = _naviera.id
        ' When there is no carrier the DTO's idTransportadora is left untouched rather than
        ' assigned.
        If _transportadora IsNot Nothing Then aux.idTransportadora = _transportadora.id
        ' A guide without a client sends -1 here, not 0 or an empty value.
        aux.idCliente = _cliente.id
        aux.cedulaConductor = _cedulaConductor
        aux.nombreConductor = _nombreConductor
        aux.placa = _placa
        aux.fullEmpty = _fullEmpty
        aux.idTipoMovimiento = _tipoMovimiento.id
        aux.idClaseMovimiento = _claseMovimiento.id
        ' Formatted with InvariantCulture so the separators do not follow the device culture.
        aux.fechaInspeccion = _fechaInspeccion.ToString(FormatoFecha, Globalization.CultureInfo.InvariantCulture)
        aux.inspector = _inspector
        aux.idEstadoFisico = _estadoFisico.id
        aux.oxidacion = _oxidacion
        aux.precinto = _precinto
        aux.tasa = _tasa
        aux.tiempoTotalHorasHombre = _tiempoTotalHorasHombre
        aux.valorTotalHorasHombre = _valorTotalHorasHombre
        aux.valorTotalMaterial = _valorTotalMaterial
        aux.valorSubtotal = _valorSubtotal
        aux.valorIva = _valorIva
        aux.valorTotal = _valorTotal
        aux.tipoInspeccion = _tipoInspeccion
        ' Read at sending time, so a guide sent later reports the device's battery at that moment,
        ' not at the inspection.
        aux.terminal = Device.SerialNumber
        ' Requires a logged-in user; after FrmMenu's CerrarSesion sets _Definitions.usuario to
        ' Nothing this line would throw.
        aux.usuario = _Definitions.usuario.usuario
        aux.bateria = Device.BatteryLife.ToString()
        ' DateTime.Now is read on each call, so two serializations of the same guide carry
        ' different fecha values.
        aux.fecha = DateTime.Now.ToString(FormatoFecha, Globalization.CultureInfo.InvariantCulture)

        Return aux
    End Function

End Class
