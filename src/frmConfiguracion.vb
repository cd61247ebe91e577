Public Class frmConfiguracion
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
