' Stand-in for the handheld's package installer: records the package it is asked to install (path,
' size in bytes, time) as one line of the installer log (ECONTAINER_INSTALLER_LOG, default
' /tmp/econtainer-installer.log). The server stand-in serves this program as the update package, so
' started without arguments (as the shell starts the package) it records its own path.
Module Main

    Function Main(ByVal args As String()) As Integer
        Dim paquete As String = String.Join(" ", args)
        If args.Length = 0 Then
            paquete = Reflection.Assembly.GetExecutingAssembly().Location
            ' Mono puts the working folder before a package started by its device path (\tmp\...).
            If paquete.IndexOf("\"c) >= 0 Then paquete = paquete.Substring(paquete.IndexOf("\"c))
        End If
        Dim registro As String = Environment.GetEnvironmentVariable("ECONTAINER_INSTALLER_LOG")
        If String.IsNullOrEmpty(registro) Then registro = "/tmp/econtainer-installer.log"
        Try
            Dim info As New FileInfo(paquete)
            File.AppendAllText(registro, info.FullName & vbTab & info.Length & vbTab & Now.ToString("yyyy-MM-dd HH:mm:ss") & vbLf)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("Installer: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
