Public Class frmContainer3D
    Inherits Form
End Class
