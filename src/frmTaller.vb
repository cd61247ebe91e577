Imports Econtainer.Clases
Imports Econtainer.WRTaller

''' <summary>
''' Taller: ingreso de un contenedor autorizado de una naviera y retiro de un contenedor del taller
''' del patio actual. Las fechas van al servidor como yyyy-MM-dd HH:mm:ss.
''' </summary>
Public Class frmTaller

    ''' <summary>
    ''' Dates are formatted with the invariant culture, so the digits and separators stay the same
    ''' whatever the device culture is. HH gives a zero-padded 24-hour clock.
    ''' </summary>
    Private Const FormatoFecha As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' Holds the authorized containers of the selected naviera. CmbContenedor gets one item per
    ''' element in the same order, so a combo index is also an index into this array. It is Nothing
    ''' after a clear or a failed query.
    ''' </summary>
    Private autorizados As com_brivivia_econtainer_model_dto_CntAutorizadoDTO()
    ''' <summary>
    ''' Holds the guide being shown. BtnIngresar is enabled only while this is set, which lets
    ''' BtnIngresar_Click use it without a check.
    ''' </summary>
    Private guia As com_brivivia_econtainer_model_dto_CntAutorizadoDTO
    ''' <summary>
    ''' Holds the workshop record found by BtnBuscar. BtnRetirar is enabled only while this is set.
    ''' </summary>
    Private taller As com_brivivia_econtainer_model_dto_TlTallerDTO

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Loads the navieras from the shared list, clears both tabs and the search boxes, and selects
    ''' the first tab. Errors are queued, not shown, and the Finally block resets the cursor.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
            CmbNaviera.Items.Clear()
            For Each n As NvNavieraBE In _Definitions.listaNavieras
                CmbNaviera.Items.Add(n)
            Next
            LimpiarIngreso()
            LimpiarRetiro()
            TxtSigla.Text = ""
            TxtNumero.Text = ""
            TabTaller.SelectedIndex = 0
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmTaller.Initialize: " & ex.Message))
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#Region "Ingreso"

    Private Sub LimpiarIngreso()
        autorizados = Nothing
        CmbContenedor.Items.Clear()
        MostrarGuia(Nothing)
    End Sub

    ''' <summary>
    ''' This is the one place that keeps guia, its three labels and BtnIngresar in step. Passing
    ''' Nothing clears the labels and disables the button.
    ''' </summary>
    Private Sub MostrarGuia(ByVal g As com_brivivia_econtainer_model_dto_CntAutorizadoDTO)
        guia = g
        LblGuia.Text = If(g Is Nothing, "", g.idGuia.ToString())
        LblCnt.Text = If(g Is Nothing, "", g.cnt)
        LblTipo.Text = If(g Is Nothing, "", g.tipoCnt)
        BtnIngresar.Enabled = g IsNot Nothing
    End Sub

    ''' <summary>
    ''' Clears the previous containers and guide first, so a stale list is never shown. Nothing from
    ''' the query means the lookup failed, an empty array means the naviera has no authorized
    ''' containers here, and otherwise one combo item is added per container. BtnIngresar_Click also
    ''' calls this with Nothing arguments to reload the list.
    ''' </summary>
    Private Sub CmbNaviera_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbNaviera.SelectedIndexChanged
        LimpiarIngreso()
        If CmbNaviera.SelectedItem Is Nothing Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        autorizados = ConexionSql.listaCntAutorizadosPorNaviera(_Definitions.patioActual.id, CType(CmbNaviera.SelectedItem, NvNavieraBE).id, _Definitions.usuario.usuario, Device.SerialNumber)
        Cursor.Current = Cursors.Default
        If autorizados Is Nothing Then
            MessageBox.Show("No fue posible consultar los contenedores autorizados de la naviera", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        ElseIf autorizados.Length = 0 Then
            MessageBox.Show("La naviera no tiene contenedores autorizados en el patio", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            For Each c As com_brivivia_econtainer_model_dto_CntAutorizadoDTO In autorizados
                CmbContenedor.Items.Add(c.cnt)
            Next
        End If
    End Sub

    Private Sub CmbContenedor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbContenedor.SelectedIndexChanged
        ' Clearing the guide first means a failed lookup leaves BtnIngresar disabled. When g is
        ' Nothing, the later MostrarGuia(g) keeps it cleared.
        MostrarGuia(Nothing)
        If CmbContenedor.SelectedIndex < 0 Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' The guide id is taken from autorizados at the combo's index, which depends on the combo
        ' having been filled in array order.
        Dim g As com_brivivia_econtainer_model_dto_CntAutorizadoDTO = ConexionSql.consultaGuiaTallerPorNaviera(_Definitions.patioActual.id, CType(CmbNaviera.SelectedItem, NvNavieraBE).id, autorizados(CmbContenedor.SelectedIndex).idGuia)
        Cursor.Current = Cursors.Default
        If g Is Nothing Then
            MessageBox.Show("No fue posible consultar la guia del contenedor " & CmbContenedor.Text, "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
        MostrarGuia(g)
    End Sub

    Private Sub BtnIngresar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIngresar.Click
        Cursor.Current = Cursors.WaitCursor
        Dim r As Object = ConexionSql.ingresarContenedorTaller(_Definitions.patioActual.id, CType(CmbNaviera.SelectedItem, NvNavieraBE).id, guia.idGuia, Device.fecha.ToString(FormatoFecha, Globalization.CultureInfo.InvariantCulture), _Definitions.usuario.usuario, Device.SerialNumber)
        Cursor.Current = Cursors.Default
        ' A Nothing result from the server call is treated as failure.
        If r Is Nothing Then
            MessageBox.Show("No fue posible ingresar el contenedor " & guia.cnt & " a taller", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("El contenedor " & guia.cnt & " fue ingresado a taller", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' On success, the naviera handler runs again. It reloads the authorized list from the
            ' server and clears the shown guide, so the same guide cannot be sent twice by
            ' mistake.
            CmbNaviera_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "Retiro"

    Private Sub LimpiarRetiro()
        taller = Nothing
        LblNaviera.Text = ""
        LblIngreso.Text = ""
        LblEstado.Text = ""
        LvDanios.Items.Clear()
        BtnRetirar.Enabled = False
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBuscar.Click
        LimpiarRetiro()
        ' The search key is the trimmed sigla and numero with no separator and no check digit, so
        ' "ABCU" and "123456" search for "ABCU123456".
        Dim cnt As String = TxtSigla.Text.Trim() & TxtNumero.Text.Trim()
        If TxtSigla.Text.Trim() = "" OrElse TxtNumero.Text.Trim() = "" Then
            MessageBox.Show("Digite la sigla y el numero del contenedor", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim t As com_brivivia_econtainer_model_dto_TlTallerDTO = ConexionSql.consultaContenedorTaller(_Definitions.sucursalActual.id, _Definitions.patioActual.id, cnt)
        Cursor.Current = Cursors.Default
        ' Nothing from the lookup is shown as the container not being in the workshop.
        If t Is Nothing Then
            MessageBox.Show("El contenedor " & cnt & " no se encuentra en taller", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' The record is stored and Retirar is enabled before the damages are queried. If the
        ' damage query fails, withdrawal is still possible and only the damages list stays empty.
        taller = t
        If t.naviera IsNot Nothing Then LblNaviera.Text = t.naviera.nombre
        LblIngreso.Text = t.fechaIngreso
        If t.estadoInicial IsNot Nothing Then LblEstado.Text = t.estadoInicial.nombre
        BtnRetirar.Enabled = True

        Cursor.Current = Cursors.WaitCursor
        Dim detalle As com_brivivia_econtainer_model_dto_TlDetalleTallerDTO() = ConexionSql.consultarDetalleTaller(t.id)
        Cursor.Current = Cursors.Default
        If detalle Is Nothing Then
            MessageBox.Show("No fue posible consultar los daños del contenedor " & cnt, "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        For Each d As com_brivivia_econtainer_model_dto_TlDetalleTallerDTO In detalle
            ' A missing element, damage or repair is shown as a blank cell instead of raising an
            ' error.
            Dim item As New ListViewItem(If(d.elemento Is Nothing, "", d.elemento.codigoElemento))
            item.SubItems.Add(If(d.dano Is Nothing, "", d.dano.codigoDanio))
            item.SubItems.Add(If(d.reparacion Is Nothing, "", d.reparacion.codigoReparacion))
            item.SubItems.Add(d.estado)
            LvDanios.Items.Add(item)
        Next
    End Sub

    Private Sub BtnRetirar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRetirar.Click
        Cursor.Current = Cursors.WaitCursor
        ' The whole workshop record is sent along with the patio, the formatted date, the user and
        ' the device serial.
        Dim r As Object = ConexionSql.retirarContenedorTaller(_Definitions.patioActual.id, taller, Device.fecha.ToString(FormatoFecha, Globalization.CultureInfo.InvariantCulture), _Definitions.usuario.usuario, Device.SerialNumber)
        Cursor.Current = Cursors.Default
        If r Is Nothing Then
            MessageBox.Show("No fue posible retirar el contenedor " & taller.contenedor & " de taller", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("El contenedor " & taller.contenedor & " fue retirado de taller", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' After a successful withdrawal, the panel is cleared and Retirar is disabled, so the
            ' same record cannot be withdrawn twice from this screen. On failure, the record stays
            ' loaded so the user can try again.
            LimpiarRetiro()
        End If
    End Sub

#End Region

    Private Sub BackForm_Action()
        _Definitions._frmMenu.Enabled = False
        _Definitions._frmMenu.Show()
        Me.Hide()
        _Definitions._frmMenu.Enabled = True
        GC.Collect()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub frmTaller_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' The num lock label is refreshed on every key press while this form has focus.
        Device.NumLookTriger(LblNumLook)
    End Sub

    Private Sub frmTaller_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            ' The key is marked handled whether or not exit is confirmed.
            e.Handled = True
        End If
    End Sub

End Class
