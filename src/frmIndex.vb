Public Class frmIndex
    Inherits Form
End Class
