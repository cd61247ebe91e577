' Lists the damage entries of the current inspection in a grid and lets the user delete one.
' Initialize fills the date and inspector labels and binds the grid to the ToArray result of the
' shared inspeccion.detalleGuia list. Load installs a table style that picks and formats the
' columns shown. Deleting removes the entry from the shared list, renumbers the remaining items
' and rebinds the grid so it shows the change.
Imports System.Data.SqlServerCe
Public Class frmListaDanios
    Dim DataGridOriginalHeight As Integer = 226
    Public Sub Initialize()
        Me.lbldate.Text = Device.fecha.Day & " " & months(Device.fecha.Month) & " " & Device.fecha.Year
        Me.LblInspector.Text = usuario.nombre
        ' The grid is bound to the result of ToArray, so a change to the list appears only after
        ' rebinding, as the delete handler does.
        Me.DataGridDanios.DataSource = inspeccion.detalleGuia.ToArray
        If inspeccion.detalleGuia.Count > 0 Then
            ' Skipped for an empty list because there is then no row to highlight.
            Me.DataGridDanios.Select(Me.DataGridDanios.CurrentRowIndex)
        End If

        Device.LedRightStatus(False)


    End Sub


    ''' <summary>
    ''' KeyPreview lets the form's KeyDown and KeyUp handlers receive keys even while the grid has
    ''' focus.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent()
        Me.KeyPreview = True
    End Sub
    Private Sub frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Also called on Activated, so the label is refreshed both on each key press and whenever
        ' the form comes back to the front.
        Device.NumLookTriger(LblNumLook)
    End Sub
    Private Sub MIAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIAtras.Click
        Me.Hide()
    End Sub
    Private Sub MIEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEliminar.Click

        If inspeccion.detalleGuia.Count = 0 Then
            MessageBox.Show("No hay registros seleccionados", "Eliminar Daño", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            If MessageBox.Show("Esta seguro que desea eliminar el daño seleccionado?", _
            "Eliminar Daño", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
            MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' The grid's current row index is used directly as the list index, which relies on
                ' the grid showing the list in its own order.
                If inspeccion.detalleGuia(Me.DataGridDanios.CurrentRowIndex).readerOnly Then
                    MessageBox.Show("No se puede eliminar el daño seleccionado", "Eliminar Daño", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
                inspeccion.detalleGuia.RemoveAt(Me.DataGridDanios.CurrentRowIndex)
                ' Keeps item numbers consecutive from 1: with items 1, 2, 3, deleting the second
                ' leaves two entries numbered 1 and 2.
                For ind As Integer = 0 To inspeccion.detalleGuia.Count - 1
                    inspeccion.detalleGuia(ind).item = ind + 1
                Next

                Me.DataGridDanios.DataSource = inspeccion.detalleGuia.ToArray
                If inspeccion.detalleGuia.Count > 0 Then
                    Me.DataGridDanios.Select(Me.DataGridDanios.CurrentRowIndex)
                End If

            End If
        End If
    End Sub
    Private Sub frmListaDanios_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Checked on KeyUp, and Handled is set whether or not the user confirms the exit.
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", _
            "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
            MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridDanios_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridDanios.CurrentCellChanged
        ' Selecting the whole row keeps it highlighted as the user moves between cells.
        DataGridDanios.Select(DataGridDanios.CurrentRowIndex)
    End Sub
    Private Sub frmListaDanios_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Device.NumLookTriger(LblNumLook)

    End Sub

    Private Sub frmListaDanios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddCustomDataTableStyle()

    End Sub
    Private Sub AddCustomDataTableStyle()
        Dim ts As New DataGridTableStyle()
        ' For an array data source, the grid applies a style whose MappingName is the element type
        ' name followed by []. If this does not match, the grid falls back to its default columns.
        ts.MappingName = "IpDetalleGuiaBE[]"

        ' Create a simple value column...
        Dim columna As New DataGridTextBoxColumn()
        columna.MappingName = "item"
        columna.HeaderText = "No"
        columna.Width = 20
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "descripcionElemento"
        columna.HeaderText = "Elemento"
        columna.Width = 100
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "descripcionDano"
        columna.HeaderText = "Daño"
        columna.Width = 100
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "descripcionReparacion"
        columna.HeaderText = "Reparacion"
        columna.Width = 100
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "ubicacionPosicion"
        columna.HeaderText = "Ubicacion"
        columna.Width = 60
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "dimension"
        columna.HeaderText = "Dimension"
        columna.Width = 60
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "valorReparacion"
        columna.HeaderText = "Valor"
        columna.Width = 80
        ' The C format shows the value as currency in the device's current culture.
        columna.Format = "C"
        ts.GridColumnStyles.Add(columna)

        columna = New DataGridTextBoxColumn()
        columna.MappingName = "cargo"
        columna.HeaderText = "Cargo"
        columna.Width = 40
        ts.GridColumnStyles.Add(columna)

        ' Add the DataGridTableStyle instances to 
        ' the GridTableStylesCollection.
        Me.DataGridDanios.TableStyles.Clear()
        ' Added after Clear, so repeated loads never leave a second style with the same mapping
        ' name.
        Me.DataGridDanios.TableStyles.Add(ts)
    End Sub


End Class
