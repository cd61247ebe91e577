Public Class frmIndex
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
