''' <summary>
''' Menu of the program's screens. Each screen is made once into its _Definitions variable,
''' refreshed by Initialize and shown; it comes back here with _frmMenu.Show().
''' </summary>
Public Class FrmMenu

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Refreshes the date, the logged-in user's name and the num-lock label; an error, such as no
    ''' user being set, is queued as a message rather than thrown.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("FrmMenu.Initialize: " & ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Shows the target before hiding the menu; the menu is only hidden, so screens return to this
    ''' same instance.
    ''' </summary>
    Private Sub Mostrar(ByVal pantalla As Form)
        pantalla.Show()
        Me.Hide()
    End Sub

    Private Sub BtnInspeccion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnInspeccion.Click
        ' Each screen is created on first use and kept in _Definitions, so later clicks reuse it
        ' and Initialize is what resets it.
        If _Definitions._frmInspeccion Is Nothing Then _Definitions._frmInspeccion = New frmInspeccion
        _Definitions._frmInspeccion.Initialize()
        Mostrar(_Definitions._frmInspeccion)
    End Sub

    Private Sub BtnRealizadas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRealizadas.Click
        If _Definitions._frmInspeccionesRealizadas Is Nothing Then _Definitions._frmInspeccionesRealizadas = New frmInspeccionesRealizadas
        _Definitions._frmInspeccionesRealizadas.Initialize()
        Mostrar(_Definitions._frmInspeccionesRealizadas)
    End Sub

    Private Sub BtnTaller_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTaller.Click
        If _Definitions._frmTaller Is Nothing Then _Definitions._frmTaller = New frmTaller
        _Definitions._frmTaller.Initialize()
        Mostrar(_Definitions._frmTaller)
    End Sub

    Private Sub BtnSincronizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSincronizar.Click
        ' Follows the same pattern, with the Sync form stored in _Definitions._frmSync.
        If _Definitions._frmSync Is Nothing Then _Definitions._frmSync = New Sync
        _Definitions._frmSync.Initialize()
        Mostrar(_Definitions._frmSync)
    End Sub

    Private Sub BtnConfiguracion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnConfiguracion.Click
        If _Definitions._frmConfiguracion Is Nothing Then _Definitions._frmConfiguracion = New frmConfiguracion
        _Definitions._frmConfiguracion.Initialize()
        Mostrar(_Definitions._frmConfiguracion)
    End Sub

    Private Sub BtnActualizacion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnActualizacion.Click
        If _Definitions._frmActualizacion Is Nothing Then _Definitions._frmActualizacion = New frmActualizacion
        _Definitions._frmActualizacion.Initialize()
        Mostrar(_Definitions._frmActualizacion)
    End Sub

    ''' <summary>
    ''' Back to the start screen: the background jobs stop and nobody is logged in.
    ''' </summary>
    Private Sub CerrarSesion()
        ' Both jobs are disabled before the user is cleared and the start screen is shown.
        _Jobs.daemon.Enabled = False
        _Jobs.updateJob.Enabled = False
        _Definitions.usuario = Nothing
        ' _frmIndex is not created here, unlike the other screens, so it must already exist.
        _Definitions._frmIndex.Initialize()
        Mostrar(_Definitions._frmIndex)
    End Sub

    Private Sub Salir()
        If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ServiceAplicacion.Salir(Me)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the button and the menu item, so they behave the same.
    ''' </summary>
    Private Sub BtnCerrarSesion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrarSesion.Click, MICerrarSesion.Click
        CerrarSesion()
    End Sub

    Private Sub BtnSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSalir.Click, MISalir.Click
        Salir()
    End Sub

    ''' <summary>
    ''' F4 leaves the program; Enter on the focused button acts as its click (ImageButton raises
    ''' Click only for the mouse).
    ''' </summary>
    Private Sub FrmMenu_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        ' KeyValue is compared to Keys.F4, while Enter is tested through KeyCode.
        If e.KeyValue = Keys.F4 Then
            Salir()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter AndAlso TypeOf ActiveControl Is ImageButton Then
            ' InvokeOnClick runs the same Click handler a mouse click would, e.g. Enter on
            ' BtnTaller opens frmTaller.
            InvokeOnClick(ActiveControl, EventArgs.Empty)
            e.Handled = True
        End If
    End Sub

End Class
