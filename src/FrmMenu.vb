Public Class FrmMenu
    Inherits Form
End Class
