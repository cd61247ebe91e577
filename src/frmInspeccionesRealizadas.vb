''' <summary>
''' The inspections kept on the device (listaInspecciones): each one can be printed again on the
''' default printer, sent now or deleted.
''' </summary>
Public Class frmInspeccionesRealizadas

    ''' <summary>
    ''' Service object shared by the send and delete handlers; the form creates it once and reuses
    ''' it for every row.
    ''' </summary>
    Private srInspecciones As New ServiceInspecciones

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Any failure while filling the header labels is queued as a message instead of being shown.
    ''' The list is still loaded because CargarInspecciones sits outside the Try.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmInspeccionesRealizadas.Initialize: " & ex.Message))
        End Try
        CargarInspecciones()
    End Sub

    ''' <summary>
    ''' Rebuilds the rows from _Definitions.listaInspecciones. Each row keeps its inspection object
    ''' in ValueItem, so print, send and delete act on that object and not on the row text. The
    ''' column order is container code, inspection time, estado, and BtnEnviar_Click relies on that
    ''' order when it writes SubItems(2).
    ''' </summary>
    Private Sub CargarInspecciones()
        LvInspecciones.Items.Clear()
        For Each o As IpInspeccionBE In _Definitions.listaInspecciones
            Dim item As New MyListViewItem
            ' The code joins sigla and numero with no separator and puts a dash before digito, so
            ' sigla "ABCU", numero "123456" and digito "7" show as "ABCU123456-7".
            item.Text = o.guia.contenedor.sigla & o.guia.contenedor.numero & "-" & o.guia.contenedor.digito
            item.SubItems.Add(o.guia.fechaInspeccion.ToString("HH:mm"))
            item.SubItems.Add(o.guia.estado)
            item.ValueItem = o
            LvInspecciones.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' The chosen row, or Nothing after telling the user to choose one.
    ''' </summary>
    Private Function ItemSeleccionado() As MyListViewItem
        If LvInspecciones.SelectedIndices.Count = 0 Then
            MessageBox.Show("Seleccione una inspeccion", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        End If
        ' Only the first selected row is used, even if more than one is selected.
        Return LvInspecciones.Items(LvInspecciones.SelectedIndices(0))
    End Function

    Private Sub BtnImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnImprimir.Click
        Dim item As MyListViewItem = ItemSeleccionado()
        If item Is Nothing Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            ' A False result is reported as a missing default printer. An exception is shown
            ' through Excepciones instead, and the Finally block restores the cursor in both
            ' cases.
            If Not Printing.ImprimirInspeccion(item.ValueItem, 1) Then
                MessageBox.Show("No hay una impresora predeterminada", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnEnviar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEnviar.Click
        Dim item As MyListViewItem = ItemSeleccionado()
        If item Is Nothing Then Exit Sub
        Dim o As IpInspeccionBE = item.ValueItem
        ' A sent one would be refused by the server and put back to waiting here.
        If o.guia.estado = "S" Then
            MessageBox.Show("La inspeccion ya fue enviada", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Try
            Cursor.Current = Cursors.WaitCursor
            srInspecciones.enviarInspeccion(o)
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs in Finally, so the estado cell is refreshed from the object whether
            ' enviarInspeccion returned or threw. The row then shows whatever estado the object
            ' holds afterwards.
            item.SubItems(2).Text = o.guia.estado
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEliminar.Click
        Dim item As MyListViewItem = ItemSeleccionado()
        If item Is Nothing Then Exit Sub
        ' The default button is No (Button2), so pressing Enter does not delete.
        If MessageBox.Show("Esta seguro que desea eliminar la inspeccion seleccionada?", "Eliminar Inspeccion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Try
                ' The service delete runs first. The shared list entry and the row are removed
                ' only if that call does not throw, so a failure leaves all three unchanged and
                ' still matching.
                srInspecciones.eliminarInspeccion(item.ValueItem)
                _Definitions.listaInspecciones.Remove(item.ValueItem)
                LvInspecciones.Items.Remove(item)
            Catch ex As Exception
                Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so it can be shown again later; Initialize reloads it when
    ''' that happens. The menu is disabled around its Show call and re-enabled once this form is
    ''' hidden.
    ''' </summary>
    Private Sub BackForm_Action()
        _Definitions._frmMenu.Enabled = False
        _Definitions._frmMenu.Show()
        Me.Hide()
        _Definitions._frmMenu.Enabled = True
        GC.Collect()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub frmInspeccionesRealizadas_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            ' F4 is marked handled whether or not the user confirms exit, so the key does not go
            ' on to other handlers.
            e.Handled = True
        End If
    End Sub

End Class
