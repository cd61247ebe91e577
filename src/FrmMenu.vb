Public Class FrmMenu
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
