''' <summary>
''' One damage line of a guide (IP_DETALLE_GUIA): element, damage and repair from the catalogues,
''' where it is, its size (dimInferior x dimSuperior), the priced values, the charge type code in
''' cargo ("U" is charged to the user) and the pricing algorithm used. readerOnly marks a damage
''' that came with the contract, which the damage list does not delete.
''' </summary>
Public Class IpDetalleGuiaBE

#Region "Atributos"
    ''' <summary>
    ''' Not sent by serializeDTO.
    ''' </summary>
    Private _idGuia As Integer
    ''' <summary>
    ''' Not sent by serializeDTO either; it is only kept on the object.
    ''' </summary>
    Private _item As Integer
    ''' <summary>
    ''' With dano and reparacion, serializeDTO calls serializeDTO on it, so all three must be set
    ''' before sending.
    ''' </summary>
    Private _elemento As TcElementoBE
    Private _dano As TcDanioBE
    Private _reparacion As TcReparacionBE
    Private _ubicacion As String
    ''' <summary>
    ''' Shown first in dimension and sent unchanged to the DTO.
    ''' </summary>
    Private _dimInferior As Integer
    Private _dimSuperior As Integer
    Private _tiempoHoraHombre As Double
    Private _valorHoraHombre As Double
    ''' <summary>
    ''' The priced values are stored and sent as given; nothing here recomputes valorReparacion from
    ''' hours, rate or material.
    ''' </summary>
    Private _valorMaterial As Double
    Private _valorReparacion As Double
    ''' <summary>
    ''' A text code, not a flag, so comparisons against "U" are exact and case-sensitive.
    ''' </summary>
    Private _cargo As String
    Private _algoritmo As Integer
    Private _sobrecargo As Double
    ''' <summary>
    ''' Neither constructor sets it, so it starts False and only the caller can mark a line as
    ''' coming with the contract.
    ''' </summary>
    Private _readerOnly As Boolean
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Leaves elemento, dano and reparacion Nothing; the description properties then return empty
    ''' text, but serializeDTO needs all three set first.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Takes the IP_DETALLE_GUIA columns as IpDetalleGuiaDao.GetListByIdGuia reads them, with
    ''' DIMENSION_LARGO (dimSuperior) before DIMENSION_ANCHO (dimInferior). The catalogue codes and
    ''' names come from LEFT OUTER JOINs and may be DBNull, which gives Nothing.
    ''' </summary>
    Public Sub New(ByVal idGuia As Integer, ByVal item As Integer, _
                   ByVal codigoElemento As Object, ByVal elemento As Object, ByVal codigoDano As Object, ByVal dano As Object, _
                   ByVal codigoReparacion As Object, ByVal reparacion As Object, ByVal ubicacion As String, _
                   ByVal dimSuperior As Integer, ByVal dimInferior As Integer, ByVal tiempoHoraHombre As Double, _
                   ByVal valorHoraHombre As Double, ByVal valorMaterial As Double, ByVal valorReparacion As Double, _
                   ByVal cargo As String, ByVal algoritmo As Integer, ByVal sobrecargo As Double)
        _idGuia = idGuia
        _item = item
        ' The catalogue objects are always created, even from NULL columns, so for a row without
        ' an element descripcionElemento gives " " (two Nothing parts joined by a space) rather
        ' than an empty string.
        _elemento = New TcElementoBE(Texto(codigoElemento), Texto(elemento))
        _dano = New TcDanioBE(Texto(codigoDano), Texto(dano))
        _reparacion = New TcReparacionBE(Texto(codigoReparacion), Texto(reparacion))
        _ubicacion = ubicacion
        _dimSuperior = dimSuperior
        _dimInferior = dimInferior
        _tiempoHoraHombre = tiempoHoraHombre
        _valorHoraHombre = valorHoraHombre
        _valorMaterial = valorMaterial
        _valorReparacion = valorReparacion
        _cargo = cargo
        _algoritmo = algoritmo
        _sobrecargo = sobrecargo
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

    Public Property item() As Integer
        Get
            Return _item
        End Get
        Set(ByVal value As Integer)
            _item = value
        End Set
    End Property

    Public Property elemento() As TcElementoBE
        Get
            Return _elemento
        End Get
        Set(ByVal value As TcElementoBE)
            _elemento = value
        End Set
    End Property

    Public Property dano() As TcDanioBE
        Get
            Return _dano
        End Get
        Set(ByVal value As TcDanioBE)
            _dano = value
        End Set
    End Property

    Public Property reparacion() As TcReparacionBE
        Get
            Return _reparacion
        End Get
        Set(ByVal value As TcReparacionBE)
            _reparacion = value
        End Set
    End Property

    Public Property ubicacion() As String
        Get
            Return _ubicacion
        End Get
        Set(ByVal value As String)
            _ubicacion = value
        End Set
    End Property

    Public Property dimInferior() As Integer
        Get
            Return _dimInferior
        End Get
        Set(ByVal value As Integer)
            _dimInferior = value
        End Set
    End Property

    Public Property dimSuperior() As Integer
        Get
            Return _dimSuperior
        End Get
        Set(ByVal value As Integer)
            _dimSuperior = value
        End Set
    End Property

    Public Property tiempoHoraHombre() As Double
        Get
            Return _tiempoHoraHombre
        End Get
        Set(ByVal value As Double)
            _tiempoHoraHombre = value
        End Set
    End Property

    Public Property valorHoraHombre() As Double
        Get
            Return _valorHoraHombre
        End Get
        Set(ByVal value As Double)
            _valorHoraHombre = value
        End Set
    End Property

    Public Property valorMaterial() As Double
        Get
            Return _valorMaterial
        End Get
        Set(ByVal value As Double)
            _valorMaterial = value
        End Set
    End Property

    Public Property valorReparacion() As Double
        Get
            Return _valorReparacion
        End Get
        Set(ByVal value As Double)
            _valorReparacion = value
        End Set
    End Property

    Public Property cargo() As String
        Get
            Return _cargo
        End Get
        Set(ByVal value As String)
            _cargo = value
        End Set
    End Property

    Public Property algoritmo() As Integer
        Get
            Return _algoritmo
        End Get
        Set(ByVal value As Integer)
            _algoritmo = value
        End Set
    End Property

    Public Property sobrecargo() As Double
        Get
            Return _sobrecargo
        End Get
        Set(ByVal value As Double)
            _sobrecargo = value
        End Set
    End Property

    Public Property readerOnly() As Boolean
        Get
            Return _readerOnly
        End Get
        Set(ByVal value As Boolean)
            _readerOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only texts for the damage list grid: "codigo nombre" of the element, damage and repair.
    ''' </summary>
    Public ReadOnly Property descripcionElemento() As String
        Get
            If _elemento Is Nothing Then Return String.Empty
            Return _elemento.codigo & " " & _elemento.nombre
        End Get
    End Property

    Public ReadOnly Property descripcionDano() As String
        Get
            If _dano Is Nothing Then Return String.Empty
            Return _dano.codigo & " " & _dano.nombre
        End Get
    End Property

    Public ReadOnly Property descripcionReparacion() As String
        Get
            If _reparacion Is Nothing Then Return String.Empty
            Return _reparacion.codigo & " " & _reparacion.nombre
        End Get
    End Property

    ''' <summary>
    ''' Returns the same value as ubicacion, exposed without a setter for display.
    ''' </summary>
    Public ReadOnly Property ubicacionPosicion() As String
        Get
            Return _ubicacion
        End Get
    End Property

    ''' <summary>
    ''' Inferior first, e.g. dimInferior 30 and dimSuperior 120 give "30 x 120".
    ''' </summary>
    Public ReadOnly Property dimension() As String
        Get
            Return _dimInferior & " x " & _dimSuperior
        End Get
    End Property
#End Region

    ''' <summary>
    ''' DBNull becomes Nothing; any other value goes through CStr, so a numeric code read from the
    ''' database becomes its text.
    ''' </summary>
    Private Shared Function Texto(ByVal valor As Object) As String
        If IsDBNull(valor) Then Return Nothing
        Return CStr(valor)
    End Function

    ''' <summary>
    ''' idGuia, item and readerOnly are left out; only the catalogue DTOs, place, size, priced
    ''' values, cargo, algoritmo and sobrecargo reach the server.
    ''' </summary>
    Public Function serializeDTO() As WRInspeccion.com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO
        Dim aux As New WRInspeccion.com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO

        aux.elemento = _elemento.serializeDTO
        aux.dano = _dano.serializeDTO
        aux.reparacion = _reparacion.serializeDTO
        aux.ubicacion = _ubicacion
        aux.dimSuperior = _dimSuperior
        aux.dimInferior = _dimInferior
        aux.tiempoHoraHombre = _tiempoHoraHombre
        aux.valorHoraHombre = _valorHoraHombre
        aux.valorMaterial = _valorMaterial
        aux.valorReparacion = _valorReparacion
        aux.cargo = _cargo
        aux.algoritmo = _algoritmo
        aux.sobrecargo = _sobrecargo

        Return aux
    End Function

End Class
