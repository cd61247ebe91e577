Module _Jobs

    Private em As New ServiceInspecciones
    Private es As New ServiceSincronizacion

    Public WithEvents daemon As New Timer
    Public WithEvents updateJob As New Timer
    Private ticks As Integer = 0

    ''' <summary>
    ''' Starts the jobs once a user has logged in; the first update check comes a second later.
    ''' ServiceAplicacion.Salir and the log out of the menu stop them.
    ''' </summary>
    Public Sub Iniciar()
        daemon.Interval = timeMiddleSendInfo
        updateJob.Interval = 1000
        daemon.Enabled = True
        updateJob.Enabled = True
    End Sub

    ''' <summary>
    ''' The exchange rate of the day into trm: from the local database, else from the server, and then
    ''' kept locally. trm stays Nothing when the server has none or cannot be reached.
    ''' </summary>
    Public Sub CargarTrm()
        trm = em.consultarTrm(Device.fecha)
        If trm Is Nothing Then
            trm = New ServiceWeb().consultarTrm(Device.fecha.ToString("yyyy-MM-dd"))
            If trm IsNot Nothing Then em.ingreasarTrm(trm.fecha, trm.valor)
        End If
    End Sub

    ''' <summary>
    ''' Every timeMiddleSendInfo: the clock check (a new day clears trm, which is loaded again),
    ''' then the waiting inspections and the queued messages go to the server.
    ''' </summary>
    Private Sub daemon_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles daemon.Tick
        Try
            es.VerificarFechaHora()
            If trm Is Nothing Then CargarTrm()
        Catch ex As Exception
            queueMessages.Enqueue(New Message("_Jobs.CargarTrm: " & ex.Message))
        End Try
        em.EnviarInspecciones()
        es.EnviarMensajes()
    End Sub

    ''' <summary>
    ''' Looks for an update for frmActualizacion, which shortens the interval to a second while it
    ''' shows; afterwards the check comes back to the daemon's pace.
    ''' </summary>
    Private Sub updateJob_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles updateJob.Tick
        es.ConsultarActualizaciones()
        updateJob.Interval = timeMiddleSendInfo
    End Sub

End Module
