''' <summary>
''' Looks up clients on the central server by NIT or by name; the one chosen becomes the client of
''' the inspection's guide.
''' </summary>
Public Class FrmConsultarCliente

    ''' <summary>
    ''' Only builds the designer controls; the date, inspector and search state are filled by
    ''' Initialize, which must be called before the form is shown.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Clears the last search text and result list so each visit starts with nothing selected; a
    ''' failure is queued in _Definitions.queueMessages instead of thrown, so the form still opens.
    ''' </summary>
    Public Sub Initialize()
        Try
            ' Joins the day, the month name looked up in _Definitions.months by month number and
            ' the year, e.g. day 5 of month 3 gives "5 " & months(3) & " " & year.
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
            TxtBuscar.Text = ""
            ' With no DataSource the list is empty and SelectedItem is Nothing, so Seleccionar
            ' warns until a new search is made.
            LstClientes.DataSource = Nothing
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("FrmConsultarCliente.Initialize: " & ex.Message))
        End Try
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBuscar.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim ws As New ServiceWeb
            Dim lista As List(Of TrClienteBE)
            ' RbNit chooses the NIT query; otherwise the same trimmed text goes to the name query
            ' of the web service.
            If RbNit.Checked Then
                lista = ws.consultarClientesPorNitWeb(TxtBuscar.Text.Trim)
            Else
                lista = ws.consultarClientesPorNombreWeb(TxtBuscar.Text.Trim)
            End If
            ' The bound items are the TrClienteBE objects themselves, which lets
            ' MISeleccionar_Click cast SelectedItem straight back; only their nombre is displayed.
            LstClientes.DataSource = lista
            LstClientes.DisplayMember = "nombre"
            ' Reset here so the normal cursor shows over the no-results message; Finally resets it
            ' again when the call throws.
            Cursor.Current = Cursors.Default
            If lista.Count = 0 Then
                MessageBox.Show("No se encontraron clientes", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub MISeleccionar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISeleccionar.Click
        If LstClientes.SelectedItem Is Nothing Then
            MessageBox.Show("Seleccione un cliente", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' The shared inspeccion's guide takes the chosen client, replacing any earlier one, before
        ' frmInspeccion is re-initialized and shown.
        inspeccion.guia.cliente = CType(LstClientes.SelectedItem, TrClienteBE)
        BackForm_Action()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    ''' <summary>
    ''' This form is only hidden, so the next visit reuses it and Initialize clears it again.
    ''' </summary>
    Private Sub BackForm_Action()
        _Definitions._frmInspeccion.Initialize()
        _Definitions._frmInspeccion.Show()
        Me.Hide()
    End Sub

    Private Sub FrmConsultarCliente_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Device.NumLookTriger(LblNumLook)
    End Sub

    Private Sub FrmConsultarCliente_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        ' F4 asks for confirmation and leaves through ServiceAplicacion.Salir; the key is marked
        ' handled whether the answer is Yes or No.
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            e.Handled = True
        End If
    End Sub

End Class
