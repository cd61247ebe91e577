Public Class Sesion
    Public Shared s_ruta As String
End Class
