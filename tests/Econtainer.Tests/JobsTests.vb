''' <summary>
''' The background jobs after a login: sending to the server and the application update.
''' </summary>
Public Class JobsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one: the test starts
    ''' from BaseNueva(), and Device.fecha is set to the current time.
    ''' </summary>
    Public Sub New()
        BaseNueva()
        Device.fecha = Now
    End Sub

    <Fact>
    Public Sub DaemonEnviaLasInspeccionesEnEsperaYLosMensajes()
        Using s As New ServidorCentral(), d As New Dialogos()
            Sincronizar()
            Ingresar("jperez", "1111", 1)
            Dim enEspera As IpInspeccionBE = InspeccionEnEspera()
            ' The inspection is stored through the service and also put in the in-memory list. The
            ' last steps clear that list and reload it with consultarGuias, so state "S" must have
            ' been persisted, not only set on this object.
            Call New ServiceInspecciones().guardarInspeccion(enEspera)
            listaInspecciones.Add(enEspera)
            ' At 100 ms the daemon ticks about ten times during the one-second wait below, and
            ' many more times within the ten-second limit of Esperar.
            _Jobs.daemon.Interval = 100

            ' The server unreachable for more than three ticks: the inspection waits and is sent once it is back.
            Dim enLinea As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
            ' The test relies on disposing this extra instance to make the server unreachable. The
            ' proxy saved just above is restored after the wait to bring it back, while s stays
            ' alive in the Using block.
            Call New ServidorCentral().Dispose()
            ' After roughly ten failed ticks, the inspection must still be in "W".
            Dialogos.Esperar(1000)
            Assert.Equal("W", enEspera.guia.estado)
            Net.WebRequest.DefaultWebProxy = enLinea
            queueMessages.Enqueue(New _Definitions.Message("prueba del daemon"))
            ' The wait ends only when the queue is empty and the inspection is in "S". If ten
            ' seconds pass first, Esperar returns quietly and the assertions below fail instead.
            Esperar(Function() queueMessages.Count = 0 And enEspera.guia.estado = "S")
            Assert.Equal("S", enEspera.guia.estado)
            Assert.Contains("TCLU", s.Guardado())
            Assert.Contains("prueba del daemon", s.Guardado())
            Assert.Empty(queueMessages)
            listaInspecciones.Clear()
            Call New ServiceInspecciones().consultarGuias()
            Assert.Equal("S", listaInspecciones(0).guia.estado)
        End Using
    End Sub

    <Fact>
    Public Sub ActualizacionSeMuestraSoloSiHayUnaVersionNueva()
        Dim anterior As String = IO.Path.GetTempFileName()
        ' The server starts from this temporary listing instead of its default one. The assertions
        ' below require the installed state and the "No hay actualizaciones disponibles" text with
        ' it.
        IO.File.WriteAllText(anterior, "Econtainer.CAB;1.0.0.0;\tmp\;8192" & vbCrLf)
        Try
            Using s As New ServidorCentral(anterior), d As New Dialogos()
                Sincronizar()
                Ingresar("jperez", "1111", 1)
                Pulsar(_frmMenu.BtnActualizacion)
                Assert.True(_frmActualizacion.Visible)
                Esperar(Function() actualizacion IsNot Nothing)
                ' A non-Nothing actualizacion is not enough; the extra 1.1 s lets the screen
                ' update before its label and button are read.
                Dialogos.Esperar(1100)
                Assert.Equal(_Update.TipoUpdate.Instalado, actualizacion.estado)
                Assert.Equal("No hay actualizaciones disponibles", _frmActualizacion.LblInfo.Text)
                Assert.False(_frmActualizacion.BtnInstalar.Visible)
                _frmActualizacion.MIAtras.PerformClick()
                Assert.True(_frmMenu.Visible)
            End Using
            ' There is no Sincronizar or Ingresar here: the session and menu from the first block
            ' are reused against a server built without the listing file. That server must offer
            ' exactly one update.
            Using s As New ServidorCentral(), d As New Dialogos()
                Pulsar(_frmMenu.BtnActualizacion)
                Esperar(Function() _frmActualizacion.LblInfo.Text = "Hay 1 actualizacion disponible")
                Assert.Equal("Hay 1 actualizacion disponible", _frmActualizacion.LblInfo.Text)
                Assert.True(_frmActualizacion.BtnInstalar.Visible)
            End Using
        Finally
            ' Runs even when an assertion fails, so the temporary listing never stays behind.
            IO.File.Delete(anterior)
        End Try
    End Sub

    <Fact>
    Public Sub InstalarEntregaElPaqueteAlInstaladorYSale()
        Dim registro As String = IO.Path.GetTempFileName()
        ' The installer writes what it receives to this file. The test reads the package path and
        ' its byte count from it, separated by a tab.
        Environment.SetEnvironmentVariable("ECONTAINER_INSTALLER_LOG", registro)
        Try
            Using s As New ServidorCentral(), d As New Dialogos()
                Sincronizar()
                Ingresar("jperez", "1111", 1)
                Pulsar(_frmMenu.BtnActualizacion)
                Esperar(Function() _frmActualizacion.BtnInstalar.Visible)
                _frmActualizacion.BtnInstalar.PerformClick()

                ' The log starts empty (GetTempFileName creates it), so any text means the
                ' installer has been called.
                Esperar(Function() IO.File.ReadAllText(registro) <> "")
                Dim linea() As String = IO.File.ReadAllText(registro).Split(ControlChars.Tab)
                Assert.Equal("/tmp/Econtainer.CAB", linea(0))
                ' The byte count must equal the length of the package in the stub server's updates
                ' folder, so the whole file had to be downloaded before the installer ran.
                Assert.Equal(New IO.FileInfo(IO.Path.Combine(Raiz(), "stubs", "Server", "bin", "Debug", "net48", "updates", "Econtainer.CAB")).Length.ToString(), linea(1))
                Assert.Contains("Descargando", _frmActualizacion.LblEstado.Text)
                Assert.Empty(d.Textos)
                ' Handing over to the installer must stop both the daemon and the update job and
                ' leave no form visible.
                Assert.False(_Jobs.daemon.Enabled Or _Jobs.updateJob.Enabled)
                Assert.Empty(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
            End Using
        Finally
            ' Cleared in Finally so no later test starts the installer with this log.
            Environment.SetEnvironmentVariable("ECONTAINER_INSTALLER_LOG", Nothing)
            IO.File.Delete(registro)
            ' The program has left (Application.Exit closed its screens): they are made anew.
            For Each campo As Reflection.FieldInfo In GetType(_Definitions).GetFields()
                ' Only public fields of _Definitions holding a disposed Form are reset. Checks
                ' such as "If _frmIndex Is Nothing Then New" in other tests then build fresh
                ' screens.
                Dim f As Form = TryCast(campo.GetValue(Nothing), Form)
                If f IsNot Nothing AndAlso f.IsDisposed Then campo.SetValue(Nothing, Nothing)
            Next
        End Try
    End Sub

    ''' <summary>Lets the program run until the condition holds, for at most ten seconds.</summary>
    Private Sub Esperar(ByVal condicion As Func(Of Boolean))
        ' Gives up after ten seconds without failing; the caller's assertions decide.
        ' Dialogos.Esperar(50) lets the program run between checks.
        Dim fin As Date = Now.AddSeconds(10)
        While Not condicion() And Now < fin
            Dialogos.Esperar(50)
        End While
    End Sub

    ''' <summary>
    ''' Runs after each test: both jobs are stopped, usuario and actualizacion are cleared, and
    ''' every open form is hidden. The forms are walked through a copy of Application.OpenForms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _Jobs.daemon.Enabled = False
        _Jobs.updateJob.Enabled = False
        usuario = Nothing
        actualizacion = Nothing
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            f.Hide()
        Next
    End Sub

End Class
