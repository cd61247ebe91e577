''' <summary>
''' Start screen: branch, yard, user and password. A good login loads the tables, the stored
''' inspections and the exchange rate of the day, starts the background jobs and opens the menu.
''' </summary>
Public Class frmIndex

    Private em As New ServiceInspecciones

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
        _Definitions._frmIndex = Me
    End Sub

    ''' <summary>
    ''' (Re)loads the branches and yards from the local database and selects the first branch; the
    ''' Sync screen calls it again after synchronising them.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = String.Empty
            Device.NumLookTriger(LblNumLook)
            TxtClave.Text = String.Empty

            _Definitions.listaSucursales = em.consultarSucursales()
            _Definitions.listaPatios = em.consultarPatios()
            CmbSucursal.Items.Clear()
            CmbPatio.Items.Clear()
            For Each o As PmSucursalBE In _Definitions.listaSucursales
                CmbSucursal.Items.Add(o)
            Next
            If CmbSucursal.Items.Count > 0 Then CmbSucursal.SelectedIndex = 0
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub frmIndex_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Initialize()
    End Sub

    Private Sub CmbSucursal_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbSucursal.SelectedIndexChanged
        Try
            CmbPatio.Items.Clear()
            If CmbSucursal.SelectedItem Is Nothing Then Exit Sub
            For Each o As PmPatioBE In em.consultarPatiosPorIdSucursal(CType(CmbSucursal.SelectedItem, PmSucursalBE).id)
                CmbPatio.Items.Add(o)
            Next
            If CmbPatio.Items.Count > 0 Then CmbPatio.SelectedIndex = 0
        Catch ex As Exception
            Excepciones.Show(ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Ingresar()
        Try
            If CmbSucursal.SelectedItem Is Nothing Or CmbPatio.SelectedItem Is Nothing Then
                MessageBox.Show("Seleccione la sucursal y el patio", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor

            ' Tells a wrong user or password from a user of another branch by its message.
            _Definitions.usuario = em.consultarUsuario(TxtUsuario.Text, TxtClave.Text, CType(CmbSucursal.SelectedItem, PmSucursalBE).id)
            _Definitions.sucursalActual = CType(CmbSucursal.SelectedItem, PmSucursalBE)
            _Definitions.patioActual = CType(CmbPatio.SelectedItem, PmPatioBE)

            em.consultarTablas()
            ' A login after a log out loads the stored inspections anew.
            _Definitions.listaInspecciones.Clear()
            em.consultarGuias()
            _Jobs.CargarTrm()
            _Jobs.Iniciar()

            TxtClave.Text = String.Empty
            If _Definitions._frmMenu Is Nothing Then _Definitions._frmMenu = New FrmMenu
            _Definitions._frmMenu.Initialize()
            _Definitions._frmMenu.Show()
            Me.Hide()
        Catch ex As Exception
            _Definitions.usuario = Nothing
            MessageBox.Show(ex.Message, "BRIVIVIA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub MIIngresar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIIngresar.Click
        Ingresar()
    End Sub

    ''' <summary>
    ''' A device has no users before its first synchronisation, so Sync opens from here too.
    ''' </summary>
    Private Sub MISincronizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISincronizar.Click
        If _Definitions._frmSync Is Nothing Then _Definitions._frmSync = New Sync
        _Definitions._frmSync.Initialize()
        _Definitions._frmSync.Show()
    End Sub

    Private Sub MISalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISalir.Click
        Salir()
    End Sub

    Private Sub Salir()
        If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ServiceAplicacion.Salir(Me)
        End If
    End Sub

    Private Sub frmIndex_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            Salir()
            e.Handled = True
        End If
    End Sub

End Class
