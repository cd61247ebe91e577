''' <summary>
''' Shows whether an update is pending and lets the user install it. Initialize fills the date and
''' inspector labels and starts TimerUpdate, whose Tick reads the shared _Definitions.actualizacion
''' each second and shows or hides BtnInstalar. InstalarActualizacion reloads the update info, runs
''' _Update.updateFile with this form's progress bar and status label, marks the update Instalado,
''' prunes the AutoInstall cab, launches the installer and exits the application. Going back stops
''' the timer and returns to _Definitions._frmMenu.
''' </summary>
Public Class frmActualizacion

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    Public Sub Initialize()
        Try
            ' The month number (1 to 12) indexes _Definitions.months directly, so March reads
            ' months(3).
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            ' The first tick fires after only 10 ms so the labels appear almost at once;
            ' Timer_Tick then slows the interval to 1000 ms.
            Me.TimerUpdate.Interval = 10
            Me.TimerUpdate.Enabled = True
        Catch ex As Exception
            ' Setup errors are queued rather than shown, and the cursor is reset either way.
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmActualizacion.Initialize: " & ex.Message))
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerUpdate.Tick

        Me.TimerUpdate.Interval = 1000

        If _Update.updateDevice = False Then
            _Jobs.updateJob.Interval = 1000
        End If

        Dim IsPending As Boolean = False

        ' An update counts as pending only if one exists and its estado is Pendiente; a missing
        ' update hides the button just like an installed one.
        If _Definitions.actualizacion IsNot Nothing Then
            If _Definitions.actualizacion.estado = _Update.TipoUpdate.Pendiente Then
                IsPending = True
            End If
        End If

        If IsPending = False Then
            Me.LblInfo.Text = "No hay actualizaciones disponibles"
            Me.BtnInstalar.Visible = False
        Else
            Me.LblInfo.Text = "Hay 1 actualizacion disponible"
            Me.BtnInstalar.Visible = True
        End If
    End Sub

    Private Sub BackForm_Action()
        TimerUpdate.Enabled = False
        ' The menu is shown while disabled and enabled only after this form hides, so it takes no
        ' input mid-switch.
        _Definitions._frmMenu.Enabled = False
        _Definitions._frmMenu.Show()
        Me.Hide()
        _Definitions._frmMenu.Enabled = True
        GC.Collect()
    End Sub

    Private Sub BtnInstalar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInstalar.Click
        InstalarActualizacion()
    End Sub

    Private Sub InstalarActualizacion()
        Try
            ' A missing update exits silently, while a non-pending one gets a warning.
            If _Definitions.actualizacion Is Nothing Then
                Exit Sub
            End If

            If _Definitions.actualizacion.estado <> _Update.TipoUpdate.Pendiente Then
                MessageBox.Show("No hay actualizaciones disponibles para instalar", "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Me.LblEstado.Text = String.Format(ControlChars.CrLf & ControlChars.CrLf & "Preparando la instalacion...")
            Me.PanelProgress.Visible = True
            MIAtras.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            ' Repaints before the long synchronous update, which blocks the UI thread.
            Me.Refresh()

            'Realizamos el update
            _Definitions.actualizacion = _Update.GetInfoUpdate()
            ' The object was just replaced by GetInfoUpdate, so the Instalado state set next lands
            ' on the fresh object.
            _Update.updateFile(_Definitions.actualizacion, ProgressBarParcial, LblEstado)
            _Definitions.actualizacion.estado = _Update.TipoUpdate.Instalado
            Me.Refresh()

            'Borramos el cab de la carpeta de Auto install
            Try
                Dim cabEncontrado As String = ""
                Dim cont As Integer = 0
                ' Counts paths containing "Econtainer" after position 0; the cab is deleted only
                ' if cont > 1, e.g. the cab plus one more Econtainer file gives 2 and it is
                ' removed, while the cab alone gives 1 and it stays. Errors here are swallowed so
                ' installation goes on.
                For Each c In System.IO.Directory.GetFiles(_Definitions.pathStorageCard + "\AutoInstall\")
                    Try
                        If c.IndexOf("Econtainer") > 0 Then
                            cont += 1
                        End If
                        If c.IndexOf("Econtainer.cab") > 0 Then
                            cabEncontrado = c
                        End If
                    Catch ex As Exception
                        _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmActualizacion.File.Delete: " + ex.Message))
                    End Try
                Next
                If cont > 1 Then
                    System.IO.File.Delete(cabEncontrado)
                End If
            Catch

            End Try

            Me.PanelProgress.Visible = False
            Me.Refresh()

            ' path and nombre are joined directly, so path must end with a separator.
            Dim startinfo As New ProcessStartInfo(_Definitions.actualizacion.path & _Definitions.actualizacion.nombre, "")
            startinfo.UseShellExecute = True
            Dim p As New Process()
            p.StartInfo = startinfo
            p.Start()
            ServiceAplicacion.Salir(Me)
        Catch ex As Exception

            MessageBox.Show(ex.Message, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally

            ' Runs on both success and failure, restoring the back menu item and hiding the
            ' progress panel.
            MIAtras.Enabled = True
            Me.PanelProgress.Visible = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub frmActualizacion_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            ' Marked handled even when the user answers No, so F4 goes no further either way.
            e.Handled = True
        End If
    End Sub


End Class
