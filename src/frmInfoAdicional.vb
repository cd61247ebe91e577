Public Class frmInfoAdicional
    Inherits Form
End Class
