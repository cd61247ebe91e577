Public Class frmInfoAdicional
    Inherits Form

    Public Sub Initialize()
    End Sub
End Class
