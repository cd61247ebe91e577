Public Class frmInspeccion
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
