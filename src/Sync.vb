Public Class Sync
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
