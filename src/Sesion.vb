''' <summary>
''' Datos de la sesion: s_ruta es la direccion del servicio Taller, tomada de la configuracion del programa.
''' </summary>
Public Class Sesion
    Public Shared s_ruta As String = My.Settings.Econtainer_WRTaller_Taller
End Class
