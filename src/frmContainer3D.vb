''' <summary>
''' The container of the inspection drawn in 3D (_container). A drag turns it, the menu zooms, resets
''' it, opens its doors and switches between turning and picking; a tap while picking lists the parts
''' under it, and choosing one opens frmDamage (Container.ContextMenuHandler).
''' </summary>
Public Class frmContainer3D

    ''' <summary>
    ''' The container is painted here first and then shown whole, so a repaint does not flicker.
    ''' </summary>
    Private buffer As Bitmap
    Private mouseX, mouseY As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' The model is rebuilt only when the inspection's container type changed; otherwise it keeps
    ''' its turn, zoom and doors.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)

            Dim tipo As String = inspeccion.guia.contenedor.tipoContenedor.tipoTamano
            If _container Is Nothing OrElse _container.type <> tipo Then
                _container = New Container(tipo)
                Vista()
            End If
            MIGirar.Checked = _container.turn
            MIPuertas.Checked = _container.openDoor
            Dibujar()
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmContainer3D.Initialize: " & ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Container projects its points only when it turns or zooms. The model is turned so the door
    ''' end, the right side and the roof show, and sized to the 240 px screen: 1.6 for 20-foot types,
    ''' 1.3 for 40-foot ones.
    ''' </summary>
    Private Sub Vista()
        _container.Mouse_Move(15, 0)
        _container.Mouse_Move(0, -8)
        If _container.Depth < 100 Then
            _container.Zoom(1.6)
        Else
            _container.Zoom(1.3)
        End If
    End Sub

    Private Sub Dibujar()
        If buffer Is Nothing Then buffer = New Bitmap(PictureBoxContainer.Width, PictureBoxContainer.Height)
        Using g As Graphics = Graphics.FromImage(buffer)
            _container.paint(g)
        End Using
        PictureBoxContainer.Image = buffer
        PictureBoxContainer.Invalidate()
    End Sub

    Friend Sub PictureBoxContainer_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxContainer.MouseDown
        mouseX = e.X
        mouseY = e.Y
    End Sub

    Friend Sub PictureBoxContainer_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxContainer.MouseMove
        If e.Button = MouseButtons.Left And _container.turn Then
            _container.Mouse_Move(e.X - mouseX, e.Y - mouseY)
            mouseX = e.X
            mouseY = e.Y
            Dibujar()
        End If
    End Sub

    ''' <summary>
    ''' While turning, Mouse_Click only empties the menu, so the end of a drag shows none.
    ''' </summary>
    Friend Sub PictureBoxContainer_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxContainer.MouseUp
        _container.Mouse_Click(e, ContextMenuElementos)
        If ContextMenuElementos.MenuItems.Count > 0 Then
            ContextMenuElementos.Show(PictureBoxContainer, New System.Drawing.Point(e.X, e.Y))
        End If
    End Sub

    Private Sub MIGirar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIGirar.Click
        _container.turn = Not _container.turn
        MIGirar.Checked = _container.turn
    End Sub

    Private Sub MIPuertas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIPuertas.Click
        _container.openDoor = Not CBool(_container.openDoor)
        MIPuertas.Checked = _container.openDoor
        Dibujar()
    End Sub

    Private Sub MIAcercar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAcercar.Click
        _container.Zoom(1.25)
        Dibujar()
    End Sub

    Private Sub MIAlejar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAlejar.Click
        _container.Zoom(0.8)
        Dibujar()
    End Sub

    Private Sub MIRestablecer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIRestablecer.Click
        _container.Reset()
        Vista()
        Dibujar()
    End Sub

    Private Sub MIListaDanios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIListaDanios.Click
        If _frmlistaDaños Is Nothing Then _frmlistaDaños = New frmListaDanios
        _frmlistaDaños.Initialize()
        _frmlistaDaños.Show()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        _Definitions._frmInspeccion.Show()
        Me.Hide()
    End Sub

    Private Sub frmContainer3D_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            e.Handled = True
        End If
    End Sub

End Class
