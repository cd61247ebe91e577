''' <summary>
''' The inspection note and the test page, through each driver and port type, as they reach the printer
''' stand-ins' output file.
''' </summary>
Public Class ImpresionTests
    Implements IDisposable

    Private salida As String = IO.Path.GetTempFileName()

    Public Sub New()
        Iniciar()
        Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", salida)
        patioActual = New PmPatioBE(11, "Mamonal", "I", 1)
    End Sub

    ''' <summary>What the printer received once it holds the text given (the print tools run apart).</summary>
    Private Function Impreso(ByVal esperado As String) As String
        ' The file is polled up to 100 times at 100 ms, about ten seconds. If the text never
        ' appears, the last content read is returned, so the assertion that follows fails with
        ' what was actually printed.
        Dim texto As String = String.Empty
        For intento As Integer = 1 To 100
            texto = IO.File.ReadAllText(salida)
            If texto.Contains(esperado) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return texto
    End Function

    <Fact>
    Public Sub NotaConSusDanosAlAnchoDeLaImpresora()
        Dim nota As IpInspeccionBE = GuiaTests.Inspeccion()
        Call New CFPrinterASCII(48, "COM1:").Print(nota, 1)
        Dim lineas() As String = Impreso("TRANSPORTADOR").Split({vbCrLf}, StringSplitOptions.None)
        For Each esperada As String In {"SUCURSAL CARTAGENA", "MAMONAL", "Naviera: NAVIERA DEL CARIBE", "Contenedor: TCLU100001-9", _
                                        "Contrato: CT-1001", "TOTAL: $ 3,000", "Juan Perez"}
            Assert.Contains(lineas, Function(l) l.Contains(esperada))
        Next
        ' Each of the two damages prints as its own row, beginning with its element code and the
        ' cut, upper-cased name.
        Assert.Equal(2, lineas.Count(Function(l) l.StartsWith("PL PANEL DE TEC ")))
        Assert.Equal(2, lineas.Count(Function(l) l.Trim() = New String("_"c, 44)))
        ' The first line is left out of the check, and every other line must fit the 48 characters
        ' given to the driver.
        Assert.All(lineas.Skip(1), Sub(l) Assert.True(l.Length <= 48, l))
    End Sub

    <Fact>
    Public Sub NotaPorLaHerramientaDelPuerto()
        Dim nota As IpInspeccionBE = GuiaTests.Inspeccion()
        Call New HoneywellPrinter(32, Printing.TipoPuerto.IrDA).print(nota, 1)
        Assert.Contains("===== IrDAPrintCE", Impreso("IrDAPrintCE"))
        Call New HoneywellPrinter(32, Printing.TipoPuerto.Bluetooth).print(nota, 2)
        Dim texto As String = Impreso("BTPrint")
        ' Only the text after the Bluetooth tool's marker is taken, so the IrDA note printed
        ' earlier into the same file is not counted.
        Dim copia As String = texto.Substring(texto.IndexOf("===== BTPrint"))
        ' The length removed, divided by the phrase's length, gives the number of times the phrase
        ' occurs. Two copies were requested.
        Assert.Equal(2, (copia.Length - copia.Replace("Nota de Inspeccion", "").Length) \ "Nota de Inspeccion".Length)
    End Sub

    <Fact>
    Public Sub ColumnasDeUnaFilaOcupanElAncho()
        Dim fila As String = Printing.FormatString("ELEMENTO LARGO", 10, Printing.Align.Left, False) & _
                             Printing.FormatString("DANO", 10, Printing.Align.Left, False) & _
                             Printing.FormatString("REPARACION MUY LARGA", 13, Printing.Align.Left, True)
        ' The three columns add up to 10 + 10 + 12 = 32 characters, and the long texts are cut to
        ' fit. Centering "Test" in 10 leaves 3 spaces before it and none after.
        Assert.Equal("ELEMENTO  DANO      REPARACION M", fila)
        Assert.Equal(32, fila.Length)
        Assert.Equal("   Test", Printing.FormatString("Test", 10, Printing.Align.Center, True))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", Nothing)
    End Sub

End Class
