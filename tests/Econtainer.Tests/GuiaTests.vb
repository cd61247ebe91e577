Imports System.Data.SqlServerCe
Imports Econtainer.WRSincronizacion

''' <summary>
''' An inspection with two damages saved, loaded again at login (consultarGuias) and deleted.
''' </summary>
Public Class GuiaTests

    ''' <summary>
    ''' Each fact gets a new instance of this class, so the constructor below runs again and every
    ''' test starts from its own empty database.
    ''' </summary>
    Private servicio As New ServiceInspecciones

    Public Sub New()
        BaseNueva()
        ' One row of every catalogue the saved guide joins.
        Using db As New SqlCeConnection(SqlCEDataSource)
            db.Open()
            ' The ids and codes written here are the ones Inspeccion builds its guide from (branch
            ' 1, yard 11, carrier 1 and 7, state 2, movement 1, codes PL, AB and EN), so a saved
            ' guide finds a row of each when it is loaded again.
            Call New PmSucursalDao().Create(New com_brivivia_econtainer_model_dto_PmSucursalDTO With {.idSucursal = 1, .nombre = "Cartagena"}, db)
            Call New PMPatioDao().Create(New com_brivivia_econtainer_model_dto_PmPatiosDTO With {.idPatio = 11, .nombre = "Mamonal", .idSucursal = 1, .tipo = "I"}, db)
            Call New NvNavieraDao().Create(New com_brivivia_econtainer_model_dto_NvNavieraDTO With {.idNaviera = 1, .nombre = "Naviera del Caribe", .idTabla = 10}, db)
            Call New CnTipoContenedorDao().Create(New com_brivivia_econtainer_model_dto_CnTipoContenedorDTO With {.idTipoContenedor = 1, .nombre = "DR", .tamanio = 20}, db)
            Call New CnMaterialDao().Create(New com_brivivia_econtainer_model_dto_CnMaterialDTO With {.idMaterial = 1, .nombre = "Acero"}, db)
            Call New CnEstadoFisicoDao().Create(New com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO With {.idEstadoFisico = 2, .nombre = "Averiado"}, db)
            Call New TrTransportadoraDao().Create(New com_brivivia_econtainer_model_dto_TrTransportadoraDTO With {.idTransportadora = 7, .nombre = "Transportes Uno"}, db)
            Call New PmTipoMovimientoDao().Create(New com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO With {.idTipoMovimiento = 1, .nombre = "Entrada"}, db)
            Call New PmClaseMovimientoDao().Create(New com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO With {.idClaseMovimiento = 1, .nombre = "Importacion", .idTipoMovimiento = 1}, db)
            Call New TcElementoDao().Create(New com_brivivia_econtainer_model_dto_TcElementosDTO With {.codigoElemento = "PL", .nombre = "Panel de Techo"}, db)
            Call New TcDanioDao().Create(New com_brivivia_econtainer_model_dto_TcDaniosDTO With {.codigoDanio = "AB", .nombre = "Abollado"}, db)
            Call New TcReparacionDao().Create(New com_brivivia_econtainer_model_dto_TcReparacionDTO With {.codigoReparacion = "EN", .nombre = "Enderezar"}, db)
        End Using
        ' This runs after the Using block has inserted every row and closed its connection, so it
        ' reads the catalogues just written.
        servicio.consultarTablas()
    End Sub

    ''' <summary>A guide of today with two priced damages and no client.</summary>
    Public Shared Function Inspeccion() As IpInspeccionBE
        Dim o As New IpInspeccionBE
        o.guia.sucursal = New PmSucursalBE(1, "Cartagena")
        o.guia.patio = New PmPatioBE(11, "Mamonal", "I", 1)
        o.guia.naviera = New NvNavieraBE(1, "Naviera del Caribe", 10)
        ' Prefix TCLU, number 100001 and check digit 9 are what the other tests expect back as
        ' "TCLU100001-9".
        o.guia.contenedor = New CnContenedorBE(0, "TCLU", "100001", "9", 1, "DR", 20, 1, "Acero", New Date(2015, 3, 1), 30480, 2200)
        o.guia.estadoFisico = New CnEstadoFisicoBE(2, "Averiado")
        o.guia.transportadora = New TrTransportadoraBE(7, "Transportes Uno")
        o.guia.tipoMovimiento = New PmTipoMovimientoBE(1, "Entrada")
        o.guia.claseMovimiento = New PmClaseMovimientoBE(1, "Importacion", "1")
        o.guia.numeroContrato = "CT-1001"
        o.guia.bl = "BL-77"
        o.guia.cedulaConductor = "1234"
        o.guia.nombreConductor = "Juan Perez"
        o.guia.placa = "ABC123"
        o.guia.fullEmpty = "V"
        ' Today at 09:30: the date keeps the guide among those loaded, and the time is the "09:30"
        ' the list screen shows.
        o.guia.fechaInspeccion = New Date(Today.Year, Today.Month, Today.Day, 9, 30, 0)
        o.guia.inspector = "jperez"
        o.guia.oxidacion = "B"
        o.guia.precinto = "P-1"
        o.guia.tasa = 3900
        o.guia.tipoInspeccion = "C"
        ' W is the waiting state. EnviadaDeAyerSeDescartaAlCargar sets S for a sent guide.
        o.guia.estado = "W"
        o.inspector = "Juan Perez"
        ' Each item derives its numbers from its index. Item 2 has dimInferior 2, dimSuperior 20
        ' and a value of 2000, and the two values add up to the 3,000 that the printed note
        ' totals.
        For item As Integer = 1 To 2
            Dim r As New IpDetalleGuiaBE
            r.item = item
            r.elemento = New TcElementoBE("PL", "Panel de Techo")
            r.dano = New TcDanioBE("AB", "Abollado")
            r.reparacion = New TcReparacionBE("EN", "Enderezar")
            r.ubicacion = "TX" & item
            r.dimInferior = item
            r.dimSuperior = 10 * item
            r.valorReparacion = 1000 * item
            r.cargo = "U"
            r.algoritmo = 2
            o.detalleGuia.Add(r)
        Next
        Return o
    End Function

    <Fact>
    Public Sub GuardadaSeCargaYSeElimina()
        Dim guardada As IpInspeccionBE = Inspeccion()
        ' Saving gives guardada.guia its idGuia, which the loaded copy must carry too.
        servicio.guardarInspeccion(guardada)

        servicio.consultarGuias()
        ' Assert.Single checks that the list holds exactly one inspection and returns it.
        Dim cargada As IpInspeccionBE = Assert.Single(listaInspecciones)
        Assert.Equal(guardada.guia.idGuia, cargada.guia.idGuia)
        Assert.Equal("TCLU", cargada.guia.contenedor.sigla)
        ' Inspeccion sets no client, and the loaded guide comes back with client id -1.
        Assert.Equal(-1, cargada.guia.cliente.id)
        Assert.Equal("Transportes Uno", cargada.guia.transportadora.nombre)
        Assert.Equal(2, cargada.detalleGuia.Count)
        ' The detail is found by item rather than by position, so the check does not depend on the
        ' order the details load in.
        Dim segundo As IpDetalleGuiaBE = cargada.detalleGuia.Find(Function(d) d.item = 2)
        Assert.Equal(2, segundo.dimInferior)
        Assert.Equal(20, segundo.dimSuperior)
        Assert.Equal(2, segundo.algoritmo)
        Assert.Equal("Abollado", segundo.dano.nombre)

        servicio.eliminarInspeccion(cargada)
        ' The list is emptied first, so whatever the next load finds comes from the database
        ' alone.
        listaInspecciones.Clear()
        servicio.consultarGuias()
        Assert.Empty(listaInspecciones)
    End Sub

    <Fact>
    Public Sub EnviadaDeAyerSeDescartaAlCargar()
        Dim ayer As IpInspeccionBE = Inspeccion()
        ' A guide of yesterday that was already sent (S) is left out at loading. A guide of the
        ' same day still waiting (W) is loaded, as the single result below shows.
        ayer.guia.fechaInspeccion = Today.AddDays(-1)
        ayer.guia.estado = "S"
        servicio.guardarInspeccion(ayer)
        Dim pendiente As IpInspeccionBE = Inspeccion()
        pendiente.guia.fechaInspeccion = Today.AddDays(-1)
        servicio.guardarInspeccion(pendiente)

        servicio.consultarGuias()
        Assert.Equal(pendiente.guia.idGuia, Assert.Single(listaInspecciones).guia.idGuia)
    End Sub

End Class
