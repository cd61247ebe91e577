''' <summary>
''' Reloads the local catalogues from the central server. For each catalogue the rows are fetched
''' first and only then is its table emptied and filled (ServiceSincronizacion), so a failed fetch
''' leaves the table as it was. The branch-scoped catalogues are those of sucursalActual or, before
''' any login, of the branch chosen on frmIndex.
''' </summary>
Public Class Sync

    ''' <summary>
    ''' Empties and refills each local table; Sincronizar calls its eliminar method only after the
    ''' matching server fetch has returned.
    ''' </summary>
    Private srSincronizacion As New ServiceSincronizacion
    ''' <summary>
    ''' Used once, after every catalogue has been replaced, to reload its tables.
    ''' </summary>
    Private srInspecciones As New ServiceInspecciones
    ''' <summary>
    ''' Name of the catalogue in progress, set by Estado; the Catch block reports it as the one that
    ''' failed.
    ''' </summary>
    Private catalogo As String

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Fills the header labels and clears the status left by a previous run; a failure is queued as
    ''' a message instead of thrown, so the form can still be shown.
    ''' </summary>
    Public Sub Initialize()
        Try
            ' The month number, from 1 to 12, indexes _Definitions.months directly, so that array
            ' needs a name at each of those positions.
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            ' Before any login there is no user.
            LblInspector.Text = If(_Definitions.usuario Is Nothing, String.Empty, _Definitions.usuario.nombre)
            ' Lets the Device routine set the NumLock indicator label.
            Device.NumLookTriger(LblNumLook)
            LblEstado.Text = String.Empty
            ProgressBarParcial.Value = 0
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("Sync.Initialize: " & ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the catalogues in a fixed order; the first exception stops the sequence, so
    ''' catalogues already replaced keep their new rows and the later ones keep their old rows.
    ''' </summary>
    Private Sub Sincronizar()
        Dim ws As New WRSincronizacion.Sincronizacion
        ' Before any login there is no user: the server gets an empty one and the device's serial.
        Dim user As String = If(_Definitions.usuario Is Nothing, String.Empty, _Definitions.usuario.usuario)
        Dim terminal As String = Device.SerialNumber
        Try
            ' Both menu items are disabled so that neither a second run nor leaving the form can
            ' start midway; the Finally block turns them back on even after a failure.
            MISincronizar.Enabled = False
            MIAtras.Enabled = False
            ' Shows the wait cursor for the whole run; Finally restores the default cursor.
            Cursor.Current = Cursors.WaitCursor

            Estado("sucursales")
            ' The fetch comes first: if it throws, eliminarSucursales never runs and the table
            ' keeps its rows.
            Dim sucursales As WRSincronizacion.com_brivivia_econtainer_model_dto_PmSucursalDTO() = ws.consultarSucursales(user, terminal)
            srSincronizacion.eliminarSucursales()
            ' Filas sizes the bar to this catalogue's row count before the rows are fed into it.
            srSincronizacion.sincronizarSucursales(Filas(sucursales), ProgressBarParcial)

            Estado("patios")
            Dim patios As WRSincronizacion.com_brivivia_econtainer_model_dto_PmPatiosDTO() = ws.consultarPatios(user, terminal)
            srSincronizacion.eliminarPatios()
            srSincronizacion.sincronizarPatios(Filas(patios), ProgressBarParcial)

            ' The branches are in the database now, so a first synchronisation can offer one.
            Dim sucursal As PmSucursalBE = _Definitions.sucursalActual
            ' When frmIndex does not exist yet, the branch stays sucursalActual.
            If _frmIndex IsNot Nothing Then
                RefrescarIndex()
                ' Without a user, the branch is whatever frmIndex shows after the refresh; it is
                ' Nothing when the server sent no branches.
                If _Definitions.usuario Is Nothing Then sucursal = _frmIndex.CmbSucursal.SelectedItem
            End If

            Estado("usuarios")
            Dim usuarios As WRSincronizacion.com_brivivia_econtainer_model_dto_TrUsersDTO() = ws.consultarUsuarios(user, terminal)
            srSincronizacion.eliminarUsuarios()
            srSincronizacion.sincronizarUsuarios(Filas(usuarios), ProgressBarParcial)

            Estado("elementos")
            Dim elementos As WRSincronizacion.com_brivivia_econtainer_model_dto_TcElementosDTO() = ws.consultarElementos(user, terminal)
            srSincronizacion.eliminarElementos()
            srSincronizacion.sincronizarElementos(Filas(elementos), ProgressBarParcial)

            Estado("danos")
            Dim danos As WRSincronizacion.com_brivivia_econtainer_model_dto_TcDaniosDTO() = ws.consultarDanos(user, terminal)
            srSincronizacion.eliminarDanos()
            srSincronizacion.sincronizarDanos(Filas(danos), ProgressBarParcial)

            Estado("reparaciones")
            Dim reparaciones As WRSincronizacion.com_brivivia_econtainer_model_dto_TcReparacionDTO() = ws.consultarReparaciones(user, terminal)
            srSincronizacion.eliminarReparaciones()
            srSincronizacion.sincronizarReparaciones(Filas(reparaciones), ProgressBarParcial)

            Estado("ubicaciones")
            Dim ubicaciones As WRSincronizacion.com_brivivia_econtainer_model_dto_TcUbicacionDTO() = ws.consultarUbicaciones(user, terminal)
            srSincronizacion.eliminarUbicaciones()
            srSincronizacion.sincronizarUbicaciones(Filas(ubicaciones), ProgressBarParcial)

            Estado("tipos de contenedor")
            Dim tipos As WRSincronizacion.com_brivivia_econtainer_model_dto_CnTipoContenedorDTO() = ws.consultarTiposContenedor(user, terminal)
            srSincronizacion.eliminarTipoContenedores()
            srSincronizacion.sincronizarTipoContenedores(Filas(tipos), ProgressBarParcial)

            Estado("estados fisicos")
            Dim estados As WRSincronizacion.com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO() = ws.consultarEstadosFisicos(user, terminal)
            srSincronizacion.eliminarEstadosFisicos()
            srSincronizacion.sincronizarEstadosFisicos(Filas(estados), ProgressBarParcial)

            Estado("materiales")
            Dim materiales As WRSincronizacion.com_brivivia_econtainer_model_dto_CnMaterialDTO() = ws.consultarMateriales(user, terminal)
            srSincronizacion.eliminarMateriales()
            srSincronizacion.sincronizarMateriales(Filas(materiales), ProgressBarParcial)

            Estado("tipos de movimiento")
            Dim tiposMovimiento As WRSincronizacion.com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO() = ws.consultarTiposMovimiento(user, terminal)
            srSincronizacion.eliminarTipoMovimientos()
            srSincronizacion.sincronizarTipoMovimientos(Filas(tiposMovimiento), ProgressBarParcial)

            Estado("clases de movimiento")
            Dim clases As WRSincronizacion.com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO() = ws.consultarClasesMovimiento(user, terminal)
            srSincronizacion.eliminarClaseMovimientos()
            srSincronizacion.sincronizarClaseMovimientos(Filas(clases), ProgressBarParcial)

            Estado("transportadoras")
            Dim transportadoras As WRSincronizacion.com_brivivia_econtainer_model_dto_TrTransportadoraDTO() = ws.consultarTransportadoras(user, terminal)
            srSincronizacion.eliminarTransportadoras()
            srSincronizacion.sincronizarTransportadoras(Filas(transportadoras), ProgressBarParcial)

            ' Without a branch (none on the server) the branch-scoped catalogues stay as they are.
            If sucursal IsNot Nothing Then
                Estado("navieras")
                Dim navieras As WRSincronizacion.com_brivivia_econtainer_model_dto_NvNavieraDTO() = ws.consultarNavieras(sucursal.id, user, terminal)
                srSincronizacion.eliminarNavieras()
                srSincronizacion.sincronizarNavieras(Filas(navieras), ProgressBarParcial)

                Estado("servicios hora hombre")
                Dim servicios As WRSincronizacion.com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO() = ws.consultarServiciosHoraHombre(sucursal.id, user, terminal)
                srSincronizacion.eliminarServiciosHoraHombre()
                srSincronizacion.sincronizarServiciosHoraHombre(Filas(servicios), ProgressBarParcial)

                Estado("tablas de costos")
                ' Cost tables and surcharges arrive as string arrays rather than DTOs; cost rows
                ' go through the Zip variant of the fill.
                Dim costos As String() = ws.consultarDetalleTablaCostos(sucursal.id, user, terminal)
                srSincronizacion.eliminarDetalleTabla()
                srSincronizacion.sincronizarDetalleTablaZip(Filas(costos), ProgressBarParcial)

                Estado("sobrecargos")
                Dim sobrecargos As String() = ws.consultarSobrecargos(sucursal.id, user, terminal)
                srSincronizacion.eliminarSobrecargos()
                srSincronizacion.sincronizarSobrecargos(Filas(sobrecargos), ProgressBarParcial)

                Estado("detalle de sobrecargos")
                Dim detalles As String() = ws.consultarDetalleSobrecargos(sucursal.id, user, terminal)
                srSincronizacion.eliminarDetalleSobrecargos()
                srSincronizacion.sincronizarDetalleSobrecargos(Filas(detalles), ProgressBarParcial)
            End If

            ' Runs only when every step above succeeded, so the reload sees all the new tables;
            ' any exception skips it.
            srInspecciones.consultarTablas()
            LblEstado.Text = "Sincronizacion finalizada"
        Catch ex As Exception
            ' catalogo still holds the last name passed to Estado, so the message names the step
            ' that threw, e.g. "No se sincronizaron danos".
            LblEstado.Text = "No se sincronizaron " & catalogo
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MISincronizar.Enabled = True
            MIAtras.Enabled = True
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Records the step for the error message and shows it before the step's fetch starts.
    ''' </summary>
    Private Sub Estado(ByVal nombre As String)
        catalogo = nombre
        LblEstado.Text = "Sincronizando " & nombre & "..."
        ' Repaints at once; the run blocks the UI thread, so without this the label would only
        ' change at the end.
        LblEstado.Refresh()
    End Sub

    ''' <summary>
    ''' The bar steps once per row fed into it and throws past its Maximum, so it is sized to the rows.
    ''' </summary>
    Private Function Filas(Of T)(ByVal l As T()) As T()
        ' Resets the bar before changing Maximum; an empty array gives Maximum 0.
        ProgressBarParcial.Value = 0
        ProgressBarParcial.Maximum = l.Length
        Return l
    End Function

    ''' <summary>
    ''' frmIndex reloads its branches and yards, which selects the first branch: the branch chosen
    ''' there before is chosen again while it still exists.
    ''' </summary>
    Private Sub RefrescarIndex()
        ' Read before Initialize reloads the list, which would otherwise lose the user's choice.
        Dim elegida As PmSucursalBE = _frmIndex.CmbSucursal.SelectedItem
        _frmIndex.Initialize()
        If elegida Is Nothing Then Return
        ' Compared by id, since the items after Initialize need not be the same objects as before;
        ' if the old branch is gone, the one Initialize selected stays.
        For Each s As PmSucursalBE In _frmIndex.CmbSucursal.Items
            If s.id = elegida.id Then _frmIndex.CmbSucursal.SelectedItem = s
        Next
    End Sub

    ''' <summary>
    ''' Back to the menu when a user is logged in, else to frmIndex with its branches refreshed.
    ''' </summary>
    Private Sub BackForm_Action()
        ' A logged-in user returns to the menu; before login there is only frmIndex to return to.
        If _Definitions.usuario IsNot Nothing Then
            _Definitions._frmMenu.Enabled = False
            _Definitions._frmMenu.Show()
            Me.Hide()
            _Definitions._frmMenu.Enabled = True
        Else
            ' Refreshed so frmIndex shows the branches just synchronised.
            RefrescarIndex()
            _Definitions._frmIndex.Show()
            Me.Hide()
        End If
        ' Forces a garbage collection after the switch between screens.
        GC.Collect()
    End Sub

    Private Sub MISincronizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISincronizar.Click
        Sincronizar()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub Sync_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        ' F4 asks before exiting; Button2, the No answer, is the default, so pressing Enter
        ' declines.
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            ' The key is marked handled whether the user confirms or declines.
            e.Handled = True
        End If
    End Sub

End Class
