Public Class FrmConsultarTransportadora
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
