Public Class FrmConsultarCliente
    Inherits Form
End Class
