Public Class frmInspeccion
    Inherits Form
End Class
