''' <summary>
''' The rest of the inspection's guide: seal, BL, driver, truck plate and the container's
''' manufacturing date, tare and maximum weight. Aceptar keeps them in the guide, Atras leaves it as
''' it was.
''' </summary>
Public Class frmInfoAdicional

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Set key preview to true to get keyboard event
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Re-reads every field from the guide each time the screen opens, so text typed and then left
    ''' with Atras is discarded. Errors are only queued as messages.
    ''' </summary>
    Public Sub Initialize()
        Try
            lbldate.Text = Device.fecha.Day & " " & _Definitions.months(Device.fecha.Month) & " " & Device.fecha.Year
            LblInspector.Text = _Definitions.usuario.nombre
            Device.NumLookTriger(LblNumLook)
            Dim g As IpGuiaBE = inspeccion.guia
            TxtPrecinto.Text = g.precinto
            TxtBl.Text = g.bl
            TxtCedulaConductor.Text = g.cedulaConductor
            TxtNombreConductor.Text = g.nombreConductor
            TxtPlaca.Text = g.placa
            ' A container without a known date shows today's.
            If g.contenedor.fechaFabricacion < DtpFechaFabricacion.MinDate Then
                ' A date below the picker's MinDate cannot be assigned to Value, so today's date
                ' stands in.
                DtpFechaFabricacion.Value = Date.Today
            Else
                DtpFechaFabricacion.Value = g.contenedor.fechaFabricacion
            End If
            TxtTara.Text = g.contenedor.tare.ToString
            TxtMaxWeight.Text = g.contenedor.maxWeight.ToString
        Catch ex As Exception
            _Definitions.queueMessages.Enqueue(New _Definitions.Message("frmInfoAdicional.Initialize: " & ex.Message))
        End Try
    End Sub

    Private Sub MIAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAceptar.Click
        Dim g As IpGuiaBE = inspeccion.guia
        g.precinto = TxtPrecinto.Text.Trim
        g.bl = TxtBl.Text.Trim
        g.cedulaConductor = TxtCedulaConductor.Text.Trim
        g.nombreConductor = TxtNombreConductor.Text.Trim
        ' Texts are trimmed, and the truck plate is also upper-cased.
        g.placa = TxtPlaca.Text.Trim.ToUpper
        g.contenedor.fechaFabricacion = DtpFechaFabricacion.Value.Date
        ' Val reads the leading number and CInt rounds it. For example, "12a" gives 12, an empty
        ' box gives 0, and "12.6" gives 13.
        g.contenedor.tare = CInt(Val(TxtTara.Text))
        g.contenedor.maxWeight = CInt(Val(TxtMaxWeight.Text))
        BackForm_Action()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub

    Private Sub BackForm_Action()
        ' Re-initialising the inspection screen keeps the inspection in progress, because its
        ' guide still has a branch and idGuia 0. The screen then shows the guide again.
        _Definitions._frmInspeccion.Initialize()
        _Definitions._frmInspeccion.Show()
        Me.Hide()
    End Sub

    Private Sub frmInfoAdicional_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Refreshes the NumLock label on every key press.
        Device.NumLookTriger(LblNumLook)
    End Sub

    Private Sub frmInfoAdicional_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyValue = Keys.F4 Then
            If MessageBox.Show("Seguro que desea salir de la aplicacion?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ServiceAplicacion.Salir(Me)
            End If
            e.Handled = True
        End If
    End Sub

End Class
