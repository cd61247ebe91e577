Public Class frmIndex
    Inherits Form

    Friend WithEvents CmbSucursal As New ComboBox

    Public Sub Initialize()
    End Sub
End Class
