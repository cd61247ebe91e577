''' <summary>
''' The damage of the part chosen on the 3D model (elmSelected): damage, repair, location, size in cm
''' and charge type. Accepting prices it from the cost tables (LiquidarDano) and adds it to the
''' inspection's damage lines; a damage that cannot be priced is not added.
''' </summary>
Public Class frmDamage

    Private servicio As New ServiceInspecciones

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Called after Show by Container.ContextMenuHandler, once elmSelected is set. The location of
    ''' the part on the model is chosen when the element's catalogue lists it.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)

            LblElemento.Text = elmSelected.codigo & " " & elmSelected.nombre
            LblPosicion.Text = "Posicion: " & elmSelected.posicion & "   Ubicacion: " & elmSelected.ubicacion
            Llenar(CmbDanio, HashtableDanios)
            Llenar(CmbReparacion, HashtableReparaciones)

            CmbUbicacion.Items.Clear()
            For Each u As TcUbicacionBE In servicio.consultarListaUbicacionesPorIdElemento(elmSelected.codigo)
                CmbUbicacion.Items.Add(u.codigoUbicacion)
            Next
            CmbUbicacion.SelectedIndex = CmbUbicacion.Items.IndexOf(elmSelected.posicion & elmSelected.ubicacion)

            CmbCargo.Items.Clear()
            For Each c As PmTipoCargoBE In listaTiposCargos
                CmbCargo.Items.Add(c.codigo & " " & c.nombre)
            Next
            CmbCargo.SelectedIndex = 0

            TxtDimInferior.Text = String.Empty
            TxtDimSuperior.Text = String.Empty
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' "codigo nombre" of each catalogue entry (TcDanioBE, TcReparacionBE), in code order.
    ''' </summary>
    Private Sub Llenar(ByVal combo As ComboBox, ByVal tabla As Hashtable)
        Dim textos As New List(Of String)
        For Each o As Object In tabla.Values
            textos.Add(o.codigo & " " & o.nombre)
        Next
        textos.Sort()
        combo.Items.Clear()
        For Each t As String In textos
            combo.Items.Add(t)
        Next
    End Sub

    Private Function Codigo(ByVal combo As ComboBox) As String
        Return combo.Text.Split(" "c)(0)
    End Function

    Private Sub MIAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAceptar.Click
        Dim inferior, superior As Integer
        If CmbDanio.SelectedIndex < 0 Or CmbReparacion.SelectedIndex < 0 Or CmbUbicacion.SelectedIndex < 0 Then
            MessageBox.Show("Seleccione el daño, la reparacion y la ubicacion", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return
        End If
        If Not Integer.TryParse(TxtDimInferior.Text, inferior) Or Not Integer.TryParse(TxtDimSuperior.Text, superior) Then
            MessageBox.Show("Las dimensiones deben ser numeros enteros", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return
        End If

        Dim r As New IpDetalleGuiaBE
        ' A part whose code the local catalogue lacks keeps the model's name.
        If HashtableElementos.ContainsKey(elmSelected.codigo) Then
            r.elemento = HashtableElementos(elmSelected.codigo)
        Else
            r.elemento = New TcElementoBE(elmSelected.codigo, elmSelected.nombre)
        End If
        r.dano = HashtableDanios(Codigo(CmbDanio))
        r.reparacion = HashtableReparaciones(Codigo(CmbReparacion))
        r.ubicacion = CmbUbicacion.Text
        r.dimInferior = inferior
        r.dimSuperior = superior
        r.cargo = listaTiposCargos(CmbCargo.SelectedIndex).codigo

        Try
            servicio.LiquidarDano(inspeccion, r)
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try

        r.item = inspeccion.detalleGuia.Count + 1
        inspeccion.detalleGuia.Add(r)
        BackForm_Action()
    End Sub

    Private Sub BackForm_Action()
        _Definitions._frmContainer3D.Show()
        Me.Hide()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub frmDamage_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            e.Handled = True
        End If
    End Sub

End Class
