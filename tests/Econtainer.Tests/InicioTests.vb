Imports System.Reflection

''' <summary>
''' Login through the start screen with the stand-in server, the menu and the log out.
''' </summary>
Public Class InicioTests
    Implements IDisposable

    Public Sub New()
        BaseNueva()
        Device.fecha = New Date(2026, 7, 15, 9, 0, 0)
    End Sub

    <Fact>
    Public Sub IngresoAbreElMenuConLaTasaDelDiaDelServidor()
        Using s As New ServidorCentral(), d As New Dialogos()
            Sincronizar()
            Ingresar("jperez", "1111", 2)
            Assert.Equal({"Inspector no pertenece a la sucursal seleccionada"}, d.Textos)
            Assert.Null(usuario)

            Ingresar("jperez", "1111", 1)
            Assert.Equal(1, d.Textos.Count)
            Assert.True(_frmMenu.Visible)
            Assert.False(_frmIndex.Visible)
            Assert.Equal("Juan Perez", _frmMenu.LblInspector.Text)
            Assert.Equal(1, sucursalActual.id)
            Assert.Equal(11, patioActual.id)
            Assert.True(_Jobs.daemon.Enabled And _Jobs.updateJob.Enabled)
            ' The rate of 2026-06-01 is the latest on or before the day; it is kept locally.
            Assert.Equal(3920.15, trm.valor)
            Assert.Equal(3920.15, New ServiceInspecciones().consultarTrm(Device.fecha).valor)

            ' A menu button is painted again once released, and over its whole face once resized.
            Dim boton As ImageButton = _frmMenu.BtnTaller
            Dim llamar = Sub(metodo As String, e As EventArgs) GetType(Control).GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(boton, {e})
            Dim pintadas As Integer = 0
            AddHandler boton.Invalidated, Sub() pintadas += 1
            llamar("OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.Equal(1, pintadas)
            Dim tamano As Drawing.Size = boton.Size
            Dim cara As New Drawing.Bitmap(tamano.Width + 20, tamano.Height + 20)
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(cara)
                llamar("OnPaint", New PaintEventArgs(g, boton.ClientRectangle))
                boton.Size = cara.Size
                llamar("OnPaint", New PaintEventArgs(g, boton.ClientRectangle))
            End Using
            boton.Size = tamano
            Assert.Equal(boton.BackColor.ToArgb(), cara.GetPixel(cara.Width - 1, cara.Height - 1).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ClaveIncorrectaSeAvisa()
        Using s As New ServidorCentral(), d As New Dialogos()
            Sincronizar()
            Ingresar("jperez", "9999", 1)
            Assert.Equal({"Nombre de usuario o clave incorrecta"}, d.Textos)
            Assert.Null(usuario)
            Assert.True(_frmIndex.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CerrarSesionYVolverANoDuplicaLasInspecciones()
        Using s As New ServidorCentral(), d As New Dialogos()
            Sincronizar()
            Call New ServiceInspecciones().guardarInspeccion(InspeccionEnEspera())
            Ingresar("jperez", "1111", 1)
            Assert.Equal(1, listaInspecciones.Count)

            _frmMenu.MICerrarSesion.PerformClick()
            Assert.True(_frmIndex.Visible)
            Assert.False(_frmMenu.Visible)
            Assert.Null(usuario)
            Assert.False(_Jobs.daemon.Enabled Or _Jobs.updateJob.Enabled)

            Ingresar("jperez", "1111", 1)
            Assert.Equal(1, listaInspecciones.Count)
            Assert.Empty(d.Textos)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Jobs.daemon.Enabled = False
        _Jobs.updateJob.Enabled = False
        usuario = Nothing
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            f.Hide()
        Next
    End Sub

End Class

''' <summary>
''' What the login tests share: a synchronised device, the login through the start screen and a
''' waiting inspection.
''' </summary>
Public Module Inicio

    ''' <summary>Logs in on the start screen with the branch of that id and its first yard.</summary>
    Public Sub Ingresar(ByVal user As String, ByVal clave As String, ByVal idSucursal As Integer)
        If _frmIndex Is Nothing Then _frmIndex = New frmIndex
        _frmIndex.Show()
        _frmIndex.Initialize()
        _frmIndex.CmbSucursal.SelectedItem = listaSucursales.Find(Function(o) o.id = idSucursal)
        _frmIndex.TxtUsuario.Text = user
        _frmIndex.TxtClave.Text = clave
        _frmIndex.MIIngresar.PerformClick()
    End Sub

    ''' <summary>A click on a menu button (ImageButton has no PerformClick).</summary>
    Public Sub Pulsar(ByVal boton As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(boton, {EventArgs.Empty})
    End Sub

    ''' <summary>A container inspection of branch 1, yard 11, waiting to be sent (W).</summary>
    Public Function InspeccionEnEspera() As IpInspeccionBE
        Dim guia As New IpGuiaBE(0, 1001, "CT-1001", "BL-1", 1, "Cartagena", 11, "Patio Mamonal", "I", 1, "Naviera del Caribe", 10,
                                 1, "Transportes del Norte S.A.", 0, "TCLU", "100001", "9", 1, "Acero", 1, "DR", 20,
                                 New Date(2015, 1, 1), 30480, 2200, 1, "Sano", 1, "Entrada", 1, "Devolucion Vacio",
                                 "jperez", DBNull.Value, DBNull.Value, "80000001", "Pedro Paez", "ABC123", "E",
                                 Device.fecha, "N", "P-1", 0, 0, 0, 0, 0, 0, 0, "C", "W")
        Return New IpInspeccionBE(guia, New List(Of IpDetalleGuiaBE))
    End Function

End Module
