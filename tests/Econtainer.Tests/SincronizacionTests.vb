Imports System.Net
Imports System.Net.Sockets
Imports System.Data.SqlServerCe

''' <summary>
''' The Sync screen against the stand-in central server, as on a device before its first login: the
''' catalogues reach the local database, a later synchronisation brings what changed on the server.
''' </summary>
Public Class SincronizacionTests

    Private servicio As New ServiceInspecciones

    ''' <summary>
    ''' Clearing usuario and sucursalActual gives the state before a first login. Forms are reused
    ''' when present, but frmIndex is initialised again for every test.
    ''' </summary>
    Public Sub New()
        BaseNueva()
        usuario = Nothing
        sucursalActual = Nothing
        Device.fecha = Now
        If _frmIndex Is Nothing Then _frmIndex = New frmIndex
        _frmIndex.Initialize()
        If _frmSync Is Nothing Then _frmSync = New Sync
    End Sub

    <Fact>
    Public Sub SincronizacionLlenaLaBaseYElUsuarioEntra()
        Using s As New ServidorCentral(), d As New Dialogos()
            Sincronizar()
            ' No dialog text means the synchronisation finished without a warning.
            Assert.Empty(d.Textos)
        End Using

        Assert.Equal(2, servicio.consultarSucursales().Count)
        Assert.Equal(4, servicio.consultarPatios().Count)
        Assert.Equal("Juan Perez", servicio.consultarUsuario("jperez", "1111", 1).nombre)
        Assert.Equal(4, servicio.consultarListaUbicacionesPorIdElemento("PB").Count)
        Assert.Equal(4, listaTransportadoras.Count)
        ' The branch-scoped catalogues are those of the first branch offered on frmIndex: Cartagena.
        Assert.Equal(2, listaNavieras.Count)
        Assert.True(HashtableTablaCostos.ContainsKey(10) AndAlso HashtableTablaCostos.ContainsKey(20))
        Assert.Equal(32000.0, servicio.ConsultarValorHoraHombre(1, 1))
        Assert.Equal(10.0, servicio.ConsultarSobrecargo(1, 1, "PI", "FA", "CA", 20).valor)
        Assert.Equal("V", servicio.ConsultarSobrecargo(1, 1, "WF", "RO", "SO", 20).tipo)
    End Sub

    <Fact>
    Public Sub SegundaSincronizacionTraeLosCambiosDeLaSucursalElegida()
        Using s As New ServidorCentral()
            Sincronizar()
        End Using
        ' After a first full sync, the second branch is chosen on frmIndex, so the next sync is
        ' scoped to it.
        _frmIndex.CmbSucursal.SelectedItem = _frmIndex.CmbSucursal.Items.Cast(Of PmSucursalBE)().First(Function(x) x.id = 2)

        Dim copia As String = IO.Path.GetTempFileName()
        ' A copy of the stub data with jperez's password changed from 1111 to 9999. The server
        ' started inside Try reads it through ECONTAINER_DATOS.
        IO.File.WriteAllText(copia, IO.File.ReadAllText(IO.Path.Combine(Raiz(), "stubs", "Server", "datos.xml")).Replace("password=""1111""", "password=""9999"""))
        Environment.SetEnvironmentVariable("ECONTAINER_DATOS", copia)
        Try
            Using s As New ServidorCentral()
                Sincronizar()
            End Using
        Finally
            ' Cleared and deleted in Finally so later servers read the default data again.
            Environment.SetEnvironmentVariable("ECONTAINER_DATOS", Nothing)
            IO.File.Delete(copia)
        End Try

        Assert.Equal("Juan Perez", servicio.consultarUsuario("jperez", "9999", 1).nombre)
        ' The old password must no longer match, which shows the user row was replaced and not
        ' duplicated.
        Assert.Throws(Of Exception)(Function() servicio.consultarUsuario("jperez", "1111", 1))
        ' Buenaventura, still chosen on frmIndex: one shipping line, table 10 only.
        Assert.Equal(2, CType(_frmIndex.CmbSucursal.SelectedItem, PmSucursalBE).id)
        Assert.Equal(1, listaNavieras.Count)
        Assert.False(HashtableTablaCostos.ContainsKey(20))
        Assert.Equal(30000.0, servicio.ConsultarValorHoraHombre(2, 1))
        Assert.Equal(8.0, servicio.ConsultarSobrecargo(2, 1, "PI", "FA", "CA", 20).valor)
    End Sub

    <Fact>
    Public Sub ConUsuarioSincronizaSuSucursalYVuelveAlMenu()
        ' With a user and branch already set, the sync is scoped to that branch, branch 2, and the
        ' back item leads to the menu instead of frmIndex.
        usuario = New TrUsuarioBE("cvalencia", "4444", "Carlos Valencia", 2, Role.INSPECTOR_PUERTO)
        sucursalActual = New PmSucursalBE(2, "Buenaventura")
        If _frmMenu Is Nothing Then _frmMenu = New FrmMenu
        Using s As New ServidorCentral()
            Sincronizar()
        End Using
        Assert.Equal(1, listaNavieras.Count)
        Assert.Equal(30000.0, servicio.ConsultarValorHoraHombre(2, 1))

        _frmSync.MIAtras.PerformClick()
        Assert.True(_frmMenu.Visible)
        Assert.False(_frmSync.Visible)
        ' The menu is hidden and the user cleared so later tests in this class start without a
        ' session.
        _frmMenu.Hide()
        usuario = Nothing
    End Sub

    <Fact>
    Public Sub SinServidorAvisaYLaBaseQuedaComoEstaba()
        ' A known branch row is stored first, so the test can check that a failed sync leaves the
        ' database as it was.
        Using db As New SqlCeConnection(SqlCEDataSource)
            db.Open()
            Call New PmSucursalDao().Create(New WRSincronizacion.com_brivivia_econtainer_model_dto_PmSucursalDTO With {.idSucursal = 1, .nombre = "Cartagena"}, db)
        End Using
        ' Port 0 lets the system pick a free port. Stopping the listener leaves nothing there, so
        ' requests through this proxy cannot connect.
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(libre.LocalEndpoint, IPEndPoint).Port)
        libre.Stop()

        Using d As New Dialogos()
            Sincronizar()
            Assert.Equal({"No se pudo establecer conexion con el servidor"}, d.Textos)
        End Using
        ' The failure must neither queue a message nor touch the branch table.
        Assert.Empty(queueMessages)
        Assert.Equal("Cartagena", servicio.consultarSucursales().Single().nombre)
    End Sub

End Class
