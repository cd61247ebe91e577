Public Class frmDamage
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
