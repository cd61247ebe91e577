Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program started once as its users start it, a fresh local database,
''' the stand-in central server and an answerer for the program's message boxes.
''' </summary>
Public Module Entorno

    Private iniciado As Boolean

    ''' <summary>Starts the program's services once (paths, database, exception texts).</summary>
    Public Sub Iniciar()
        If Not iniciado Then
            _Definitions.ea.Iniciar()
            iniciado = True
        End If
    End Sub

    ''' <summary>An empty local database made from the shipped schema, and no loaded inspection.</summary>
    Public Sub BaseNueva()
        Iniciar()
        IO.File.Delete(IO.Path.Combine(pathDatabase, fileSdf))
        _Definitions.ea.CrearBaseDeDatos()
        listaInspecciones.Clear()
        queueMessages.Clear()
        trm = Nothing
    End Sub

    ''' <summary>
    ''' The catalogues of the central server in the local database, through the Sync screen as a user runs
    ''' it: for sucursalActual when a user is logged in, else for the branch chosen on frmIndex.
    ''' </summary>
    Public Sub Sincronizar()
        If _frmIndex Is Nothing Then _frmIndex = New frmIndex
        If _frmSync Is Nothing Then _frmSync = New Sync
        _frmSync.Initialize()
        _frmSync.Show()
        _frmSync.MISincronizar.PerformClick()
    End Sub

    ''' <summary>The repository's folder, found upwards from the test assembly's folder (the runner loads a shadow copy).</summary>
    Public Function Raiz() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.Directory.Exists(IO.Path.Combine(dir, "stubs"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Return dir
    End Function

End Module

''' <summary>
''' The stand-in central server on a free port with a store of its own; the program's web requests go
''' through it as through the proxy of the start command.
''' </summary>
Public Class ServidorCentral
    Implements IDisposable

    Public ReadOnly Almacen As String = IO.Path.GetTempFileName()
    Private proceso As Process

    Public Sub New(Optional ByVal fileInfo As String = Nothing)
        IO.File.Delete(Almacen)
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port
        libre.Stop()
        Dim exe As String = IO.Path.Combine(Raiz(), "stubs", "Server", "bin", "Debug", "net48", "EcontainerServer.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & puerto & " """ & Almacen & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        If fileInfo IsNot Nothing Then info.EnvironmentVariables("ECONTAINER_FILEINFO") = fileInfo
        proceso = Process.Start(info)
        proceso.BeginOutputReadLine()
        For intento As Integer = 1 To 200
            Try
                Using c As New TcpClient("127.0.0.1", puerto)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & puerto)
    End Sub

    ''' <summary>What the server stored, as XML text.</summary>
    Public Function Guardado() As String
        If Not IO.File.Exists(Almacen) Then Return String.Empty
        Return IO.File.ReadAllText(Almacen)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not proceso.HasExited Then proceso.Kill()
        proceso.WaitForExit()
        IO.File.Delete(Almacen)
    End Sub
End Class

''' <summary>
''' Answers the message boxes the program shows while an action runs, and keeps their texts.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Textos As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.Yes
    Private WithEvents reloj As New Timer With {.Interval = 50}

    Public Sub New()
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim campo As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Textos.Add(CStr(campo.GetValue(f)))
                f.DialogResult = Respuesta
            End If
        Next
    End Sub

    ''' <summary>Lets the program's own timers and pending messages run for a while.</summary>
    Public Shared Sub Esperar(ByVal milisegundos As Integer)
        Dim fin As Date = Now.AddMilliseconds(milisegundos)
        While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Stop()
    End Sub
End Class
