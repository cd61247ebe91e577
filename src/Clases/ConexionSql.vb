Imports System.Data.SqlServerCe
Imports System.Web.Services
Imports Econtainer.PrintCENET
Imports Econtainer.WRSincronizacion
Imports Econtainer.WRTaller

Namespace Clases
    ''' <summary>
    ''' Shared wrappers around the Taller SOAP proxy. Each call builds a fresh proxy and turns any
    ''' exception into a Nothing result, so callers must test for Nothing instead of catching
    ''' errors.
    ''' </summary>
    Public Class ConexionSql

#Region "Metodos y funciones"

#Region "Taller"

        ''' <summary>
        ''' Consultar las guias disponibles ha ingresar a taller por naviera
        ''' </summary>
        ''' <param name="idPatio">ID del patio actual</param>
        ''' <param name="idNaviera">ID de la naviera seleccionada</param>
        ''' <param name="usuario">Usuario que realiza la transaccón</param>
        ''' <param name="terminal">Terminal que realiza la transaccion</param>
        ''' <remarks>Este metodo es invocado desde datos de navegacion del contenedor 
        ''' despues de escanear la guia se cargan los datos del contenedor 
        ''' para ingresar al taller</remarks>
        Public Shared Function listaCntAutorizadosPorNaviera(ByVal idPatio As Long, _
        ByVal idNaviera As Long, ByVal usuario As String, ByVal terminal As String) As Object
            ' A new proxy per call means the address set on the next line applies only to this
            ' request. The proxy constructor's own default address is always overridden by
            ' Sesion.s_ruta.
            Dim webTaller As New Econtainer.WRTaller.Taller
            webTaller.Url = Sesion.s_ruta
            Try

                ' The result is returned as Object, so callers must cast it back to the
                ' CntAutorizadoDTO array. Nothing comes back both when the call throws and when
                ' the response holds no array.
                Dim cntAutorizado As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_CntAutorizadoDTO() = webTaller.listaCntAutorizadosPorNaviera(idPatio, _
                idNaviera, usuario, terminal)
                Return cntAutorizado
            Catch
                ' A Catch with no variable swallows every exception, including timeouts and SOAP
                ' faults, and reports them all as Nothing.
                Return Nothing

            End Try
        End Function

        ''' <summary>
        ''' Consultar guia con saldo para ingresar a taller por naviera
        ''' </summary>
        ''' <param name="idPatio">ID del patio actual</param>
        ''' <param name="idNaviera">ID de la naviera seleccionada</param>
        ''' <param name="idGuia">ID de la guia seleccionada</param>
        Public Shared Function consultaGuiaTallerPorNaviera(ByVal idPatio As Long, _
       ByVal idNaviera As Long, ByVal idGuia As Long) As Object
            Dim webTaller As New Econtainer.WRTaller.Taller
            webTaller.Url = Sesion.s_ruta
            Try

                ' The service returns a single record here, not an array. It is still returned as
                ' Object, so the caller must cast it.
                Dim cntAutorizado As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_CntAutorizadoDTO = webTaller.consultaGuiaTallerPorNaviera(idPatio, idNaviera, idGuia)
                Return cntAutorizado
            Catch
                Return Nothing

            End Try
        End Function

        ''' <summary>
        ''' Ingresar contenedor al taller 
        ''' </summary>
        ''' <param name="idPatio">ID del patio actual</param>
        ''' <param name="idNaviera">ID de la naviera seleccionada</param>
        ''' <param name="idGuia">ID de la guia seleccionada</param>
        ''' <param name="fecha">Fecha de ingreso a navegacion</param>
        ''' <param name="usuario">Usuario que realiza la transaccon</param>
        ''' <param name="terminal">Ubicacion desde donde se realiza la transaccón</param>
        ''' <remarks>Cuando se confirma las cantidades despachables de la guia y se da clic en el boton 
        ''' ingresar a taller se inserta la informacion del contenedor y se crea un registro 
        ''' en nvDetalleGuia que indica que ya fue ingresado a navegacion y se marca como bloqueado en taller</remarks>
        Public Shared Function ingresarContenedorTaller(ByVal idPatio As Long, _
        ByVal idNaviera As Long, ByVal idGuia As Long, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String) As Object
            Dim webTaller As New Econtainer.WRTaller.Taller
            webTaller.Url = Sesion.s_ruta
            Try

                webTaller.ingresarContenedorTaller(idPatio, _
                idNaviera, idGuia, fecha, usuario, terminal)
                ' Success is True and failure is Nothing, never False. Callers should compare with
                ' True or test Is Nothing rather than rely on a Boolean conversion.
                Return True
            Catch
                Return Nothing

            End Try
        End Function

        ''' <summary>
        ''' Unlike the methods above, this one returns the typed DTO. Note the argument order:
        ''' sucursal first, then patio.
        ''' </summary>
        Public Shared Function consultaContenedorTaller(ByVal idSucursal As Long, ByVal idPatio As Long, ByVal contenedor As String) As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_TlTallerDTO
            Dim webTaller As New Econtainer.WRTaller.Taller
            webTaller.Url = Sesion.s_ruta
            Try
                ' A Nothing result means either that the call failed or that the response carried
                ' no record. The caller cannot tell which from this value alone.
                Dim ct As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_TlTallerDTO = webTaller.consultaContenedorTaller(idSucursal, idPatio, contenedor)
                Return ct
            Catch ex As Exception
                Return Nothing

            End Try
        End Function


        ''' <summary>
        ''' Consulta los articulos dañados de la trasanccion de taller
        ''' </summary>
        ''' <param name="idTaller">id de la transaccion de taller</param>
        ''' <returns>coleccion con los articulos dañados</returns>
        Public Shared Function consultarDetalleTaller(ByVal idTaller As Long) As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_TlDetalleTallerDTO()
            Dim webTaller As New Econtainer.WRTaller.Taller
            webTaller.Url = Sesion.s_ruta
            Try
                ' Nothing here covers both a failed call and a response with no array, so check
                ' for it before looping.
                Dim ct As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_TlDetalleTallerDTO() = webTaller.consultarDetalleTaller(idTaller)
                Return ct
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Retira el contenedor de taller
        ''' </summary>
        ''' <param name="taller">Transaccion de taller</param>
        ''' <param name="fecha">Fecha de retiro del contenedor</param>
        ''' <param name="usuario">usuario que realiza la trasaccion</param>
        ''' <param name="terminal">terminal que realiza la transaccion</param>
        Public Shared Function retirarContenedorTaller(ByVal idPatio As Long, ByVal taller As Econtainer.WRTaller.com_brivivia_econtainer_model_dto_TlTallerDTO, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String) As Object
            Dim webTaller As New Econtainer.WRTaller.Taller
            webTaller.Url = Sesion.s_ruta
            Try
                ' The whole TlTallerDTO is serialised and sent, nested naviera and estado objects
                ' included.
                webTaller.retirarContenedorTaller(idPatio, taller, fecha, usuario, terminal)
                Return True
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

#End Region

#End Region

    End Class
End Namespace
