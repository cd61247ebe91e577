''' <summary>
''' Text layout for the portable printers: fields of fixed width and full lines of one character,
''' plus the names of the drivers and port types a printer is saved with.
''' </summary>
Module Printing

    Public Enum Align
        Left
        Center
    End Enum

    ''' <summary>
    ''' Driver names as stored in PmImpresoraBE.driver.
    ''' </summary>
    Public Class Driver
        Public Const Honeywell As String = "Honeywell"
        Public Const PrinterASCII As String = "PrinterASCII"
    End Class

    ''' <summary>
    ''' Port types as stored in PmImpresoraBE.tipoPuerto and shown in frmImpresora.
    ''' </summary>
    Public Class TipoPuerto
        Public Const IrDA As String = "IrDA"
        Public Const Bluetooth As String = "Bluetooth"
        Public Const Serial As String = "Serial"
    End Class

    ''' <summary>
    ''' Fits texto into a field of ancho columns, cutting what does not fit. The field's last column
    ''' stays free: a field followed by another ends in a space that parts them (finLinea False),
    ''' the field that ends the line leaves it to the line break and is not padded (finLinea True).
    ''' Example: ancho 10 gives "ELEMENTO  " with False and "ELEMENTO" with True.
    ''' </summary>
    Public Function FormatString(ByVal texto As String, ByVal ancho As Integer, ByVal alineacion As Align, ByVal finLinea As Boolean) As String
        Dim espacio As Integer = Math.Max(ancho - 1, 0)
        texto = If(texto, String.Empty)
        If texto.Length > espacio Then texto = texto.Substring(0, espacio)
        If alineacion = Align.Center Then texto = New String(" "c, (ancho - texto.Length) \ 2) & texto
        If finLinea Then Return texto
        Return texto.PadRight(ancho)
    End Function

    ''' <summary>
    ''' Prints the inspection's note on the default printer with that printer's driver; False when no
    ''' printer is the default.
    ''' </summary>
    Public Function ImprimirInspeccion(ByVal o As IpInspeccionBE, ByVal copias As Integer) As Boolean
        Dim impresora As PmImpresoraBE = New ServiceMantenimiento().consultarImpresoraPredeterminada()
        If impresora Is Nothing Then Return False
        If impresora.driver = Driver.Honeywell Then
            Call New HoneywellPrinter(impresora.PageWidth, impresora.tipoPuerto).print(o, copias)
        ElseIf impresora.driver = Driver.PrinterASCII Then
            Call New CFPrinterASCII(impresora.PageWidth, impresora.puerto).Print(o, copias)
        End If
        Return True
    End Function

    ''' <summary>
    ''' A line of ancho times caracter, without a line break.
    ''' </summary>
    Public Function GetLine(ByVal caracter As Char, ByVal ancho As Integer) As String
        Return New String(caracter, Math.Max(ancho, 0))
    End Function

End Module
