Public Class frmInspeccionesRealizadas
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
