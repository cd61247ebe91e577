' Keeps the handheld's local SQL Server CE reference tables in step with data received from the
' server, and also runs a few device housekeeping tasks. For each catalog there is a pair of
' methods: an eliminar method that empties the table through its DAO, and a sincronizar method
' that inserts an array of server DTOs or text rows into it, advancing the caller's progress bar
' once per item. Every database method opens its own connection from _Definitions.SqlCEDataSource,
' logs any failure to Debug and rethrows it, so the caller decides whether the sync goes on. Most
' sincronizar methods insert inside one transaction, but the string-based ones and the
' transportadoras one write without a transaction and periodically reopen the connection. Shared
' state lives in _Definitions, Device and _Update: the cached trm, the update info, the outgoing
' message queue and the logged-in user.
Imports System.Data.SqlServerCe

Public Class ServiceSincronizacion

#Region "Atributos"

    ''' <summary>
    ''' Web service proxy; in this class only EnviarMensajes calls it.
    ''' </summary>
    Private WSSync As New Econtainer.WRSincronizacion.Sincronizacion

    'Daos sincronizados
    Private cnEstadoFisicoDao As New CnEstadoFisicoDao
    Private cnMaterialDao As New CnMaterialDao
    Private nvNavieraDao As New NvNavieraDao
    Private pmPatioDao As New PMPatioDao
    Private pmSucursalDao As New PmSucursalDao
    Private pmTipoMovimientoDao As New PmTipoMovimientoDao
    Private pmClaseMovimientoDao As New PmClaseMovimientoDao
    Private tcTablaCostosDao As New TcTablaCostosDao
    Private tcDanioDao As New TcDanioDao
    Private tcElementoDao As New TcElementoDao
    Private tcReparacionDao As New TcReparacionDao
    Private cnTipoContenedorDao As New CnTipoContenedorDao
    Private trTransportadoraDao As New TrTransportadoraDao
    Private tcUbicacionDao As New TcUbicacionDao
    Private trUsuarioDao As New TrUsuarioDao
    ''' <summary>
    ''' Backs the ServiciosHoraHombre methods below, although its type is PmServicioNavieraDao.
    ''' </summary>
    Private pmServicioHoraHombreDao As New PmServicioNavieraDao
    Private pmSobrecargoDao As New PmSobrecargoDao

#End Region

#Region "Metodos para verificar / diligenciar actualizaciones (no incluye las comunes)"

    ''' <summary>
    ''' Consulta si la fecha del handheld esta bien configurada.
    ''' </summary>
    Public Sub VerificarFechaHora()
        ' Any exception is swallowed, so a failure leaves Device.fecha and the cached trm as they
        ' were.
        Try
            
            Device.fecha = DateTime.Now

            ' Es valida si la fecha ingresada es del dia
            If _Definitions.trm IsNot Nothing AndAlso Device.fecha.ToShortDateString <> _Definitions.trm.fecha.ToShortDateString Then
                _Definitions.trm = Nothing
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Verifica si existe una actualizacion
    ''' </summary>
    Public Sub ConsultarActualizaciones()
        Try
            ' The flag is raised only for the duration of GetInfoUpdate, and the Finally block
            ' lowers it again even when the call throws.
            _Update.updateDevice = True
            ' If GetInfoUpdate throws, the assignment never happens and _Definitions.actualizacion
            ' keeps its previous value.
            _Definitions.actualizacion = _Update.GetInfoUpdate()

        Catch ex As Exception
            Debug.WriteLine("ServiceSincronizacion.ConsultarActualizaciones: " + ex.Message)
        Finally
            _Update.updateDevice = False
        End Try
    End Sub

    ''' <summary>
    ''' Descarga mensajes
    ''' </summary>
    Public Sub EnviarMensajes()
        Try
            Dim message As _Definitions.Message
            ' The queue is drained one message at a time until it is empty or a send fails.
            Do While _Definitions.queueMessages.Count > 0
                ' Peek rather than Dequeue, so the message stays at the head of the queue until
                ' the server call has returned without an exception.
                message = _Definitions.queueMessages.Peek
                ' Each message goes out with the current user's usuario and the device serial
                ' number. If the call throws, for instance because no user is set, the loop ends
                ' in the empty Catch and that message and any after it remain queued for a later
                ' call.
                WSSync.enviarMensaje(message.subject, message.text, _Definitions.usuario.usuario, Device.SerialNumber())
                ' A message is removed only after it was sent, so a failure never loses one, but a
                ' send that fails after reaching the server will be sent again next time.
                _Definitions.queueMessages.Dequeue()
            Loop
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Metodos para sincronizar todos los daos"

    '*********************************************
    ' Elementos
    '*********************************************
#Region "Metodos para sincronizar Elementos"
    ''' <summary>
    ''' Empties the local elementos table. It is normally paired with sincronizarElementos, which
    ''' only inserts and never clears existing rows.
    ''' </summary>
    Public Sub eliminarElementos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                ' No transaction is passed, so the delete is not bound to one and is not rolled
                ' back by anything here.
                tcElementoDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarElementos'" & vbLf & ex.Message)
            ' The exception is rethrown after logging, so the caller learns that the table may not
            ' be empty.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts every DTO in l inside a single transaction, so either all rows are committed or none
    ''' are. The caller must size progress.Maximum to leave room for l.Length more steps, because
    ''' assigning a Value above Maximum throws, and that exception rolls back the whole batch.
    ''' </summary>
    Public Sub sincronizarElementos(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcElementosDTO(), ByRef progress As ProgressBar)
        ' Declared outside the Try so the Catch can reach it. It is still Nothing if opening the
        ' connection fails, and in that case the Rollback call below throws into its empty
        ' handler.
        Dim tns As SqlCeTransaction = Nothing
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                ' Every Create call receives this same connection and transaction.
                tns = db.BeginTransaction
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcElementosDTO In l
                    tcElementoDao.Create(e, db, tns)
                    ' The bar advances once per row, before the commit, so a full bar does not yet
                    ' mean the rows are saved.
                    progress.Value += 1
                Next
                ' The commit happens only after the last row. An empty array commits an empty
                ' transaction.
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarElementos'" & vbLf & ex.Message)
            Try
                ' The rollback is wrapped in its own Try so that a failure while rolling back does
                ' not hide the original exception that is rethrown next.
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            ' The rethrown exception is the insert failure and not any rollback error.
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Danios
    '*********************************************
#Region "Metodos para sincronizar Danios"
    ''' <summary>
    ''' Empties the local danios table before sincronizarDanos refills it.
    ''' </summary>
    Public Sub eliminarDanos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tcDanioDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarDanos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same all-or-nothing pattern as sincronizarElementos: one transaction, one
    ''' progress step per DTO, and a rollback followed by a rethrow on any error.
    ''' </summary>
    Public Sub sincronizarDanos(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcDaniosDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcDaniosDTO In l
                    tcDanioDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarDanos'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Reparaciones
    '*********************************************
#Region "Metodos para sincronizar Reparaciones"
    ''' <summary>
    ''' Deletes every reparacion row through the DAO, with no transaction.
    ''' </summary>
    Public Sub eliminarReparaciones()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tcReparacionDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarReparaciones'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the reparacion DTOs in one transaction. A single failing row discards every row
    ''' inserted earlier in this call.
    ''' </summary>
    Public Sub sincronizarReparaciones(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcReparacionDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcReparacionDTO In l
                    tcReparacionDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarReparaciones'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Ubicaciones
    '*********************************************
#Region "Metodos para sincronizar Ubicaciones"
    ''' <summary>
    ''' Clears the ubicaciones table. Its failures are rethrown just like the other eliminar
    ''' methods.
    ''' </summary>
    Public Sub eliminarUbicaciones()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tcUbicacionDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarUbicaciones'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Transactional bulk insert of ubicaciones, with the same progress and rollback rules as the
    ''' other DTO sincronizar methods.
    ''' </summary>
    Public Sub sincronizarUbicaciones(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcUbicacionDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TcUbicacionDTO In l
                    tcUbicacionDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarUbicaciones'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Tablas de Costo
    '*********************************************
#Region "Metodos para sincronizar Tablas de costos"
    ''' <summary>
    ''' Clears the cost table rows that sincronizarDetalleTablaZip later inserts from text.
    ''' </summary>
    Public Sub eliminarDetalleTabla()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tcTablaCostosDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarDetalleTabla'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts cost table rows given as strings, without a transaction, so rows written before an
    ''' error are not undone here. Each value returned by Create is added to a running count, and
    ''' once that count passes 32 the connection is closed and reopened before the next row.
    ''' </summary>
    Public Sub sincronizarDetalleTablaZip(ByVal l As String(), ByRef progress As ProgressBar)
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()

                ' Starts at 1 and only grows through the values returned by Create.
                Dim count As Integer = 1
                For Each e As String In l
                    ' Example: if Create returned 10 for every row, count would go 1, 11, 21, 31,
                    ' 41. Before the fifth row, 41 > 32 triggers a reopen and count drops to 9,
                    ' then becomes 19 after that row. A Create that returns 0 never triggers a
                    ' reopen.
                    If count > 32 Then
                        db.Close()
                        db.Open()
                        count -= 32
                    End If
                    ' The transaction argument is Nothing, so each row is written outside any
                    ' transaction.
                    count += tcTablaCostosDao.Create(e, db, Nothing)
                    progress.Value += 1
                Next
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarDetalleTablaZip'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Patios
    '*********************************************

#Region "Metodos para sincronizar Sucursal"
    ''' <summary>
    ''' Empties the sucursales table.
    ''' </summary>
    Public Sub eliminarSucursales()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                pmSucursalDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarSucursales'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts sucursal DTOs within a single transaction that is committed only after the whole
    ''' array has been processed.
    ''' </summary>
    Public Sub sincronizarSucursales(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmSucursalDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmSucursalDTO In l
                    pmSucursalDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarSucursales'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

#Region "Metodos para sincronizar Patio"
    ''' <summary>
    ''' Removes every patio row from the local database.
    ''' </summary>
    Public Sub eliminarPatios()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                pmPatioDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarPatios'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Transactional insert of patio DTOs. The progress bar must leave room for one step per
    ''' element.
    ''' </summary>
    Public Sub sincronizarPatios(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmPatiosDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmPatiosDTO In l
                    pmPatioDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarPatios'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Navieras
    '*********************************************
#Region "Metodos para sincronizar Naviera"
    ''' <summary>
    ''' Empties the navieras table before a fresh load.
    ''' </summary>
    Public Sub eliminarNavieras()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                nvNavieraDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarNavieras'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads naviera DTOs in one transaction, rolls them back on any error and rethrows the
    ''' exception.
    ''' </summary>
    Public Sub sincronizarNavieras(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_NvNavieraDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_NvNavieraDTO In l
                    nvNavieraDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarNavieras'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Tipo de contenedores
    '********************************************* 
#Region "Metodos para sincronizar Tipos de Contenedores"
    ''' <summary>
    ''' Deletes all container type rows.
    ''' </summary>
    Public Sub eliminarTipoContenedores()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                cnTipoContenedorDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarTipoContenedores'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' All-or-nothing insert of container type DTOs, with the same structure as the other
    ''' transactional sincronizar methods.
    ''' </summary>
    Public Sub sincronizarTipoContenedores(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_CnTipoContenedorDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_CnTipoContenedorDTO In l
                    cnTipoContenedorDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarTipoContenedores'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Tipo de Movimientos
    '*********************************************
#Region "Metodos para sincronizar Tipos de Movimientos"
    ''' <summary>
    ''' Clears the tipos de movimiento table.
    ''' </summary>
    Public Sub eliminarTipoMovimientos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                pmTipoMovimientoDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarTipoMovimientos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts tipo de movimiento DTOs in one transaction, one progress step each.
    ''' </summary>
    Public Sub sincronizarTipoMovimientos(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO In l
                    pmTipoMovimientoDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarTipoMovimientos'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Clase de Movimientos
    '*********************************************
#Region "Metodos para sincronizar Clase de Movimientos"
    ''' <summary>
    ''' Clears the clases de movimiento table.
    ''' </summary>
    Public Sub eliminarClaseMovimientos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                pmClaseMovimientoDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarClaseMovimientos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Transactional insert of clase de movimiento DTOs. Nothing is kept if any single Create
    ''' fails.
    ''' </summary>
    Public Sub sincronizarClaseMovimientos(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO In l
                    pmClaseMovimientoDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarClaseMovimientos'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region


    '*********************************************
    ' Estado fisico
    '*********************************************
#Region "Metodos para sincronizar Estados Fisicos"
    ''' <summary>
    ''' Deletes all estado fisico rows.
    ''' </summary>
    Public Sub eliminarEstadosFisicos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                cnEstadoFisicoDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarEstadosFisicos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts estado fisico DTOs within one transaction, committed after the loop.
    ''' </summary>
    Public Sub sincronizarEstadosFisicos(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO In l
                    cnEstadoFisicoDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarEstadosFisicos'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Transportadoras
    '*********************************************
#Region "Metodos para sincronizar Transportadoras"
    ''' <summary>
    ''' Empties the transportadoras table.
    ''' </summary>
    Public Sub eliminarTransportadoras()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                trTransportadoraDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarTransportadoras'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other DTO loaders, this one never begins a transaction, so tns stays Nothing.
    ''' Each Create receives Nothing and rows persist one by one. The connection is reopened
    ''' whenever the running count passes 64, the same scheme as sincronizarDetalleTablaZip but with
    ''' a larger threshold.
    ''' </summary>
    Public Sub sincronizarTransportadoras(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TrTransportadoraDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try
            ' Logs the bar's Maximum and current Value on entry, which helps when a Value overflow
            ' stops the loop.
            Debug.WriteLine(progress.Maximum & " " & progress.Value)
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()

                Dim count As Integer = 1
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TrTransportadoraDTO In l
                    ' Example: with Create returning 1 each time, count reaches 65 after 64 rows.
                    ' Before row 65 the connection is reopened and count drops to 1.
                    If count > 64 Then
                        db.Close()
                        db.Open()
                        count -= 64
                    End If
                    ' Traces each carrier's id and name before it is inserted, so the last line
                    ' logged identifies the row that failed.
                    Debug.WriteLine(e.idTransportadora & " " & e.nombre)
                    count += trTransportadoraDao.Create(e, db, tns)
                    progress.Value += 1
                Next
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarTransportadoras'" & vbLf & ex.Message)
            Try
                ' tns is always Nothing here, so this call throws and the empty handler absorbs it
                ' before the original exception is rethrown.
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Materiales
    '*********************************************
#Region "Metodos para sincronizar Materiales"
    ''' <summary>
    ''' Empties the materiales table.
    ''' </summary>
    Public Sub eliminarMateriales()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                cnMaterialDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarMateriales'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts material DTOs in one transaction, with rollback and rethrow on failure.
    ''' </summary>
    Public Sub sincronizarMateriales(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_CnMaterialDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_CnMaterialDTO In l
                    cnMaterialDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarMateriales'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Servicios
    '*********************************************
#Region "Metodos para sincronizar Servicios"
    ''' <summary>
    ''' Deletes all rows handled by pmServicioHoraHombreDao.
    ''' </summary>
    Public Sub eliminarServiciosHoraHombre()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                pmServicioHoraHombreDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarServiciosHoraHombre'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Transactional insert of the hora hombre service DTOs through pmServicioHoraHombreDao.
    ''' </summary>
    Public Sub sincronizarServiciosHoraHombre(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO In l
                    pmServicioHoraHombreDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarServiciosHoraHombre'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Usuarios
    '*********************************************
#Region "Metodos para sincronizar Usuarios"
    ''' <summary>
    ''' Clears the local users table.
    ''' </summary>
    Public Sub eliminarUsuarios()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                trUsuarioDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarUsuarios'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts user DTOs in one transaction. If it fails, the table keeps whatever eliminarUsuarios
    ''' left in it.
    ''' </summary>
    Public Sub sincronizarUsuarios(ByVal l As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TrUsersDTO(), ByRef progress As ProgressBar)
        Dim tns As SqlCeTransaction = Nothing
        Try

            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                tns = db.BeginTransaction()
                For Each e As Econtainer.WRSincronizacion.com_brivivia_econtainer_model_dto_TrUsersDTO In l
                    trUsuarioDao.Create(e, db, tns)
                    progress.Value += 1
                Next
                tns.Commit()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarUsuarios'" & vbLf & ex.Message)
            Try
                tns.Rollback()
            Catch ex1 As Exception

            End Try
            Throw ex
        End Try
    End Sub
#End Region

    '*********************************************
    ' Sobrecargos
    '*********************************************
#Region "Metodos para sincronizar Sobrecargos"

    ''' <summary>
    ''' Clears the sobrecargos header table. The detail rows are removed separately by
    ''' eliminarDetalleSobrecargos.
    ''' </summary>
    Public Sub eliminarSobrecargos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                pmSobrecargoDao.DeleteAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarSobrecargos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts sobrecargo rows given as strings, without a transaction. The connection is reopened
    ''' each time the running count of Create results passes 256.
    ''' </summary>
    Public Sub sincronizarSobrecargos(ByVal l As String(), ByRef progress As ProgressBar)
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()

                Dim count As Integer = 1
                For Each e As String In l
                    ' Example: if Create returned 2 per row, count would reach 257 after 128 rows.
                    ' The connection is then reopened before row 129 and count falls to 1.
                    If count > 256 Then
                        db.Close()
                        db.Open()
                        count -= 256
                    End If
                    count += pmSobrecargoDao.Create(e, db, Nothing)
                    progress.Value += 1
                Next
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarSobrecargos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes every sobrecargo detail row through DeleteDetalleAll on the same DAO that handles
    ''' the headers.
    ''' </summary>
    Public Sub eliminarDetalleSobrecargos()
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()
                ' No transaction is passed, so this delete is independent of eliminarSobrecargos.
                pmSobrecargoDao.DeleteDetalleAll(db, Nothing)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarDetalleSobrecargos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sobrecargo detail rows with CreateDetalle, using the same 256 threshold for
    ''' reopening the connection as sincronizarSobrecargos and no transaction.
    ''' </summary>
    Public Sub sincronizarDetalleSobrecargos(ByVal l As String(), ByRef progress As ProgressBar)
        Try
            Using db As New SqlCeConnection(_Definitions.SqlCEDataSource)
                db.Open()

                Dim count As Integer = 1
                For Each e As String In l
                    If count > 256 Then
                        db.Close()
                        db.Open()
                        count -= 256
                    End If
                    ' Only the value returned by CreateDetalle drives when the connection is next
                    ' reopened.
                    count += pmSobrecargoDao.CreateDetalle(e, db, Nothing)
                    progress.Value += 1
                Next
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'Service.sincronizarDetalleSobrecargos'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

#End Region

#End Region
End Class
