Public Class frmContainer3D
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
