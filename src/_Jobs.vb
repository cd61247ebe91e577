Module _Jobs

    Private em As New ServiceInspecciones
    Private es As New ServiceSincronizacion

    Public WithEvents daemon As New Timer
    Public WithEvents updateJob As New Timer
    Private ticks As Integer = 0

End Module
