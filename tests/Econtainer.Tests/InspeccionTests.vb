''' <summary>
''' An inspection made through its screens: the container's contract from the central server, the
''' client, the damage list, saving, the printed note and the sending.
''' </summary>
Public Class InspeccionTests

    ''' <summary>
    ''' The user, branch and yard are set directly, so the inspection screens run without going
    ''' through login.
    ''' </summary>
    Public Sub New()
        BaseNueva()
        usuario = New TrUsuarioBE("jperez", "1111", "Juan Perez", 1, Role.INSPECTOR_INTERIOR)
        sucursalActual = New PmSucursalBE(1, "Cartagena")
        patioActual = New PmPatioBE(11, "Patio Mamonal", "I", 1)
        ' Device.fecha is the day for which Catalogos asks the server for its exchange rate.
        Device.fecha = Now
        inspeccion = New IpInspeccionBE
        ' The 3D screen and its container are cleared, so a screen left by an earlier test is not
        ' reused.
        _frmContainer3D = Nothing
        _container = Nothing
    End Sub

    ''' <summary>The catalogues of branch 1 from the central server, loaded as at log-in.</summary>
    Private Sub Catalogos()
        Sincronizar()
        trm = New ServiceWeb().consultarTrm(Device.fecha.ToString("yyyy-MM-dd"))
    End Sub

    Private Function Consultar(ByVal sigla As String, ByVal numero As String, ByVal digito As String) As frmInspeccion
        ' Initialize runs before Show. The three fields are then filled and the consult button is
        ' clicked, just as a user enters a container.
        _frmInspeccion = New frmInspeccion
        _frmInspeccion.Initialize()
        _frmInspeccion.Show()
        _frmInspeccion.TxtSigla.Text = sigla
        _frmInspeccion.TxtNumero.Text = numero
        _frmInspeccion.TxtDigito.Text = digito
        _frmInspeccion.BtnConsultar.PerformClick()
        Return _frmInspeccion
    End Function

    <Fact>
    Public Sub InspeccionConContratoSeGuardaImprimeYEnvia()
        Using s As New ServidorCentral(), d As New Dialogos()
            Catalogos()
            Dim impreso As String = IO.Path.GetTempFileName()
            Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", impreso)
            Dim m As New ServiceMantenimiento
            ' Output goes to the temp file named in ECONTAINER_PRINTER. P1 is made the default, so
            ' saving prints through it.
            m.agregarImpresora(New PmImpresoraBE("P1", Printing.Driver.PrinterASCII, Printing.TipoPuerto.Serial, "COM1:", 32, "N"))
            m.establecerImpresoraPredeterminada("P1")

            Dim f As frmInspeccion = Consultar("TCLU", "100001", "9")
            ' This keeps a reference to the inspection being built, because the global is replaced
            ' once the inspection is saved.
            Dim hecha As IpInspeccionBE = inspeccion
            Assert.Equal("CT-1001", hecha.guia.numeroContrato)
            Assert.Equal("DR20", f.CmbTipoContenedor.Text)
            Assert.Equal(32000.0, valorHoraHombre)
            ' The two damages that come with the server's contract are marked readerOnly. The
            ' damage list refuses to delete them, and the count stays at 2.
            Assert.Equal(2, hecha.detalleGuia.FindAll(Function(r) r.readerOnly).Count)
            Assert.Equal("Panel de Techo", hecha.detalleGuia(0).elemento.nombre)

            f.MICliente.PerformClick()
            _frmConsultarCliente.TxtBuscar.Text = "800987654"
            _frmConsultarCliente.BtnBuscar.PerformClick()
            _frmConsultarCliente.LstClientes.SelectedIndex = 0
            _frmConsultarCliente.MISeleccionar.PerformClick()
            Assert.Equal(102, hecha.guia.cliente.id)
            Assert.Equal("Comercializadora del Caribe Ltda", f.LblCliente.Text)

            Dim lista As New frmListaDanios
            lista.Initialize()
            lista.Show()
            Assert.Equal(2, CType(lista.DataGridDanios.DataSource, Array).Length)
            lista.MIEliminar.PerformClick()
            Assert.Contains("No se puede eliminar el daño seleccionado", d.Textos)
            Assert.Equal(2, hecha.detalleGuia.Count)
            lista.Close()

            f.CmbEstadoFisico.SelectedValue = 2
            f.CmbFullEmpty.SelectedIndex = 1
            f.CmbOxidacion.SelectedIndex = 1
            f.MISiguiente.PerformClick()
            Assert.True(_frmContainer3D.Visible)
            ' A wall panel of 60 x 50 takes two man-hours at 32000.
            _frmContainer3D.MIGirar.PerformClick()
            ' These coordinates act on the turned container's face. Describir then enters the
            ' damage codes and the 50 by 60 measures.
            Contenedor3DTests.Tocar(170, 150)
            Contenedor3DTests.Describir("AB Abollado", "EN Enderezar", "50", "60")
            _frmContainer3D.Hide()
            f.MIGuardar.PerformClick()

            ' The object that was saved is the one kept in the list. The screen then starts a new
            ' inspection and clears its combos, all to index -1.
            Assert.Same(hecha, listaInspecciones.Single())
            Assert.NotEqual(0, hecha.guia.idGuia)
            Assert.NotSame(hecha, inspeccion)
            Assert.Contains("Contenedor: TCLU100001-9", IO.File.ReadAllText(impreso))
            For Each c As ComboBox In New ComboBox() {f.CmbTipoContenedor, f.CmbMaterial, f.CmbTipoMovimiento, f.CmbEstadoFisico, f.CmbOxidacion, f.CmbFullEmpty}
                Assert.Equal(-1, c.SelectedIndex)
            Next
            Dim servicio As New ServiceInspecciones
            servicio.EnviarInspecciones()
            Assert.Equal("S", hecha.guia.estado)
            Assert.Contains("numeroContrato=""CT-1001""", s.Guardado())

            ' Saved without Info Adicional, it is loaded again at the next login with its labour total.
            listaInspecciones.Clear()
            Ingresar("jperez", "1111", 1)
            ' Logging in switches on both jobs, so they are switched off at once, before they can
            ' act during the assertions.
            _Jobs.daemon.Enabled = False
            _Jobs.updateJob.Enabled = False
            Dim cargada As IpInspeccionBE = Assert.Single(listaInspecciones)
            Assert.Equal(hecha.guia.idGuia, cargada.guia.idGuia)
            ' 64000 is the two man-hours of the added damage at 32000 each.
            Assert.Equal(64000.0, cargada.guia.valorTotalHorasHombre)
            IO.File.Delete(impreso)
        End Using
    End Sub

    <Fact>
    Public Sub DigitoDeChequeoErradoSeAvisa()
        Using d As New Dialogos()
            ' The check digit of TCLU100001 is 9, so 3 is rejected before any server is asked, and
            ' no carrier is set.
            Consultar("TCLU", "100001", "3")
            Assert.Contains("El digito de chequeo no corresponde al contenedor", d.Textos)
            Assert.Null(inspeccion.guia.naviera)
        End Using
    End Sub

    <Fact>
    Public Sub ContenedorSinContratoSeAvisa()
        Using s As New ServidorCentral(), d As New Dialogos()
            Dim servicio As New ServiceInspecciones
            ' The digit is computed by the service, so the check passes, and the failure shown is
            ' the server's IPC-001 for a container without a contract.
            Consultar("ABCU", "123456", servicio.DigitoContenedor("ABCU", "123456").ToString())
            Assert.Contains(Excepciones.GetMessage("IPC-001"), d.Textos)
            Assert.Null(inspeccion.guia.naviera)
        End Using
    End Sub

    <Fact>
    Public Sub ClienteSinCoincidenciasSeAvisa()
        Using s As New ServidorCentral(), d As New Dialogos()
            Dim f As New FrmConsultarCliente
            f.Initialize()
            f.Show()
            f.RbNombre.Checked = True
            f.TxtBuscar.Text = "Nadie Conocido"
            f.BtnBuscar.PerformClick()
            Assert.Contains("No se encontraron clientes", d.Textos)
            f.Close()
        End Using
    End Sub

End Class
