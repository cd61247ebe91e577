Imports System.IO

''' <summary>
''' The inspections kept on the device, listed, sent, printed again and deleted from their screen.
''' </summary>
Public Class InspeccionesRealizadasTests
    Implements IDisposable

    ''' <summary>
    ''' The temp file is deleted in the constructor, so Impreso only sees what the current test
    ''' prints.
    ''' </summary>
    Private ReadOnly impresora As String = Path.GetTempFileName()
    Private ReadOnly pantalla As New frmInspeccionesRealizadas

    Public Sub New()
        ' A fresh database with the catalogues the guides join.
        Dim catalogos As New GuiaTests()
        Dim servicio As New ServiceInspecciones
        servicio.guardarInspeccion(GuiaTests.Inspeccion())
        Dim otra As IpInspeccionBE = GuiaTests.Inspeccion()
        ' The second guide has another container and a time of 10:00, so the screen lists two
        ' rows: 09:30 first, then 10:00.
        otra.guia.contenedor = New CnContenedorBE(0, "MSCU", "200002", "7", 1, "DR", 20, 1, "Acero", New Date(2016, 5, 1), 30480, 2200)
        otra.guia.fechaInspeccion = Today.AddHours(10)
        servicio.guardarInspeccion(otra)
        ' Both guides are loaded into listaInspecciones before the screen is initialized from it.
        servicio.consultarGuias()

        usuario = New TrUsuarioBE("jperez", "1111", "Juan Perez", 1, Role.INSPECTOR_INTERIOR)
        patioActual = New PmPatioBE(11, "Mamonal", "I", 1)
        File.Delete(impresora)
        Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", impresora)
        _frmMenu = New FrmMenu
        pantalla.Initialize()
        pantalla.Show()
    End Sub

    Private Function Filas() As String()
        ' Each row becomes its sub-item texts joined by spaces, for example "TCLU100001-9 09:30
        ' W".
        Return pantalla.LvInspecciones.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' The file is polled for about ten seconds. Dialogos.Esperar pumps the program's messages
    ''' while waiting, and the file may not exist yet, so its existence is checked first.
    ''' </summary>
    Private Function Impreso(ByVal texto As String) As Boolean
        For intento As Integer = 1 To 100
            If File.Exists(impresora) AndAlso File.ReadAllText(impresora).Contains(texto) Then Return True
            Dialogos.Esperar(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub EnviarLaPasaAEnviada()
        Assert.Equal({"TCLU100001-9 09:30 W", "MSCU200002-7 10:00 W"}, Filas())
        Using servidor As New ServidorCentral()
            ' Row 1 is the MSCU guide. Only that row is sent, and the TCLU row stays W.
            pantalla.LvInspecciones.Items(1).Selected = True
            pantalla.BtnEnviar.PerformClick()
            Assert.Equal({"TCLU100001-9 09:30 W", "MSCU200002-7 10:00 S"}, Filas())
            Assert.Contains("sigla=""MSCU""", servidor.Guardado())

            Using d As New Dialogos()
                ' Sending the same row again only shows a message.
                pantalla.BtnEnviar.PerformClick()
                Assert.Equal({"La inspeccion ya fue enviada"}, d.Textos)
            End Using
        End Using
        listaInspecciones.Clear()
        Call New ServiceInspecciones().consultarGuias()
        ' After reloading from the database the states are W and S, so sending stored the new
        ' state and did not only change the screen.
        Assert.Equal({"W", "S"}, listaInspecciones.Select(Function(o) o.guia.estado))
    End Sub

    <Fact>
    Public Sub ReimprimeEnLaImpresoraPredeterminada()
        pantalla.LvInspecciones.Items(1).Selected = True
        Using d As New Dialogos()
            pantalla.BtnImprimir.PerformClick()
            ' No printer has been added yet, so reprinting only reports that there is no default
            ' printer.
            Assert.Equal({"No hay una impresora predeterminada"}, d.Textos)
        End Using

        Dim servicio As New ServiceMantenimiento
        servicio.agregarImpresora(New PmImpresoraBE("BT", Printing.Driver.Honeywell, Printing.TipoPuerto.Bluetooth, Nothing, 32, "N"))
        servicio.agregarImpresora(New PmImpresoraBE("COM", Printing.Driver.PrinterASCII, Printing.TipoPuerto.Serial, "COM1:", 48, "N"))
        ' The Bluetooth printer is made the default first, then the serial one. Each press prints
        ' through the printer that is the default at that moment.
        servicio.establecerImpresoraPredeterminada("BT")
        pantalla.BtnImprimir.PerformClick()
        Assert.True(Impreso("BTPrint"))
        Assert.True(Impreso("Contenedor: MSCU200002-7"))

        servicio.establecerImpresoraPredeterminada("COM")
        pantalla.BtnImprimir.PerformClick()
        Assert.True(Impreso("PrintASCII, port COM1:, width 48"))
    End Sub

    <Fact>
    Public Sub EliminarLaQuitaDeLaListaYDeLaBase()
        pantalla.LvInspecciones.Items(0).Selected = True
        ' Dialogos answers any message box the deletion shows with its default Yes.
        Using d As New Dialogos()
            pantalla.BtnEliminar.PerformClick()
        End Using

        Assert.Equal({"MSCU200002-7 10:00 W"}, Filas())
        Assert.Equal(1, listaInspecciones.Count)
        listaInspecciones.Clear()
        ' The reload reads the database again, where only the MSCU guide remains.
        Call New ServiceInspecciones().consultarGuias()
        Assert.Equal("MSCU", listaInspecciones.Single().guia.contenedor.sigla)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        pantalla.Dispose()
        Environment.SetEnvironmentVariable("ECONTAINER_PRINTER", Nothing)
        File.Delete(impresora)
    End Sub

End Class
