Public Class FrmConsultarCliente
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
