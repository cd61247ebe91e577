Public Class FrmConsultarTransportadora
    Inherits Form
End Class
