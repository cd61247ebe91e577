Imports System.Xml

''' <summary>
''' The repair workshop screen against the stand-in central server, logged in to yard 11 of branch 1.
''' </summary>
Public Class TallerTests
    Implements IDisposable

    ''' <summary>
    ''' A new form for each test, disposed in Dispose.
    ''' </summary>
    Private ReadOnly frm As New frmTaller

    Public Sub New()
        Iniciar()
        ' The session globals are set before Initialize and Show, which come at the end of the
        ' constructor.
        usuario = New TrUsuarioBE("jperez", "1111", "Juan Perez", 1, Role.INSPECTOR_INTERIOR)
        sucursalActual = New PmSucursalBE(1, "Cartagena")
        patioActual = New PmPatioBE(11, "Patio Mamonal", "I", 1)
        ' Index 0 is "Naviera del Caribe" with id 1, which the XPath below expects as idNaviera.
        listaNavieras = New List(Of NvNavieraBE) From {New NvNavieraBE(1, "Naviera del Caribe", 10), New NvNavieraBE(2, "Oceanica Lines", 20)}
        frm.Initialize()
        frm.Show()
    End Sub

    ''' <summary>
    ''' Switches to the withdraw tab before filling in the search and clicking the button.
    ''' </summary>
    Private Sub Buscar(ByVal sigla As String, ByVal numero As String)
        frm.TabTaller.SelectedTab = frm.TabRetirar
        frm.TxtSigla.Text = sigla
        frm.TxtNumero.Text = numero
        frm.BtnBuscar.PerformClick()
    End Sub

    <Fact>
    Public Sub IngresaYRetiraUnContenedorAutorizado()
        Using s As New ServidorCentral(), d As New Dialogos()
            frm.CmbNaviera.SelectedIndex = 0
            Assert.Equal({"TGHU700007", "BMOU740011", "TEMU770014"}, frm.CmbContenedor.Items.Cast(Of String)())
            frm.CmbContenedor.SelectedIndex = 0
            Assert.Equal("501", frm.LblGuia.Text)
            frm.BtnIngresar.PerformClick()
            ' Once admitted, the container leaves the list of containers that can still enter.
            Assert.Equal({"BMOU740011", "TEMU770014"}, frm.CmbContenedor.Items.Cast(Of String)())

            Buscar("TGHU", "700007")
            Assert.Equal("Naviera del Caribe", frm.LblNaviera.Text)
            Assert.Equal({"PL", "PW"}, frm.LvDanios.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            frm.BtnRetirar.PerformClick()

            ' Both notices must appear, in this order and with no others.
            Assert.Equal({"El contenedor TGHU700007 fue ingresado a taller", "El contenedor TGHU700007 fue retirado de taller"}, d.Textos)
            Dim almacen As New XmlDocument
            almacen.LoadXml(s.Guardado())
            Dim ingreso As XmlElement = almacen.SelectSingleNode("/almacen/ingreso[@cnt='TGHU700007' and @idPatio='11' and @idNaviera='1' and @usuario='jperez']")
            Assert.Equal(Device.fecha.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture), ingreso.GetAttribute("fecha"))
            Assert.NotNull(almacen.SelectSingleNode("/almacen/retiro[@idTaller='" & ingreso.GetAttribute("idTaller") & "' and @idPatio='11']"))
        End Using
    End Sub

    <Fact>
    Public Sub ContenedorQueNoEstaEnTallerLoDice()
        Using s As New ServidorCentral(), d As New Dialogos()
            Buscar("TCLU", "100001")
            Assert.Equal({"El contenedor TCLU100001 no se encuentra en taller"}, d.Textos)
            ' A container not found in the workshop leaves the withdraw button disabled.
            Assert.False(frm.BtnRetirar.Enabled)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

End Class
