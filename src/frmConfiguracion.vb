Public Class frmConfiguracion
    Inherits Form
End Class
