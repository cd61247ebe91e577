Public Class frmTaller
    Inherits Form
End Class
