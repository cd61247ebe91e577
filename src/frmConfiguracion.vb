''' <summary>
''' The printers set up on the device: added and edited through frmImpresora, deleted, made the
''' default one (used by saving and reprinting) or tried with a test page.
''' </summary>
Public Class frmConfiguracion

    ''' <summary>
    ''' The one service instance this screen uses to list, delete and set the default printer.
    ''' </summary>
    Private srMantenimiento As New ServiceMantenimiento

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' The header labels are filled inside the Try, so an error there is only queued as a message.
    ''' CargarImpresoras is called after the Try, so the printer list still loads.
    ''' </summary>
    Public Sub Initialize()
        Try
            ' The date reads as day, month name and year, with _Definitions.months indexed by the
            ' month number. For example, day 5 of month 3 gives "5 " & months(3) & " " & year.
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmConfiguracion.Initialize: " & ex.Message))
        End Try
        CargarImpresoras()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch on every call. The list is cleared first, so a reload never
    ''' duplicates rows. If the query then fails, the list stays empty and the error is shown.
    ''' </summary>
    Private Sub CargarImpresoras()
        Try
            LvImpresoras.Items.Clear()
            For Each o As PmImpresoraBE In srMantenimiento.consultarImpresoras()
                Dim item As New MyListViewItem
                item.Text = o.nombre
                item.SubItems.Add(o.driver)
                item.SubItems.Add(o.tipoPuerto)
                ' Only the exact value "Y" shows "Si". Any other value, including Nothing, leaves
                ' the default column blank.
                item.SubItems.Add(If(o.predeterminada = "Y", "Si", ""))
                ' Keeps the entity on the row, so ImpresoraSeleccionada hands back the stored
                ' object instead of rebuilding it from the column texts.
                item.ValueItem = o
                LvImpresoras.Items.Add(item)
            Next
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen printer, or Nothing after telling the user to choose one.
    ''' </summary>
    Private Function ImpresoraSeleccionada() As PmImpresoraBE
        If LvImpresoras.SelectedIndices.Count = 0 Then
            MessageBox.Show("Seleccione una impresora", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        End If
        ' The cast holds because CargarImpresoras adds only MyListViewItem rows. With several rows
        ' selected, the first selected index wins.
        Return CType(LvImpresoras.Items(LvImpresoras.SelectedIndices(0)), MyListViewItem).ValueItem
    End Function

    ''' <summary>
    ''' Copies the header texts into the dialog. The list reloads only when the dialog returns OK,
    ''' so a cancelled add or edit leaves it untouched. A form shown with ShowDialog is not disposed
    ''' on closing, so it is released here.
    ''' </summary>
    Private Sub MostrarImpresora(ByVal frm As frmImpresora)
        frm.lbldate.Text = lbldate.Text
        frm.LblInspector.Text = LblInspector.Text
        Device.NumLookTriger(frm.LblNumLook)
        If frm.ShowDialog() = DialogResult.OK Then CargarImpresoras()
        frm.Dispose()
    End Sub

    Private Sub BtnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAgregar.Click
        MostrarImpresora(New frmImpresora(frmImpresora.ActionForm.Crear))
    End Sub

    Private Sub BtnEditar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEditar.Click
        Dim printer As PmImpresoraBE = ImpresoraSeleccionada()
        If printer Is Nothing Then Exit Sub
        MostrarImpresora(New frmImpresora(frmImpresora.ActionForm.Editar, printer))
    End Sub

    Private Sub BtnEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEliminar.Click
        Dim printer As PmImpresoraBE = ImpresoraSeleccionada()
        If printer Is Nothing Then Exit Sub
        ' Button2 (No) is the default button, so pressing Enter does not delete.
        If MessageBox.Show("Esta seguro que desea eliminar la impresora seleccionada?", "Eliminar Impresora", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Try
                ' The printer is identified to the service by its name.
                srMantenimiento.eliminarImpresora(printer.nombre)
            Catch ex As Exception
                Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Reloads even after a failed delete, so the list shows what is actually stored.
            CargarImpresoras()
        End If
    End Sub

    Private Sub BtnPredeterminada_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPredeterminada.Click
        Dim printer As PmImpresoraBE = ImpresoraSeleccionada()
        If printer Is Nothing Then Exit Sub
        Try
            ' Here too the name identifies the printer; the reload afterwards moves the "Si" mark
            ' to the stored default.
            srMantenimiento.establecerImpresoraPredeterminada(printer.nombre)
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        CargarImpresoras()
    End Sub

    Private Sub BtnPrueba_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrueba.Click
        Dim printer As PmImpresoraBE = ImpresoraSeleccionada()
        If printer Is Nothing Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Only these two drivers print a test page. A printer with any other driver prints
            ' nothing and shows no message.
            If printer.driver = Printing.Driver.Honeywell Then
                ' The Honeywell printer is built from tipoPuerto, while the ASCII printer is built
                ' from puerto.
                Dim hp As New HoneywellPrinter(printer.PageWidth, printer.tipoPuerto)
                hp.TestPage()
            ElseIf printer.driver = Printing.Driver.PrinterASCII Then
                Dim cp As New CFPrinterASCII(printer.PageWidth, printer.puerto)
                cp.TestPage()
            End If
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Restores the cursor on both the success and the error path.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The menu is shown before this form hides, so a form stays visible throughout. It is
    ''' re-enabled only after the swap, and each return forces a garbage collection.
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

    Private Sub frmConfiguracion_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            ' Marks F4 as handled whether or not the user chose to exit.
            e.Handled = True
        End If
    End Sub

End Class
