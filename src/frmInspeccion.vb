''' <summary>
''' Starts an inspection: the container typed with its check digit, its contract or reserve from the
''' central server, the movement and the state chosen from the loaded lists. From here the damages are
''' recorded (frmContainer3D) and the inspection is saved and printed.
''' </summary>
Public Class frmInspeccion

    ''' <summary>
    ''' Used here for the check digit, the movement classes, the labour rate, the no-damage test for
    ''' a state and the save.
    ''' </summary>
    Private servicio As New ServiceInspecciones
    ''' <summary>
    ''' The number of copies of the note printed on each save.
    ''' </summary>
    Private Const COPIAS As Integer = 2

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
            ' A saved inspection, or none begun yet, gives way to a new one; one in progress is kept.
            If inspeccion.guia.sucursal Is Nothing OrElse inspeccion.guia.idGuia <> 0 Then Nueva()
            MostrarGuia()
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmInspeccion.Initialize: " & ex.Message))
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#Region " Inspeccion "

    ''' <summary>
    ''' Replaces the shared inspeccion with an empty one stamped with the current branch, yard, user
    ''' and device date, in state "W". It touches no control, so BtnConsultar can reset the data
    ''' while keeping what was typed.
    ''' </summary>
    Private Sub NuevaInspeccion()
        inspeccion = New IpInspeccionBE
        inspeccion.guia.sucursal = sucursalActual
        inspeccion.guia.patio = patioActual
        ' The guide keeps the login user, while the inspection keeps the display name used on the
        ' note.
        inspeccion.guia.inspector = usuario.usuario
        inspeccion.inspector = usuario.nombre
        inspeccion.guia.fechaInspeccion = Device.fecha
        inspeccion.guia.estado = "W"
        inspeccion.guia.precinto = ""
    End Sub

    ''' <summary>
    ''' Resets both the inspection and the screen: container fields, list bindings, and every choice
    ''' cleared to no selection.
    ''' </summary>
    Private Sub Nueva()
        NuevaInspeccion()
        TxtSigla.Text = ""
        TxtNumero.Text = ""
        TxtDigito.Text = ""
        CmbTipoContenedor.DataSource = listaTipoContenedores
        CmbTipoContenedor.DisplayMember = "tipoTamano"
        CmbTipoContenedor.ValueMember = "id"
        CmbMaterial.DataSource = listaMateriales
        CmbMaterial.DisplayMember = "nombre"
        CmbMaterial.ValueMember = "id"
        CmbTipoMovimiento.DataSource = listaTiposMovimientos
        CmbTipoMovimiento.DisplayMember = "nombre"
        CmbTipoMovimiento.ValueMember = "id"
        CmbEstadoFisico.DataSource = listaEstadosFisicos
        CmbEstadoFisico.DisplayMember = "nombre"
        CmbEstadoFisico.ValueMember = "id"
        CmbOxidacion.DataSource = listaOxidaciones
        CmbOxidacion.DisplayMember = "nombre"
        CmbOxidacion.ValueMember = "codigo"
        ' The form is reused, so the two fixed entries are added only on the first call; later
        ' calls would otherwise duplicate them.
        If CmbFullEmpty.Items.Count = 0 Then CmbFullEmpty.Items.AddRange(New Object() {"Lleno", "Vacio"})
        For Each c As ComboBox In New ComboBox() {CmbTipoContenedor, CmbMaterial, CmbTipoMovimiento, CmbEstadoFisico, CmbOxidacion, CmbFullEmpty}
            ' Under Mono the first -1 moves a bound list to its first row, which selects it again.
            c.SelectedIndex = -1
            c.SelectedIndex = -1
        Next
        MostrarGuia()
        ' Leaves the cursor ready for the next container code.
        TxtSigla.Focus()
    End Sub

    Private Sub MostrarGuia()
        Dim g As IpGuiaBE = inspeccion.guia
        ' The shipping line and the carrier may still be Nothing before a query; they show as
        ' empty text.
        LblNaviera.Text = If(g.naviera Is Nothing, "", g.naviera.nombre)
        LblContrato.Text = g.numeroContrato
        LblCliente.Text = g.cliente.nombre
        LblTransportadora.Text = If(g.transportadora Is Nothing, "", g.transportadora.nombre)
    End Sub

    Private Sub BtnConsultar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnConsultar.Click
        ' Upper-casing lets lower-case input pass the letter pattern.
        Dim sigla As String = TxtSigla.Text.Trim.ToUpper
        Dim numero As String = TxtNumero.Text.Trim
        ' Requires exactly four letters and six digits. For example, "ABCU" with "123456" passes,
        ' while "ABC1" or "12345" is refused.
        If Not sigla Like "[A-Z][A-Z][A-Z][A-Z]" OrElse Not numero Like "######" Then
            MessageBox.Show("Digite la sigla (4 letras) y el numero (6 digitos) del contenedor", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Compares text, so the typed digit must equal the computed digit's ToString exactly; for
        ' example "07" does not match 7.
        If TxtDigito.Text.Trim <> servicio.DigitoContenedor(sigla, numero).ToString Then
            MessageBox.Show("El digito de chequeo no corresponde al contenedor", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Starts from an empty inspection, so nothing from a previous contract is carried
            ' over. The Catch resets it again, discarding any guide LlenarGuia had partly filled.
            ' That guide then has no shipping line, so Validar refuses it.
            NuevaInspeccion()
            Dim ws As New WRInspeccion.Preliquidacion()
            ' The contract is looked up by the full container code, the branch, the yard, the user
            ' and the device serial number.
            LlenarGuia(ws.consultarContrato(sigla & numero, sucursalActual.id, patioActual.id, usuario.usuario, Device.SerialNumber), sigla, numero, TxtDigito.Text.Trim)
        Catch ex As Exception
            NuevaInspeccion()
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            MostrarGuia()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The guide as the contract or reserve gives it, with the contract's damages as rows the
    ''' damage list does not delete.
    ''' </summary>
    Private Sub LlenarGuia(ByVal c As WRInspeccion.com_brivivia_econtainer_model_dto_CtContratoDTO, ByVal sigla As String, ByVal numero As String, ByVal digito As String)
        Dim g As IpGuiaBE = inspeccion.guia
        ' An unknown shipping line id is not in the loaded list, so the line is built from the
        ' contract's own data.
        Dim naviera As NvNavieraBE = listaNavieras.Find(Function(n) n.id = c.naviera.idNaviera)
        If naviera Is Nothing Then naviera = New NvNavieraBE(CInt(c.naviera.idNaviera), c.naviera.nombre, CInt(c.naviera.idTabla))
        If c.cliente IsNot Nothing Then g.cliente = New TrClienteBE(CInt(c.cliente.idCliente), c.cliente.nombre)
        If c.transportadora IsNot Nothing Then g.transportadora = New TrTransportadoraBE(CInt(c.transportadora.idTransportadora), c.transportadora.nombre)
        g.tipoInspeccion = c.tipoInspeccion
        ' When the contract has no contract number, its id is shown instead.
        g.numeroContrato = If(String.IsNullOrEmpty(c.contrato), c.id, c.contrato)
        ' For type "R" the id is also the document id. If the id is not numeric, CLng throws and
        ' BtnConsultar resets the inspection.
        If c.tipoInspeccion = "R" Then g.idDocumento = CLng(c.id)
        ' Texts the contract lacks are kept empty: IpGuiaDao reads these columns back with CStr.
        g.bl = If(c.blContrato, "")
        g.cedulaConductor = If(c.cedulaConductor, "")
        g.nombreConductor = If(c.nombreConductor, "")
        g.placa = If(c.placa, "")
        ' The exchange rate is copied only when the day's rate was loaded; otherwise the guide
        ' keeps its default.
        If trm IsNot Nothing Then g.tasa = trm.valor

        g.contenedor.sigla = sigla
        g.contenedor.numero = numero
        g.contenedor.digito = digito
        ' The date is parsed with the invariant culture. Unparsable text throws and is handled by
        ' BtnConsultar.
        If Not String.IsNullOrEmpty(c.contenedor.fechaFabricacion) Then g.contenedor.fechaFabricacion = Date.Parse(c.contenedor.fechaFabricacion, Globalization.CultureInfo.InvariantCulture)
        g.contenedor.maxWeight = c.contenedor.maxWeight
        g.contenedor.tare = c.contenedor.tare
        If c.contenedor.tipoContenedor IsNot Nothing Then CmbTipoContenedor.SelectedValue = CInt(c.contenedor.tipoContenedor.idTipoContenedor)
        If c.contenedor.material IsNot Nothing Then CmbMaterial.SelectedValue = CInt(c.contenedor.material.idMaterial)
        ' Setting the movement type raises its SelectedIndexChanged, which rebinds the class list.
        ' That is why the class is set after it.
        If c.tipoMovimiento IsNot Nothing Then CmbTipoMovimiento.SelectedValue = CInt(c.tipoMovimiento.idTipoMovimiento)
        If c.claseMovimiento IsNot Nothing Then CmbClaseMovimiento.SelectedValue = CInt(c.claseMovimiento.idClaseMovimiento)

        If c.danios IsNot Nothing Then
            For Each d As WRInspeccion.com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO In c.danios
                Dim r As New IpDetalleGuiaBE
                ' Numbering continues from the current count; after NuevaInspeccion the list is
                ' empty, so the contract's rows become items 1 to n.
                r.item = inspeccion.detalleGuia.Count + 1
                ' A code missing from a Hashtable returns Nothing, so an unknown element, damage
                ' or repair leaves that field Nothing.
                r.elemento = CType(HashtableElementos(d.elemento.codigoElemento), TcElementoBE)
                r.dano = CType(HashtableDanios(d.dano.codigoDanio), TcDanioBE)
                r.reparacion = CType(HashtableReparaciones(d.reparacion.codigoReparacion), TcReparacionBE)
                r.ubicacion = d.ubicacion
                r.dimSuperior = d.dimSuperior
                r.dimInferior = d.dimInferior
                r.tiempoHoraHombre = d.tiempoHoraHombre
                r.valorHoraHombre = d.valorHoraHombre
                r.valorMaterial = d.valorMaterial
                r.valorReparacion = d.valorReparacion
                r.cargo = d.cargo
                r.algoritmo = d.algoritmo
                r.sobrecargo = d.sobrecargo
                r.readerOnly = True
                inspeccion.detalleGuia.Add(r)
            Next
        End If

        ' The shipping line goes last: a guide with one is a guide whose contract was found.
        valorHoraHombre = servicio.ConsultarValorHoraHombre(sucursalActual.id, naviera.id)
        g.naviera = naviera
    End Sub

    Private Sub CmbTipoMovimiento_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbTipoMovimiento.SelectedIndexChanged
        ' With no movement type chosen, as after Nueva, the class list is unbound and left empty.
        If CmbTipoMovimiento.SelectedIndex < 0 Then
            CmbClaseMovimiento.DataSource = Nothing
            Exit Sub
        End If
        ' SelectedValue is the type id, passed to the service as text.
        CmbClaseMovimiento.DataSource = servicio.consultarClaseMovimientosPorIdTipoMovimiento(CStr(CmbTipoMovimiento.SelectedValue))
        CmbClaseMovimiento.DisplayMember = "nombre"
        CmbClaseMovimiento.ValueMember = "id"
    End Sub

    ''' <summary>
    ''' Takes the choices into the guide; False, after telling the user, while one is missing.
    ''' </summary>
    Private Function Validar() As Boolean
        ' Checks the shipping line first, because only a found contract sets it.
        Dim g As IpGuiaBE = inspeccion.guia
        If g.naviera Is Nothing Then
            MessageBox.Show("Consulte primero el contenedor", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        End If
        ' Stops at the first empty choice in this order and moves the focus to it.
        For Each c As ComboBox In New ComboBox() {CmbTipoContenedor, CmbMaterial, CmbTipoMovimiento, CmbClaseMovimiento, CmbEstadoFisico, CmbOxidacion, CmbFullEmpty}
            If c.SelectedIndex < 0 Then
                MessageBox.Show("Complete los datos de la inspeccion", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                c.Focus()
                Return False
            End If
        Next
        g.contenedor.tipoContenedor = CType(CmbTipoContenedor.SelectedItem, CnTipoContenedorBE)
        g.contenedor.material = CType(CmbMaterial.SelectedItem, CnMaterialBE)
        g.tipoMovimiento = CType(CmbTipoMovimiento.SelectedItem, PmTipoMovimientoBE)
        g.claseMovimiento = CType(CmbClaseMovimiento.SelectedItem, PmClaseMovimientoBE)
        g.estadoFisico = CType(CmbEstadoFisico.SelectedItem, CnEstadoFisicoBE)
        ' The oxidation list is bound with codigo as its value, so the guide stores the code, not
        ' the name.
        g.oxidacion = CStr(CmbOxidacion.SelectedValue)
        ' Keeps the first letter: "Lleno" becomes "L" and "Vacio" becomes "V".
        g.fullEmpty = CStr(CmbFullEmpty.SelectedItem).Substring(0, 1)
        Return True
    End Function

    Private Sub MISiguiente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISiguiente.Click
        If Not Validar() Then Exit Sub
        ' A physical state that records no damages is saved straight away, without opening the 3D
        ' screen.
        If servicio.CntWithoutDamages(inspeccion.guia.estadoFisico.id) Then
            Guardar()
            Exit Sub
        End If
        ' The 3D form is created once and reused; its Initialize keeps the model while the
        ' container type is unchanged.
        If _frmContainer3D Is Nothing Then _frmContainer3D = New frmContainer3D
        _frmContainer3D.Initialize()
        _frmContainer3D.Show()
        Me.Hide()
    End Sub

    Private Sub MIGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIGuardar.Click
        If Validar() Then Guardar()
    End Sub

    ''' <summary>
    ''' Saves the inspection for the background job to send, prints its note and begins a new one.
    ''' The totals are those of the note: rows charged to the user, repair plus surcharge.
    ''' </summary>
    Private Sub Guardar()
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim g As IpGuiaBE = inspeccion.guia
            ' The totals are zeroed before summing, so a second attempt after a failed save does
            ' not add the rows twice.
            g.tiempoTotalHorasHombre = 0
            g.valorTotalHorasHombre = 0
            g.valorTotalMaterial = 0
            g.valorSubtotal = 0
            For Each r As IpDetalleGuiaBE In inspeccion.detalleGuia
                ' For example, a "U" row with repair 100 and surcharge 10 plus a row of another
                ' charge type with repair 50 give a subtotal of 110.
                If r.cargo = "U" Then
                    g.tiempoTotalHorasHombre += r.tiempoHoraHombre
                    g.valorTotalHorasHombre += r.valorHoraHombre
                    g.valorTotalMaterial += r.valorMaterial
                    g.valorSubtotal += r.valorReparacion + r.sobrecargo
                End If
            Next
            ' valorIva is not computed here; the total adds whatever value the guide already
            ' holds.
            g.valorTotal = g.valorSubtotal + g.valorIva
            servicio.guardarInspeccion(inspeccion)
            ' The inspection joins the in-memory list only after the service saved it.
            listaInspecciones.Add(inspeccion)
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The Finally block still restores the cursor. Nothing is printed, and the inspection
            ' stays on screen so it can be saved again.
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
        ' Printing comes after the save. Imprimir catches its own errors, so Nueva always follows
        ' a successful save.
        Imprimir(inspeccion)
        Nueva()
    End Sub

    Private Sub Imprimir(ByVal o As IpInspeccionBE)
        Try
            ' False means there is no default printer; the saved inspection is kept either way.
            If Not Printing.ImprimirInspeccion(o, COPIAS) Then
                MessageBox.Show("No hay impresora predeterminada, la inspeccion se guardo sin imprimir", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region " Navegacion "

    Private Sub MIInfoAdicional_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIInfoAdicional.Click
        If _frmInfoAdicional Is Nothing Then _frmInfoAdicional = New frmInfoAdicional
        AbrirForm(_frmInfoAdicional)
    End Sub

    Private Sub MICliente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MICliente.Click
        If _frmConsultarCliente Is Nothing Then _frmConsultarCliente = New FrmConsultarCliente
        AbrirForm(_frmConsultarCliente)
    End Sub

    Private Sub MITransportadora_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MITransportadora.Click
        If _frmConsultarTransportadora Is Nothing Then _frmConsultarTransportadora = New FrmConsultarTransportadora
        AbrirForm(_frmConsultarTransportadora)
    End Sub

    ''' <summary>
    ''' Takes an Object and calls Initialize and Show late-bound. A form lacking either member fails
    ''' only at run time.
    ''' </summary>
    Private Sub AbrirForm(ByVal f As Object)
        f.Initialize()
        f.Show()
        Me.Hide()
    End Sub

    Private Sub BackForm_Action()
        ' As on the other screens: the menu is shown before this form hides and is re-enabled
        ' after the swap, then a garbage collection is forced.
        _Definitions._frmMenu.Enabled = False
        _Definitions._frmMenu.Show()
        Me.Hide()
        _Definitions._frmMenu.Enabled = True
        GC.Collect()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub frmInspeccion_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Refreshes the NumLock label on every key press.
        Device.NumLookTriger(LblNumLook)
    End Sub

    Private Sub frmInspeccion_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            ' Marks F4 as handled whether or not the user chose to exit.
            e.Handled = True
        End If
    End Sub

#End Region

End Class
