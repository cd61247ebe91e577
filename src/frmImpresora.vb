' A dialog that creates or edits a printer record. The constructor fills the driver and port-type
' lists, then either starts a new record marked not default or loads the given record into the
' fields with the name locked. On OK, the inputs are checked in order, copied into the shared
' printer object, and sent to the maintenance service as an add or an edit, depending on the
' action chosen at construction. The dialog result is set to OK only after the service call
' returns; any exception is shown as a message and the dialog stays open.
Imports System.Windows.Forms
Imports Econtainer.Printing
Imports System.Web.Services.Protocols


Public Class frmImpresora

    Private srMantenimiento As New ServiceMantenimiento
    Public printer As PmImpresoraBE
    Public action As ActionForm

    ''' <summary>
    ''' Decides whether the form is prefilled and whether OK calls agregarImpresora or
    ''' editarImpresora.
    ''' </summary>
    Public Enum ActionForm
        Crear
        Editar
    End Enum

    ''' <summary>
    ''' In Editar mode _printer cannot be Nothing, because its properties are read straight into the
    ''' fields.
    ''' </summary>
    Public Sub New(ByVal _action As ActionForm, Optional ByRef _printer As PmImpresoraBE = Nothing)

        InitializeComponent()
        ' Runs before the edit branch so the combo boxes already hold their choices when the
        ' record's values are set into them.
        Inicializar()
        action = _action

        If _action = ActionForm.Crear Then

            printer = New PmImpresoraBE
            printer.predeterminada = "N"
            TxtNombre.Enabled = True

        Else

            printer = _printer
            TxtNombre.Text = printer.nombre
            ' The name cannot be changed when editing, so the record keeps its name.
            TxtNombre.Enabled = False
            CmbDriver.Text = printer.driver
            CmbTipoPuerto.Text = printer.tipoPuerto
            TxtPuerto.Text = printer.puerto
            TxtPageWidth.Text = printer.PageWidth

        End If
 
    End Sub

    Private Sub Inicializar()
        CmbDriver.Items.Add(Printing.Driver.Honeywell)
        CmbDriver.Items.Add(Printing.Driver.PrinterASCII)

        CmbTipoPuerto.Items.Add(Printing.TipoPuerto.IrDA)
        CmbTipoPuerto.Items.Add(Printing.TipoPuerto.Bluetooth)
        CmbTipoPuerto.Items.Add(Printing.TipoPuerto.Serial)


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles OK_Button.Click

        Try

            If TxtNombre.Text.Trim() = String.Empty Then
                MessageBox.Show("Falta el nombre de la impresora!", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ElseIf CmbDriver.Text = String.Empty Then
                MessageBox.Show("Falta el driver de la impresora!", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ElseIf CmbTipoPuerto.Text = String.Empty Then
                MessageBox.Show("Falta el tipo de puerto de la impresora!", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ElseIf CmbTipoPuerto.Text = Printing.TipoPuerto.Serial AndAlso TxtPuerto.Text.Trim() = String.Empty Then
                MessageBox.Show("Falta el puerto de la impresora!", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ElseIf TxtPageWidth.Text = String.Empty Then
                MessageBox.Show("Falta el ancho de la pagina!", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else

                printer.nombre = TxtNombre.Text.Trim()
                printer.driver = CmbDriver.Text
                printer.tipoPuerto = CmbTipoPuerto.Text
                ' For other port types puerto is left untouched, so an edited record keeps its
                ' earlier port value.
                If CmbTipoPuerto.Text = Printing.TipoPuerto.Serial Then
                    printer.puerto = TxtPuerto.Text.Trim()
                End If

                ' Int32.Parse throws on text such as "80mm"; the catch shows the message and
                ' nothing is saved.
                printer.PageWidth = Int32.Parse(TxtPageWidth.Text)

                If action = ActionForm.Crear Then
                    srMantenimiento.agregarImpresora(printer)
                Else
                    srMantenimiento.editarImpresora(printer)
                End If
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub CmbTipoPuerto_SelectedIndexChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles CmbTipoPuerto.SelectedIndexChanged

        ' The port box is editable only while Serial is selected, matching the Serial-only check
        ' on OK.
        TxtPuerto.ReadOnly = Not CmbTipoPuerto.Text = Printing.TipoPuerto.Serial

    End Sub

        
End Class
