' Stand-in for the handheld's portable printer driver (CFPrinter.PrintASCII): instead of the printer
' on the port, the lines go to the printer file (ECONTAINER_PRINTER, default /tmp/econtainer-printer.txt).
Namespace CFPrinter

    Public Class PrintASCII

        Private ancho As Integer
        Private puerto As String

        Public Sub New(ByVal PageWidth As Integer, ByVal Puerto As String)
            ancho = PageWidth
            Me.puerto = Puerto
        End Sub

        ''' <summary>
        ''' Prints every entry of lineas as one line (an entry that already ends in a line break gets
        ''' no other), the whole list once per copy, at least once.
        ''' </summary>
        Public Sub Send(ByVal lineas As ArrayList, ByVal copias As Integer)
            Dim salida As String = Environment.GetEnvironmentVariable("ECONTAINER_PRINTER")
            If String.IsNullOrEmpty(salida) Then salida = "/tmp/econtainer-printer.txt"
            Using sw As New StreamWriter(salida, True)
                sw.Write("===== PrintASCII, port " & puerto & ", width " & ancho & ", " & Now.ToString("yyyy-MM-dd HH:mm:ss") & " =====" & vbCrLf)
                For copia As Integer = 1 To Math.Max(copias, 1)
                    For Each linea As String In lineas
                        sw.Write(linea)
                        If Not linea.EndsWith(vbLf) Then sw.Write(vbCrLf)
                    Next
                Next
            End Using
        End Sub

    End Class

End Namespace
