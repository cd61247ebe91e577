''' <summary>
''' Damages picked on the 3D container (frmContainer3D) and described and priced in frmDamage. Taps are
''' in the picture's coordinates, on the view the screen first shows (door end, right side and roof).
''' </summary>
Public Class Contenedor3DTests

    Private pantalla As frmContainer3D

    Public Sub New()
        BaseNueva()
        usuario = New TrUsuarioBE("jperez", "1111", "Juan Perez", 1, Role.INSPECTOR_INTERIOR)
        inspeccion = New IpInspeccionBE
        _container = Nothing
        _frmDamage = Nothing
        pantalla = New frmContainer3D
        _frmContainer3D = pantalla
    End Sub

    Private Sub Abrir(ByVal tipo As String)
        inspeccion.guia.contenedor.tipoContenedor = New CnTipoContenedorBE(1, tipo.Substring(0, 2), CInt(tipo.Substring(2)))
        pantalla.Initialize()
    End Sub

    ''' <summary>The entries a tap at x, y puts in the 3D screen's menu.</summary>
    Public Shared Function Tocar(ByVal x As Integer, ByVal y As Integer) As List(Of String)
        _container.Mouse_Click(New MouseEventArgs(MouseButtons.Left, 1, x, y, 0), _frmContainer3D.ContextMenuElementos)
        Return _frmContainer3D.ContextMenuElementos.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text).ToList()
    End Function

    ''' <summary>The panel of the last tap described in frmDamage and accepted.</summary>
    Public Shared Sub Describir(ByVal dano As String, ByVal reparacion As String, ByVal inferior As String, ByVal superior As String)
        _frmContainer3D.ContextMenuElementos.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = "PN Panel").PerformClick()
        _frmDamage.CmbDanio.SelectedItem = dano
        _frmDamage.CmbReparacion.SelectedItem = reparacion
        _frmDamage.TxtDimInferior.Text = inferior
        _frmDamage.TxtDimSuperior.Text = superior
        _frmDamage.MIAceptar.PerformClick()
    End Sub

    <Fact>
    Public Sub DanoDeUnPanelSeLiquidaYSeAgrega()
        sucursalActual = New PmSucursalBE(1, "Cartagena")
        Using s As New ServidorCentral()
            Sincronizar()
        End Using
        valorHoraHombre = 32000
        trm = New PmTasaBE(Today, 4000)
        inspeccion.guia.naviera = New NvNavieraBE(1, "Naviera del Caribe", 10)
        Abrir("DR20")
        pantalla.MIGirar.PerformClick()

        Using d As New Dialogos
            Assert.Contains("PN Panel", Tocar(170, 150))
            Describir("AB Abollado", "EN Enderezar", "30", "40")
            Assert.Empty(d.Textos)
            Assert.False(_frmDamage.Visible)
            Dim r As IpDetalleGuiaBE = Assert.Single(inspeccion.detalleGuia)
            Assert.Equal(1, r.item)
            Assert.Equal("PN Panel", r.descripcionElemento)
            Assert.Equal("RX12", r.ubicacion)
            Assert.Equal("U", r.cargo)
            ' 30 x 40 = 1200 cm2 falls in the first range: one man-hour.
            Assert.Equal(7, r.algoritmo)
            Assert.Equal(32000.0, r.valorReparacion)

            Tocar(170, 150)
            Describir("AB Abollado", "CA Cambiar", "30", "40")
            Assert.Equal({"No se encuentra la reparacion parametrizada"}, d.Textos)
            Assert.Single(inspeccion.detalleGuia)
            Assert.True(_frmDamage.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ToqueListaLasPartesDeCadaCaraSoloAlElegir()
        For Each tipo As String In {"DR20", "ST40", "FR20", "FR40", "OT20", "OT40", "RF20", "RF40", "TQ20", "OF40"}
            Abrir(tipo)
            pantalla.MIGirar.PerformClick()
            Assert.True(Tocar(80, 150).Count > 0, tipo & " puertas")
            Assert.True(Tocar(170, 150).Count > 0, tipo & " lado")

            pantalla.MIGirar.PerformClick()
            Dim toque As New MouseEventArgs(MouseButtons.Left, 1, 170, 150, 0)
            pantalla.PictureBoxContainer_MouseDown(Nothing, toque)
            pantalla.PictureBoxContainer_MouseUp(Nothing, toque)
            Assert.Empty(pantalla.ContextMenuElementos.MenuItems)

            ' A drag down turns the base toward the viewer; a tank container has no floor under its tank.
            pantalla.PictureBoxContainer_MouseDown(Nothing, New MouseEventArgs(MouseButtons.Left, 1, 120, 140, 0))
            pantalla.PictureBoxContainer_MouseMove(Nothing, New MouseEventArgs(MouseButtons.Left, 1, 120, 170, 0))
            pantalla.MIGirar.PerformClick()
            Assert.Contains(If(tipo = "TQ20", "TQ Tanque", "TP Travesaño de Piso"), Tocar(120, 140))
        Next

        ' The two lower corner fittings of the door end stand equally high.
        Dim P() As Container.Point = Nothing
        ContainerPoints.loadPoints(P, 2.44, 2.59, 6.06)
        Assert.Equal(P(14).Y, P(34).Y)
    End Sub

End Class
