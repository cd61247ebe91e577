Imports System.IO

''' <summary>
''' The printers of the device, kept through their screen and frmImpresora.
''' </summary>
Public Class ConfiguracionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test works on its own screen, and
    ''' Dispose closes it afterwards.
    ''' </summary>
    Private ReadOnly pantalla As New frmConfiguracion
    Private ReadOnly servicio As New ServiceMantenimiento

    Public Sub New()
        BaseNueva()
        usuario = New TrUsuarioBE("admin", "admin123", "Administrador", 1, Role.ADMINISTRADOR)
        _frmMenu = New FrmMenu
        pantalla.Initialize()
        pantalla.Show()
    End Sub

    ''' <summary>
    ''' Each row becomes its item text and subitems joined by spaces, e.g. "P2 PrinterASCII Serial
    ''' Si"; an empty default column leaves a trailing space, as in "P1 Honeywell IrDA ".
    ''' </summary>
    Private Function Filas() As String()
        Return pantalla.LvImpresoras.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    Private Sub Pulsar(ByVal nombre As String, ByVal boton As Button)
        ' First throws when no row has that name, which fails the test instead of clicking with no
        ' selection.
        pantalla.LvImpresoras.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = nombre).Selected = True
        boton.PerformClick()
    End Sub

    ''' <summary>
    ''' Presses boton; the frmImpresora it opens is filled by llenar and accepted (cancelled if it
    ''' stays open, so that a refusal ends the action).
    ''' </summary>
    Private Sub EnDialogo(ByVal boton As Button, ByVal llenar As Action(Of frmImpresora))
        ' A WinForms Timer ticks on the UI thread, so if the click shows frmImpresora modally the
        ' ticks still run inside its message loop and can fill and close it.
        Using d As New Dialogos(), reloj As New Timer With {.Interval = 50}
            AddHandler reloj.Tick, Sub()
                                       Dim f As frmImpresora = Application.OpenForms.OfType(Of frmImpresora)().FirstOrDefault(Function(x) x.Visible)
                                       If f Is Nothing Then Return
                                       ' Stopping before llenar and OK keeps later ticks, which
                                       ' message boxes shown by a refused OK would also let run,
                                       ' from acting on the form again.
                                       reloj.Stop()
                                       llenar(f)
                                       f.OK_Button.PerformClick()
                                       ' A refused OK leaves the form visible; cancelling closes
                                       ' it so that boton.PerformClick returns.
                                       If f.Visible Then f.Cancel_Button.PerformClick()
                                   End Sub
            reloj.Start()
            boton.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub AgregarEditarPredeterminarYEliminar()
        EnDialogo(pantalla.BtnAgregar, Sub(f)
                                           f.TxtNombre.Text = "P1" : f.CmbDriver.Text = Printing.Driver.Honeywell
                                           f.CmbTipoPuerto.Text = Printing.TipoPuerto.IrDA : f.TxtPageWidth.Text = "32"
                                       End Sub)
        EnDialogo(pantalla.BtnAgregar, Sub(f)
                                           f.TxtNombre.Text = "P2" : f.CmbDriver.Text = Printing.Driver.PrinterASCII
                                           f.CmbTipoPuerto.Text = Printing.TipoPuerto.Serial : f.TxtPuerto.Text = "COM1:" : f.TxtPageWidth.Text = "48"
                                       End Sub)
        ' Neither printer is a default yet, so both rows end with a space for the empty default
        ' column.
        Assert.Equal({"P1 Honeywell IrDA ", "P2 PrinterASCII Serial "}, Filas())

        pantalla.LvImpresoras.Items(0).Selected = True
        ' Only the port type of the first row is changed; the later rows show P1 with Bluetooth.
        EnDialogo(pantalla.BtnEditar, Sub(f) f.CmbTipoPuerto.Text = Printing.TipoPuerto.Bluetooth)
        pantalla.LvImpresoras.Items(1).Selected = True
        Dim anterior As String = Nothing
        EnDialogo(pantalla.BtnEditar, Sub(f)
                                          anterior = f.TxtPuerto.Text & " " & f.TxtPageWidth.Text
                                          f.TxtPuerto.Text = "COM2:" : f.TxtPageWidth.Text = "56"
                                      End Sub)
        ' The edit dialog must open with P2's stored port and width.
        Assert.Equal("COM1: 48", anterior)
        Dim p2 As PmImpresoraBE = servicio.consultarImpresoras().Single(Function(p) p.nombre = "P2")
        Assert.Equal("COM2:", p2.puerto)
        Assert.Equal(56, p2.PageWidth)
        ' Saving P2 again as it was read back is expected to give 1.
        Assert.Equal(1, servicio.editarImpresora(p2))

        Pulsar("P1", pantalla.BtnPredeterminada)
        ' Only one row may show "Si": choosing P2 clears it from P1.
        Assert.Equal({"P1 Honeywell Bluetooth Si", "P2 PrinterASCII Serial "}, Filas())
        Pulsar("P2", pantalla.BtnPredeterminada)
        Assert.Equal({"P1 Honeywell Bluetooth ", "P2 PrinterASCII Serial Si"}, Filas())

        Using d As New Dialogos()
            Pulsar("P2", pantalla.BtnEliminar)
            Assert.Equal({"P1 Honeywell Bluetooth "}, Filas())
            Pulsar("P1", pantalla.BtnEliminar)
        End Using
        Assert.Empty(Filas())
        Assert.Empty(servicio.consultarImpresoras())
    End Sub

    <Fact>
    Public Sub PaginaDePruebaEnLaImpresoraElegida()
        ' The test reads the printed output back from this file, whose name goes in
        ' ECONTAINER_PRINTER.
        Dim salida As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", salida)
        Assert.Equal(1, servicio.agregarImpresora(New PmImpresoraBE("BT", Printing.Driver.Honeywell, Printing.TipoPuerto.Bluetooth, Nothing, 32, "N")))
        servicio.agregarImpresora(New PmImpresoraBE("COM", Printing.Driver.PrinterASCII, Printing.TipoPuerto.Serial, "COM1:", 48, "N"))
        ' The printers were added after the constructor's Initialize, so the list is loaded again
        ' to show them.
        pantalla.Initialize()

        Pulsar("COM", pantalla.BtnPrueba)
        Pulsar("BT", pantalla.BtnPrueba)
        ' The Bluetooth page may arrive later, so the file is read up to 100 times, 100 ms apart
        ' (about ten seconds), until "BTPrint" shows.
        For intento As Integer = 1 To 100
            If File.ReadAllText(salida).Contains("BTPrint") Then Exit For
            Dialogos.Esperar(100)
        Next
        Dim texto As String = File.ReadAllText(salida)
        ' The variable is cleared and the file deleted before the asserts, so a failing assert
        ' leaves neither behind.
        Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", Nothing)
        File.Delete(salida)
        Assert.Contains("PrintASCII, port COM1:, width 48", texto)
        ' Searching only after "BTPrint" ties "Test page" to the Bluetooth printer's output.
        Assert.Contains("Test page", texto.Substring(texto.IndexOf("BTPrint")))
        ' 32 dashes match the width of 32 given to the BT printer.
        Assert.Contains(New String("-"c, 32) & vbCrLf & "Date: ", texto)
    End Sub

    <Fact>
    Public Sub FrmImpresoraPideCadaDato()
        Dim f As New frmImpresora(frmImpresora.ActionForm.Crear)
        f.Show()
        Using d As New Dialogos()
            ' Each OK is pressed with one more field filled, so each refusal should name the next
            ' missing field.
            f.OK_Button.PerformClick()
            f.TxtNombre.Text = "P1"
            f.OK_Button.PerformClick()
            f.CmbDriver.Text = Printing.Driver.PrinterASCII
            f.OK_Button.PerformClick()
            f.CmbTipoPuerto.Text = Printing.TipoPuerto.Serial
            f.OK_Button.PerformClick()
            f.TxtPuerto.Text = "COM1:"
            f.OK_Button.PerformClick()
            ' "4 8" is not a number, so this sixth OK is refused too.
            f.TxtPageWidth.Text = "4 8"
            f.OK_Button.PerformClick()
            Assert.Equal({"Falta el nombre de la impresora!", "Falta el driver de la impresora!", "Falta el tipo de puerto de la impresora!", _
                          "Falta el puerto de la impresora!", "Falta el ancho de la pagina!"}, d.Textos.Take(5))
            ' Six OK presses give six messages: the five checked above and one for "4 8", whose
            ' text is not checked.
            Assert.Equal(6, d.Textos.Count)
            ' No printer is saved while any field is refused.
            Assert.Empty(servicio.consultarImpresoras())
        End Using
        f.TxtPageWidth.Text = "48"
        ' With a valid width and the other fields kept from above, OK saves the printer and closes
        ' the form with DialogResult.OK.
        f.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal("COM1:", servicio.consultarImpresoras().Single().puerto)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        pantalla.Dispose()
    End Sub

End Class
