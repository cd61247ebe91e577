' Stand-in for the handheld's print tools BTPrint.exe and IrDAPrintCE.exe (the same program copied
' under both names): prints the file named on the command line into the printer file
' (ECONTAINER_PRINTER, default /tmp/econtainer-printer.txt), under a header naming the tool.
Module Main

    Function Main(ByVal args As String()) As Integer
        ' The command line is one file name, as on the handheld; Mono splits it at spaces.
        Dim archivo As String = String.Join(" ", args)
        ' Started by the program's own path, so the name may still hold backslashes.
        Dim herramienta As String = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c))
        Dim salida As String = Environment.GetEnvironmentVariable("ECONTAINER_PRINTER")
        If String.IsNullOrEmpty(salida) Then salida = "/tmp/econtainer-printer.txt"
        Try
            Dim texto As String = File.ReadAllText(archivo)
            File.AppendAllText(salida, "===== " & herramienta & ": " & archivo & ", " & Now.ToString("yyyy-MM-dd HH:mm:ss") & " =====" & vbCrLf & texto)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(herramienta & ": " & ex.Message)
            Return 1
        End Try
    End Function

End Module
