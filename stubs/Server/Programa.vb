' Stand-in for the central server: a small HTTP/1.1 server on 127.0.0.1 that the program reaches through
' http_proxy. POST goes to the SOAP service named by the last segment of the path (Sincronizacion,
' Preliquidacion, Taller); GET serves the files of the update site from updates/.
Module Programa

    Private soap As New Soap
    Private dirUpdates As String

    ''' <summary>
    ''' Arguments: [puerto (8089)] [almacen (temp dir\econtainer-server-store.xml)]. The port is opened
    ''' only when the services are ready, so a client may call as soon as it accepts connections.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Dim puerto As Integer = If(args.Length > 0, CInt(args(0)), 8089)
        Dim almacen As String = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath(), "econtainer-server-store.xml"))
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        ' A test may start a server on another data file: ECONTAINER_DATOS=<file>.
        Datos.Cargar(If(Environment.GetEnvironmentVariable("ECONTAINER_DATOS"), Path.Combine(dir, "datos.xml")), almacen)
        dirUpdates = Path.Combine(dir, "updates")

        soap.Registrar("Sincronizacion", GetType(WRSincronizacion.Sincronizacion), New WRSincronizacion.Servicio)
        soap.Registrar("Preliquidacion", GetType(WRInspeccion.Preliquidacion), New WRInspeccion.Servicio)
        soap.Registrar("Taller", GetType(WRTaller.Taller), New WRTaller.Servicio)
        soap.Preparar()

        Dim oyente As New TcpListener(IPAddress.Loopback, puerto)
        oyente.Start()
        Console.WriteLine("EcontainerServer listo en 127.0.0.1:{0}, almacen {1}", puerto, almacen)
        Do
            ThreadPool.QueueUserWorkItem(AddressOf Atender, oyente.AcceptTcpClient())
        Loop
    End Sub

    ''' <summary>
    ''' One request per connection: the answer says Connection: close. The request line may hold an
    ''' absolute URI (proxy style) or a path.
    ''' </summary>
    Private Sub Atender(ByVal o As Object)
        Using cliente As TcpClient = CType(o, TcpClient)
            Try
                cliente.ReceiveTimeout = 30000
                Dim red As NetworkStream = cliente.GetStream()
                Dim peticion() As String = LeerLinea(red).Split(" "c)
                If peticion.Length < 3 Then Return
                Dim cabeceras As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim linea As String = LeerLinea(red)
                Do While linea <> ""
                    cabeceras(linea.Substring(0, linea.IndexOf(":"c)).Trim()) = linea.Substring(linea.IndexOf(":"c) + 1).Trim()
                    linea = LeerLinea(red)
                Loop
                If cabeceras.ContainsKey("Expect") Then Enviar(red, Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf))

                Dim largo As Integer = If(cabeceras.ContainsKey("Content-Length"), CInt(cabeceras("Content-Length")), 0)
                Dim cuerpo(largo - 1) As Byte
                Dim leidos As Integer = 0
                Do While leidos < largo
                    Dim n As Integer = red.Read(cuerpo, leidos, largo - leidos)
                    If n = 0 Then Throw New IOException("peticion incompleta")
                    leidos += n
                Loop

                Dim ruta As String = peticion(1)
                If ruta.StartsWith("http://") Then ruta = New Uri(ruta).AbsolutePath
                Dim nombre As String = ruta.Substring(ruta.LastIndexOf("/"c) + 1)
                Dim estado As String = "200 OK"
                Dim tipo As String = "text/xml; charset=utf-8"
                Dim respuesta() As Byte

                If peticion(0) = "POST" Then
                    SyncLock soap
                        respuesta = soap.Procesar(nombre, cuerpo, estado)
                    End SyncLock
                Else
                    Dim archivo As String = Path.Combine(dirUpdates, nombre)
                    ' A test may serve another FileInfo.txt, e.g. one naming an older version.
                    If nombre = "FileInfo.txt" AndAlso Environment.GetEnvironmentVariable("ECONTAINER_FILEINFO") <> "" Then
                        archivo = Environment.GetEnvironmentVariable("ECONTAINER_FILEINFO")
                    End If
                    If nombre <> "" AndAlso File.Exists(archivo) Then
                        respuesta = File.ReadAllBytes(archivo)
                        tipo = "application/octet-stream"
                    Else
                        estado = "404 Not Found"
                        respuesta = Encoding.ASCII.GetBytes("Not Found")
                        tipo = "text/plain"
                    End If
                End If
                Console.WriteLine("{0} {1} -> {2}", peticion(0), peticion(1), estado)

                Enviar(red, Encoding.ASCII.GetBytes(String.Format("HTTP/1.1 {0}{1}Content-Type: {2}{1}Content-Length: {3}{1}Connection: close{1}{1}", estado, vbCrLf, tipo, respuesta.Length)))
                Enviar(red, respuesta)
            Catch ex As Exception
                Console.WriteLine("Error atendiendo la peticion: " & ex.Message)
            End Try
        End Using
    End Sub

    Private Function LeerLinea(ByVal red As NetworkStream) As String
        Dim linea As New StringBuilder
        Dim b As Integer = red.ReadByte()
        Do While b >= 0 AndAlso b <> 10
            If b <> 13 Then linea.Append(ChrW(b))
            b = red.ReadByte()
        Loop
        Return linea.ToString()
    End Function

    Private Sub Enviar(ByVal red As NetworkStream, ByVal bytes() As Byte)
        red.Write(bytes, 0, bytes.Length)
    End Sub

End Module
