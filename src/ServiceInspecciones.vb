' Keeps the local data for a container-inspection app on a SQL Server Compact database and sends
' finished inspections to the WRInspeccion web service. It loads reference tables into shared
' in-memory lists. It saves, reloads, purges and deletes inspections, where each inspection is a
' guia with its container and detail lines. It also prices each damage line from nested cost
' hashtables. The database methods each open their own SqlCeConnection on SqlCEDataSource, pass it
' to a DAO, close it through Using, and log and rethrow any failure. consultarTablas has to run
' before the in-memory filters and LiquidarDano, and consultarGuias fills listaInspecciones, which
' EnviarInspecciones then walks.
Imports System.Data.SqlServerCe


Public Class ServiceInspecciones

	''' <summary>
	''' The DAOs are created once per service instance and hold no connection of their own; each
	''' call gets the connection, and the transaction where there is one, from the calling method.
	''' </summary>
	Private cnContenedorDao As New CnContenedorDao
	Private cnEstadoFisicoDao As New CnEstadoFisicoDao
	Private ipGuiaDao As New IpGuiaDao
	Private ipDetalleGuiaDao As New IpDetalleGuiaDao
	Private cnMaterialDao As New CnMaterialDao
	Private nvNavieraDao As New NvNavieraDao
	Private pmPatioDao As New PMPatioDao
	Private pmSucursalDao As New PmSucursalDao
	Private pmServicioHoraHombreDao As New PmServicioNavieraDao
	Private pmTipoMovimientoDao As New PmTipoMovimientoDao
	Private pmClaseMovimientoDao As New PmClaseMovimientoDao
	Private tcTablaCostosDao As New TcTablaCostosDao
	Private pmTasaDao As New PmTasaDao
	Private tcDanioDao As New TcDanioDao
	Private tcElementoDao As New TcElementoDao
	Private tcReparacionDao As New TcReparacionDao
	Private cnTipoContenedorDao As New CnTipoContenedorDao
	Private trTransportadoraDao As New TrTransportadoraDao
	Private tcUbicacionDao As New TcUbicacionDao
	Private usuarioDao As New TrUsuarioDao
	Private pmSobrecargoDao As New PmSobrecargoDao


#Region " Enviar inspecciones automaticamente "

	''' <summary>
	''' Walks the shared listaInspecciones and sends each eligible inspection. An inspection is
	''' eligible when its guia is in state "W" and it has fewer than 3 counted submits. A failure on
	''' one inspection is logged and the loop moves on to the next. The outer empty Catch means
	''' nothing escapes to the caller.
	''' </summary>
	Public Sub EnviarInspecciones()
		Try
			Debug.WriteLine("Start threadEnviarInspecciones at " & Device.fecha)
			For Each inspeccion As IpInspeccionBE In listaInspecciones
				Try
					If inspeccion.guia.estado = "W" And inspeccion.submits < 3 Then

						' A guia whose cliente.id is -1 is tried at most once. After its first
						' counted submit it is skipped even though the limit of 3 has not been
						' reached.
						If inspeccion.guia.cliente.id = -1 And inspeccion.submits > 0 Then
							Continue For
						End If

						enviarInspeccion(inspeccion)
					End If
				Catch ex As Exception
					Debug.WriteLine("Excepcion enviando inspeccion, " & ex.Message)
				End Try

			Next
		Catch
		End Try
	End Sub

#End Region

    ''' <summary>
    ''' Marks the guia "B" before the call, so a concurrent EnviarInspecciones pass, which only
    ''' picks "W", skips it while it is in flight.
    ''' </summary>
    Public Sub enviarInspeccion(ByRef o As IpInspeccionBE)
        Try
            o.guia.estado = "B"
            Dim webServicePreliquidacion As New WRInspeccion.Preliquidacion()
            ' Starts as an empty array, so an inspection with no detail lines still sends a valid,
            ' zero-length detail array.
            Dim dtoDetallesPreliquidacion(-1) As WRInspeccion.com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO
            Dim i As Integer
            For i = 0 To o.detalleGuia.Count - 1
                ' The array grows one slot per detail line, keeping earlier entries, so its length
                ' ends equal to detalleGuia.Count.
                ReDim Preserve dtoDetallesPreliquidacion(i)
                dtoDetallesPreliquidacion(i) = o.detalleGuia(i).serializeDTO
            Next
            webServicePreliquidacion.crearPreliquidacion(o.guia.serializeDTO, dtoDetallesPreliquidacion, CType(o.guia.contenedor.serializeDTO, WRInspeccion.com_brivivia_econtainer_model_dto_CnContenedorDTO), usuario.usuario, Device.SerialNumber)
            ' The local row is set to "S" only after crearPreliquidacion returns without throwing.
            ' consultarGuias later purges rows in "S" once they are from an earlier day.
            actualizarEstadoInspeccion(o.guia.idGuia, "S")
            o.guia.estado = "S"
            o.submits += 1
            Debug.WriteLine("Inspeccion Enviada Correctamente...")
        Catch ex As Exception
            ' Any failure puts the guia back to "W", so the next EnviarInspecciones pass retries
            ' it.
            o.guia.estado = "W"
            ' A failure counts toward the 3-attempt limit only when Excepciones.GetMessage maps it
            ' to the undefined-exception text. Errors it recognizes leave submits unchanged and
            ' can be retried without limit.
            If (Excepciones.GetMessage(ex.Message).IndexOf("EXCEPCION NO DEFINIDA") >= 0) Then
                o.submits += 1
            End If
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The connection is closed by Using even on the Return path. The same open, call the DAO,
    ''' close, log and rethrow pattern repeats in the single-query methods below.
    ''' </summary>
    Public Function consultarUsuario(ByVal user As String, ByVal clave As String, ByVal idSucursal As Integer) As TrUsuarioBE
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return usuarioDao.Authenticate(user, clave, idSucursal, db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarUsuario'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function
    Public Function consultarSucursales() As List(Of PmSucursalBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return pmSucursalDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarSucursales'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarPatios() As List(Of PmPatioBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return pmPatioDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarPatios'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Filters the in-memory listaPatios instead of querying the database. The result is only as
    ''' current as that list, and a list with no matches gives an empty result.
    ''' </summary>
    Public Function consultarPatiosPorIdSucursal(ByVal idSucursal As Long) As List(Of PmPatioBE)
        Try
            Dim lista As New List(Of PmPatioBE)
            For Each obj As PmPatioBE In listaPatios
                If obj.idSucursal = idSucursal Then lista.Add(obj)
            Next
            Return lista
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarPatiosPorIdSucursal'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarTrm(ByVal fecha As Date) As PmTasaBE
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return pmTasaDao.GetByDate(fecha, db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTrm'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Sub eliminarTrm(ByVal fecha As Date)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                pmTasaDao.Delete(fecha, db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarTrm'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deleting first turns the insert into a replace for that date. Both steps share one
    ''' connection but no transaction.
    ''' </summary>
    Public Sub ingreasarTrm(ByVal fecha As Date, ByVal valor As Double)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                pmTasaDao.Delete(fecha, db)
                pmTasaDao.Create(fecha, valor, db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.ingreasarTrm'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Function consultarTipoMovimientos() As List(Of PmTipoMovimientoBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return pmTipoMovimientoDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTipoMovimientos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarClaseMovimientos() As List(Of PmClaseMovimientoBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return pmClaseMovimientoDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarClaseMovimientos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Filters listaClasesMovimientos, which consultarTablas fills, so that method has to have run
    ''' first. An id that matches nothing gives an empty list.
    ''' </summary>
    Public Function consultarClaseMovimientosPorIdTipoMovimiento(ByVal idTipoMovimiento As String) As List(Of PmClaseMovimientoBE)
        Try
            Dim lista As New List(Of PmClaseMovimientoBE)
            For Each obj As PmClaseMovimientoBE In listaClasesMovimientos
                If obj.idTipoMovimiento = idTipoMovimiento Then lista.Add(obj)
            Next
            Return lista
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarClaseMovimientosPorIdTipoMovimiento'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarTiposContenedor() As List(Of CnTipoContenedorBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return cnTipoContenedorDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTiposContenedor'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarMateriales() As List(Of CnMaterialBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return cnMaterialDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarMateriales'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarNavieras() As List(Of NvNavieraBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return nvNavieraDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarNavieras'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarTransportadoras() As List(Of TrTransportadoraBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return trTransportadoraDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTransportadoras'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function consultarEstadosFisicos() As List(Of CnEstadoFisicoBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return cnEstadoFisicoDao.GetList(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarEstadosFisicos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a fixed, in-memory list with no database access. Every entry has id 1, so callers
    ''' tell the entries apart by the code. LiquidarDano applies surcharges only to lines charged
    ''' with code "U".
    ''' </summary>
    Public Function consultarTiposCargos() As List(Of PmTipoCargoBE)
        Try
            Dim lista As New List(Of PmTipoCargoBE)
            lista.Add(New PmTipoCargoBE(1, "Usuario", "U"))
            lista.Add(New PmTipoCargoBE(1, "Naviera", "N"))
            lista.Add(New PmTipoCargoBE(1, "Desgaste Nat.", "W"))
            lista.Add(New PmTipoCargoBE(1, "Rep. Impropia", "R"))
            Return lista
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTiposCargos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns nothing. InitHashtable builds its table inside the DAO, and the same is true for the
    ''' three loaders that follow.
    ''' </summary>
    Public Sub consultarElementos()
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                tcElementoDao.InitHashtable(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarElementos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Sub consultarDanios()
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                tcDanioDao.InitHashtable(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarDanios'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Sub consultarReparaciones()
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                tcReparacionDao.InitHashtable(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarReparaciones'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Sub consultarTablasDeCostos()
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                tcTablaCostosDao.InitHashtable(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTablasDeCostos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills all static lists and cost hashtables over one connection. If a step throws, the lists
    ''' assigned before it keep their new values and the rest keep their old ones. The oxidation and
    ''' charge-type lists are built in memory and do not use the connection.
    ''' </summary>
    Public Sub consultarTablas()
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                ' Cargo las tablas estaticas...
                db.Open()
                listaEstadosFisicos = cnEstadoFisicoDao.GetList(db)
                listaTiposMovimientos = pmTipoMovimientoDao.GetList(db)
                listaClasesMovimientos = pmClaseMovimientoDao.GetList(db)
                listaTipoContenedores = cnTipoContenedorDao.GetList(db)
                listaMateriales = cnMaterialDao.GetList(db)
                listaNavieras = nvNavieraDao.GetList(db)
                listaTransportadoras = trTransportadoraDao.GetList(db)
                tcTablaCostosDao.InitHashtable(db)
                tcElementoDao.InitHashtable(db)
                tcDanioDao.InitHashtable(db)
                tcReparacionDao.InitHashtable(db)
                listaOxidaciones = consultarOxidaciones()
                listaTiposCargos = consultarTiposCargos()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTablas'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Function consultarListaUbicacionesPorIdElemento(ByVal idElemento As String) As List(Of TcUbicacionBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return tcUbicacionDao.getListByIdElemento(idElemento, db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarListaUbicacionesPorIdElemento'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts the container, the guia and every detail line in one transaction, so either all rows
    ''' are saved or none are.
    ''' </summary>
    Public Sub guardarInspeccion(ByVal inspeccion As IpInspeccionBE)
        Dim tr As SqlCeTransaction = Nothing
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                tr = db.BeginTransaction

                ' The container is created first because its new id is written back into
                ' guia.contenedor before the guia row is created.
                inspeccion.guia.contenedor.id = cnContenedorDao.Create(inspeccion.guia.contenedor, db, tr)
                inspeccion.guia.idGuia = ipGuiaDao.Create(inspeccion.guia, db, tr)
                For i As Integer = 0 To inspeccion.detalleGuia.Count - 1
                    ' Each detail line is linked to the guia id that was generated just before.
                    ' Without this, the details would carry a stale or zero guia id.
                    inspeccion.detalleGuia(i).idGuia = inspeccion.guia.idGuia
                    ipDetalleGuiaDao.Create(inspeccion.detalleGuia(i), db, tr)
                Next

                tr.Commit()
            End Using
        Catch ex As Exception
            ' tr is still Nothing if Open or BeginTransaction failed, so any error from Rollback
            ' is swallowed and the original exception is the one rethrown.
            Try
                tr.Rollback()
            Catch
            End Try
            Debug.WriteLine("Excepcion en 'Service.guardarInspeccion'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Returns -1 when the branch and shipping line have no service rate. LiquidarDano treats that
    ''' value as error LIQ-001. Rates in USD are converted with the global trm; for example,
    ''' valorServicio 10 with trm.valor 4000 gives 40000.
    ''' </summary>
    Public Function ConsultarValorHoraHombre(ByVal idSucursal As Integer, ByVal idNaviera As Integer) As Double
        Try
            Using con As New SqlCeConnection(SqlCEDataSource)
                con.Open()
                Dim o As PmServicioNavieraBE = pmServicioHoraHombreDao.GetByIdSucursalIdNaviera(idSucursal, idNaviera, con)
                If (o Is Nothing) Then Return -1
                If (o.codigoDivisa = "USD") Then Return (o.valorServicio * trm.valor)
                Return o.valorServicio
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.ConsultarValorHoraHombre'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Tries a surcharge that matches the element, damage, repair and size first. If none exists,
    ''' it falls back to the general surcharge for the branch and shipping line. Either lookup can
    ''' still come back as Nothing.
    ''' </summary>
    Public Function ConsultarSobrecargo(ByVal idSucursal As Integer, ByVal idNaviera As Integer, ByVal cod_elemento As String, ByVal cod_danio As String, ByVal cod_reparacion As String, ByVal tamanio As Integer) As PmSobrecargoBE
        Try
            Using con As New SqlCeConnection(SqlCEDataSource)
                con.Open()
                Dim o As PmSobrecargoBE = pmSobrecargoDao.GetSobrecargoEspecifico(idSucursal, idNaviera, cod_elemento, cod_danio, cod_reparacion, tamanio, con)
                If (Not o Is Nothing) Then Return o
                Return (pmSobrecargoDao.GetSobrecargoGeneral(idSucursal, idNaviera, con))
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.ConsultarSobrecargo'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function


    Public Function consultarTablaCostos(ByVal idTabla As Integer, ByVal codigoElemento As String, ByVal codigoDano As String, ByVal codigoReparacion As String, ByVal tamanoContenedor As String) As List(Of TcTablaCostosBE)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                Return tcTablaCostosDao.GetList(idTabla, codigoElemento, codigoDano, codigoReparacion, tamanoContenedor, db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTablaCostos'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    Public Sub actualizarEstadoInspeccion(ByVal idGuia As Integer, ByVal estado As String)
        Try
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                ipGuiaDao.UpdateEstado(db, idGuia, estado)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.actualizarEstadoInspeccion'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The return type is Integer, so the Boolean True is converted by VB and callers receive -1 on
    ''' success. A failure throws instead of returning.
    ''' </summary>
    Public Function eliminarInspeccion(ByVal inspeccion As IpInspeccionBE) As Integer
        Dim tr As SqlCeTransaction = Nothing
        Try
            Dim actualizarListaInspecciones As Boolean = True
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                tr = db.BeginTransaction
                ' Container, detail lines and guia are removed in one transaction, so a failure
                ' partway leaves all three in place.
                cnContenedorDao.Delete(inspeccion.guia.contenedor, db, tr)
                ipDetalleGuiaDao.DeleteByIdGuia(inspeccion.guia.idGuia, db, tr)
                ipGuiaDao.Delete(inspeccion.guia.idGuia, db, tr)
                tr.Commit()
            End Using
            Return actualizarListaInspecciones
        Catch ex As Exception
            Try
                tr.Rollback()
            Catch
            End Try
            Debug.WriteLine("Excepcion en 'Service.eliminarInspeccion'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds inspections from the database. Each guia gets its own connection, so one bad guia
    ''' is reported through queueMessages and does not stop the rest.
    ''' </summary>
    Public Sub consultarGuias()
        Try
            Dim listaGuias As List(Of IpGuiaBE) = Nothing
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                listaGuias = ipGuiaDao.GetList(db)
            End Using

            For Each o As IpGuiaBE In listaGuias
                Try
                    Using db As New SqlCeConnection(SqlCEDataSource)
                        db.Open()
                        Dim listaDetallesGuia As List(Of IpDetalleGuiaBE) = ipDetalleGuiaDao.GetListByIdGuia(o.idGuia, db)
                        Dim inspeccion As New IpInspeccionBE(o, listaDetallesGuia)

                        ' Both dates are formatted as yyyyMMdd, so comparing the strings matches
                        ' date order. Guias from an earlier day that were already sent ("S") are
                        ' deleted rather than loaded.
                        If (inspeccion.guia.fechaInspeccion.ToString("yyyyMMdd") < Date.Today.ToString("yyyyMMdd") And inspeccion.guia.estado = "S") Then
                            Dim tr As SqlCeTransaction = db.BeginTransaction
                            cnContenedorDao.Delete(inspeccion.guia.contenedor, db, tr)
                            ipDetalleGuiaDao.DeleteByIdGuia(inspeccion.guia.idGuia, db, tr)
                            ipGuiaDao.Delete(inspeccion.guia.idGuia, db, tr)
                            tr.Commit()
                        Else
                            ' Guias that are kept are appended without clearing the list first, so
                            ' each call adds every kept guia again.
                            listaInspecciones.Add(inspeccion)
                        End If
                    End Using
                Catch ex As Exception
                    queueMessages.Enqueue(New Message("frmIndex.consultarGuias: " & ex.Message))
                End Try
            Next

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarGuias'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Sub


    Public Function consultarTransportadorasPorNombre(ByVal nombre As String) As List(Of TrTransportadoraBE)
        Try
            Dim lista As New List(Of TrTransportadoraBE)
            For Each obj As TrTransportadoraBE In listaTransportadoras
                ' IndexOf is a case-sensitive substring match. An empty nombre matches every
                ' transportadora, because IndexOf("") returns 0.
                If obj.nombre.IndexOf(nombre) >= 0 Then lista.Add(obj)
            Next
            Return lista
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarTransportadorasPorNombre'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a fixed four-row code and name table in memory. The rows are filled using upper-case
    ''' column names, which DataRow resolves case-insensitively to the lower-case columns.
    ''' </summary>
    Public Function consultarOxidaciones() As DataTable
        Try
            Dim o As DataTable = New DataTable()
            o.Columns.Add(New DataColumn("codigo", dtString))
            o.Columns.Add(New DataColumn("nombre", dtString))

            Dim r As DataRow = o.NewRow
            r.Item("CODIGO") = "B"
            r.Item("NOMBRE") = "Baja"
            o.Rows.Add(r)

            r = o.NewRow
            r.Item("CODIGO") = "M"
            r.Item("NOMBRE") = "Media"
            o.Rows.Add(r)

            r = o.NewRow
            r.Item("CODIGO") = "A"
            r.Item("NOMBRE") = "Alta"
            o.Rows.Add(r)

            r = o.NewRow
            r.Item("CODIGO") = "N"
            r.Item("NOMBRE") = "No hay"
            o.Rows.Add(r)

            Return o
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarOxidaciones'" & vbCrLf & ex.Message)
            Throw ex
        End Try
    End Function


	Public Function CntWithoutDamages(ByVal estado As Integer) As Boolean
        ' True for exactly the estado codes 1, 10, 11 and 15 and False for every other value.
        If (estado = 1 Or estado = 10 Or estado = 11 Or estado = 15) Then Return True
        Return False
	End Function

	''' <summary>
	''' Computes a check digit. Each of the first four letters of sigla is mapped through values by
	''' its position in letras and weighted 1, 2, 4 and 8. The digits of numero are weighted from
	''' the last one backwards, starting at 512 and halving each time. For example, the letters
	''' "ABCD" add 10×1 + 12×2 + 13×4 + 14×8 = 198.
	''' </summary>
	Public Function DigitoContenedor(ByVal sigla As String, ByVal numero As String) As Integer
		Dim letras As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
		Dim values() As Integer = New Integer() {10, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, _
		                                         23, 24, 25, 26, 27, 28, 29, 30, 31, 32, _
		                                         34, 35, 36, 37, 38}
        Dim suma As Integer = 0
        Try

            Dim potencia As Integer = 1
            For idx As Integer = 0 To 3
                suma += values(letras.IndexOf(sigla.ToUpper.Substring(idx, 1))) * potencia
                ' Doubling gives the weights 1, 2, 4 and 8 for the four letters.
                potencia += potencia
            Next

            potencia = 512
            For idx As Integer = numero.Length - 1 To 0 Step -1
                suma += (Integer.Parse(numero.Substring(idx, 1)) * potencia)
                ' With six digits, the last digit gets 512 and the first gets 16. A longer numero
                ' drives the weight down to 0 for its leading digits.
                potencia \= 2
            Next

            ' A remainder of 10 becomes 0, so the result always lies between 0 and 9.
            If (suma Mod 11) > 9 Then
                Return (suma Mod 11) - 10
            End If

            Return (suma Mod 11)

        Catch
            ' A sigla shorter than four characters, a character not in letras, or a non-digit in
            ' numero throws, and the result is 0. That value is also a valid digit.
            Return 0
        End Try
    End Function


	''' <summary>
	''' Prices one damage line r of an inspection in place. It needs valorHoraHombre and trm to be
	''' loaded first, and reports missing prerequisites or costs as the coded exceptions LIQ-001,
	''' TSD-001 and LIQ-002.
	''' </summary>
	Public Sub LiquidarDano(ByVal inspeccion As IpInspeccionBE, ByRef r As IpDetalleGuiaBE)
		Try
			If (valorHoraHombre = -1) Then
				Throw New Exception("LIQ-001")
			End If

			If (trm Is Nothing) Then
				Throw New Exception("TSD-001")
			End If

			Dim costos As New List(Of TcTablaCostosBE)
			Dim size As Integer = inspeccion.guia.contenedor.tipoContenedor.tamano
			' A size of 45 is priced with the size-40 cost entries.
			If (size = 45) Then size = 40

			' Cost lookup walks four nested levels: the shipping line's cost table, element,
			' damage, then repair. The last level's keys are the cost entries themselves. A
			' missing level, whichever it is, leaves costs empty and ends in LIQ-002.
			Dim o As Hashtable = Nothing
			Try
				o = CType(CType(CType(CType(HashtableTablaCostos(inspeccion.guia.naviera.idTablaCostos), Hashtable)(r.elemento.codigo), Hashtable)(r.dano.codigo), Hashtable)(r.reparacion.codigo), Hashtable)
			Catch ex As NullReferenceException
			End Try
            If (Not o Is Nothing) Then
                For Each item As DictionaryEntry In o
                    Dim c As TcTablaCostosBE = DirectCast(item.Key, TcTablaCostosBE)
                    ' A tamanioContenedor of 0 marks an entry that applies to every size, so it is
                    ' kept alongside the entries for the exact size.
                    If (c.tamanioContenedor = 0 Or c.tamanioContenedor = size) Then costos.Add(c)
                Next
            End If

            Dim arrayCostos As TcTablaCostosBE() = costos.ToArray
			If (arrayCostos.Length = 0) Then
				Throw New Exception("LIQ-002")
			End If

			' Hashtable order is unspecified, so the entries are sorted by TcTablaCostosBE's own
			' ordering. The first entry after sorting then decides the currency and the algorithm.
			Array.Sort(arrayCostos)
			Dim rate As Double = 1
            If (arrayCostos(0).moneda = "USD") Then
                rate = trm.valor
            End If

			' Only algorithms 1, 2, 3, 7 and 8 are handled. Any other value leaves the line's
			' repair value unchanged and raises no error.
			Select Case arrayCostos(0).algoritmo
				Case 1
					ipDetalleGuiaDao.Algoritmo1(arrayCostos, r, rate)

				Case 2
					ipDetalleGuiaDao.Algoritmo2(arrayCostos, r, rate)

				Case 3
					ipDetalleGuiaDao.Algoritmo3(arrayCostos, r, rate)

				Case 7
					ipDetalleGuiaDao.Algoritmo7(arrayCostos, r, rate)

				Case 8
					ipDetalleGuiaDao.Algoritmo8(arrayCostos, r, rate)
			End Select

			' Liquidar sobrecargo.....
			Try
				' The surcharge is reset on every pass, so a line that stops being charged as "U"
				' loses any surcharge from an earlier liquidation.
				r.sobrecargo = 0
                If (r.cargo = "U") Then
                    Dim entity As PmSobrecargoBE = ConsultarSobrecargo(sucursalActual.id, inspeccion.guia.naviera.id, r.elemento.codigo, r.dano.codigo, r.reparacion.codigo, size)
					If (Not entity Is Nothing) Then
                        If (entity.tipo = "P") Then
                            ' A type "P" surcharge is a percentage of the repair value. For
                            ' example, valorReparacion 200 with valor 10 gives 20.
                            r.sobrecargo = r.valorReparacion * entity.valor / 100
                        Else
                            If (entity.tipo = "V") Then
                                If (entity.moneda = "USD") Then
                                    ' A type "V" surcharge lifts the total up to a fixed amount.
                                    ' For example, valor 50 USD with trm.valor 4000 against
                                    ' valorReparacion 150000 gives 50000. The result is negative
                                    ' when the repair value already exceeds that amount.
                                    r.sobrecargo = entity.valor * trm.valor - r.valorReparacion
                                Else
                                    r.sobrecargo = entity.valor - r.valorReparacion
                                End If
                            End If
                        End If
                    End If
                End If
			Catch ex As Exception
				' A surcharge failure is queued as a message instead of thrown, so the repair
				' price already computed for the line is kept.
				queueMessages.Enqueue(New Message("_Liquidation.ConsultarSobrecargo: " & ex.Message))
			End Try

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

End Class
