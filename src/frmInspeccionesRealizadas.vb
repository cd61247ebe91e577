Public Class frmInspeccionesRealizadas
    Inherits Form
End Class
