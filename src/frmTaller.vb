Public Class frmTaller
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
