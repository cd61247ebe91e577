' Client proxy for the Taller SOAP service, plus the data classes it exchanges. Taller derives
' from SoapHttpClientProtocol and turns each call into an RPC-style request: the operation name
' and an object array of arguments go to Invoke, and the first element of the reply array is cast
' to the declared type. Each operation comes in three forms: a blocking call, a Begin method that
' starts it and returns an IAsyncResult, and an End method that must receive that result to finish
' it. The DTOs are public-field containers under a SOAP type namespace separate from
' WRSincronizacion's, and TlTallerDTO and TlDetalleTallerDTO nest other DTOs, so one call can
' carry a small object graph.
Namespace WRTaller

    ''' <summary>
    ''' SoapInclude adds TlDetalleTallerDTO to the types the SOAP serializer maps for this proxy,
    ''' alongside those reached through method signatures.
    ''' </summary>
    <System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TlDetalleTallerDTO)), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="TallerBinding", [Namespace]:="http://bdoas.example:7777/AppServices/Taller?WSDL"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class Taller
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Sets a fixed default endpoint. A caller that needs another server must assign Url after
        ''' construction, as each ConexionSql wrapper does with Sesion.s_ruta before calling.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = "http://oas.example:7777/AppServices/Taller"
        End Sub

        ''' <summary>
        ''' Blocks until the reply arrives. Arguments are packed in signature order, and Invoke
        ''' matches them to SOAP parameters by position, so reordering the array without changing
        ''' the signature silently misroutes values. A SOAP fault or transport error surfaces as an
        ''' exception from Invoke, which the ConexionSql wrappers turn into Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Taller", ResponseNamespace:="Taller")> _
        Public Function listaCntAutorizadosPorNaviera(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_CntAutorizadoDTO()
            Dim results() As Object = Me.Invoke("listaCntAutorizadosPorNaviera", New Object() {idPatio, idNaviera, usuario, terminal})
            ' results(0) is the single return part. When it is Nothing, CType yields Nothing
            ' instead of throwing, so callers must handle Nothing as well as an empty array.
            Return CType(results(0), com_brivivia_econtainer_model_dto_CntAutorizadoDTO())
        End Function

        ''' <summary>
        ''' Starts the same request without blocking. The callback runs when the reply arrives, and
        ''' asyncState comes back through the IAsyncResult. The request is finished only when
        ''' EndlistaCntAutorizadosPorNaviera is called with this IAsyncResult.
        ''' </summary>
        Public Function BeginlistaCntAutorizadosPorNaviera(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("listaCntAutorizadosPorNaviera", New Object() {idPatio, idNaviera, usuario, terminal}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Must receive the IAsyncResult from the matching Begin call. It waits if the reply has
        ''' not arrived, rethrows any fault from the request, and then casts exactly as the blocking
        ''' form does.
        ''' </summary>
        Public Function EndlistaCntAutorizadosPorNaviera(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_CntAutorizadoDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), com_brivivia_econtainer_model_dto_CntAutorizadoDTO())
        End Function

        ''' <summary>
        ''' Returns a single CntAutorizadoDTO for the given guide rather than an array, and a
        ''' Nothing reply passes through the cast unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Taller", ResponseNamespace:="Taller")> _
        Public Function consultaGuiaTallerPorNaviera(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_CntAutorizadoDTO
            Dim results() As Object = Me.Invoke("consultaGuiaTallerPorNaviera", New Object() {idPatio, idNaviera, idGuia})
            Return CType(results(0), com_brivivia_econtainer_model_dto_CntAutorizadoDTO)
        End Function

        Public Function BeginconsultaGuiaTallerPorNaviera(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultaGuiaTallerPorNaviera", New Object() {idPatio, idNaviera, idGuia}, callback, asyncState)
        End Function

        Public Function EndconsultaGuiaTallerPorNaviera(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_CntAutorizadoDTO
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), com_brivivia_econtainer_model_dto_CntAutorizadoDTO)
        End Function

        ''' <summary>
        ''' The reply array from Invoke is discarded, so success shows only as the absence of an
        ''' exception. fecha is sent as whatever string the caller supplies, and no date format is
        ''' applied here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Taller", ResponseNamespace:="Taller")> _
        Public Sub ingresarContenedorTaller(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String)
            Me.Invoke("ingresarContenedorTaller", New Object() {idPatio, idNaviera, idGuia, fecha, usuario, terminal})
        End Sub

        Public Function BeginingresarContenedorTaller(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ingresarContenedorTaller", New Object() {idPatio, idNaviera, idGuia, fecha, usuario, terminal}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Calling this after BeginingresarContenedorTaller is still required, because it is the
        ''' only place a fault from that request is raised.
        ''' </summary>
        Public Sub EndingresarContenedorTaller(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' The returned TlTallerDTO has the type that retirarContenedorTaller expects for its
        ''' taller parameter, so it can be passed back unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Taller", ResponseNamespace:="Taller")> _
        Public Function consultaContenedorTaller(ByVal idSucursal As Long, ByVal idPatio As Long, ByVal contenedor As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TlTallerDTO
            Dim results() As Object = Me.Invoke("consultaContenedorTaller", New Object() {idSucursal, idPatio, contenedor})
            Return CType(results(0), com_brivivia_econtainer_model_dto_TlTallerDTO)
        End Function

        Public Function BeginconsultaContenedorTaller(ByVal idSucursal As Long, ByVal idPatio As Long, ByVal contenedor As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultaContenedorTaller", New Object() {idSucursal, idPatio, contenedor}, callback, asyncState)
        End Function

        Public Function EndconsultaContenedorTaller(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TlTallerDTO
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), com_brivivia_econtainer_model_dto_TlTallerDTO)
        End Function

        ''' <summary>
        ''' Each returned TlDetalleTallerDTO is deserialized together with its nested element,
        ''' damage and repair objects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Taller", ResponseNamespace:="Taller")> _
        Public Function consultarDetalleTaller(ByVal idTaller As Long) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TlDetalleTallerDTO()
            Dim results() As Object = Me.Invoke("consultarDetalleTaller", New Object() {idTaller})
            Return CType(results(0), com_brivivia_econtainer_model_dto_TlDetalleTallerDTO())
        End Function

        Public Function BeginconsultarDetalleTaller(ByVal idTaller As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarDetalleTaller", New Object() {idTaller}, callback, asyncState)
        End Function

        Public Function EndconsultarDetalleTaller(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TlDetalleTallerDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), com_brivivia_econtainer_model_dto_TlDetalleTallerDTO())
        End Function

        ''' <summary>
        ''' The whole TlTallerDTO is serialized into the request, including naviera and both
        ''' physical-state objects, so any field changed on it before the call is sent as changed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Taller", ResponseNamespace:="Taller")> _
        Public Sub retirarContenedorTaller(ByVal idPatio As Long, ByVal taller As com_brivivia_econtainer_model_dto_TlTallerDTO, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String)
            Me.Invoke("retirarContenedorTaller", New Object() {idPatio, taller, fecha, usuario, terminal})
        End Sub

        Public Function BeginretirarContenedorTaller(ByVal idPatio As Long, ByVal taller As com_brivivia_econtainer_model_dto_TlTallerDTO, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("retirarContenedorTaller", New Object() {idPatio, taller, fecha, usuario, terminal}, callback, asyncState)
        End Function

        Public Sub EndretirarContenedorTaller(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
    End Class

    ''' <summary>
    ''' Item returned by the guide queries: idGuia is the guide key, and cnt and tipoCnt are strings
    ''' kept exactly as the service sends them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_CntAutorizadoDTO
        Public idGuia As Long
        Public cnt As String
        Public tipoCnt As String
    End Class

    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd")> _
    Public Class com_brivivia_econtainer_model_dto_TcReparacionDTO
        Public codigoReparacion As String
        Public nombre As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_TcDaniosDTO
        Public codigoDanio As String
        Public nombre As String
    End Class

    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd")> _
    Public Class com_brivivia_econtainer_model_dto_TcElementosDTO
        Public codigoElemento As String
        Public nombre As String
    End Class

    ''' <summary>
    ''' A detail line holds full TcElementosDTO, TcDaniosDTO and TcReparacionDTO objects rather than
    ''' their codes, and estado is a free string.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd")> _
    Public Class com_brivivia_econtainer_model_dto_TlDetalleTallerDTO
        Public elemento As com_brivivia_econtainer_model_dto_TcElementosDTO
        Public dano As com_brivivia_econtainer_model_dto_TcDaniosDTO
        Public reparacion As com_brivivia_econtainer_model_dto_TcReparacionDTO
        Public estado As String
    End Class

    ''' <summary>
    ''' Same name and fields as the WRSincronizacion class but a separate type with a different SOAP
    ''' type namespace, so objects cannot be passed between the two proxies without copying fields.
    ''' The same holds for NvNavieraDTO and the Tc classes here.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO
        Public idEstadoFisico As Long
        Public nombre As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_NvNavieraDTO
        Public idNaviera As Long
        Public nombre As String
        Public idTabla As Long
    End Class

    ''' <summary>
    ''' id is the Long key of the workshop record, and fechaIngreso stays a string. estadoInicial
    ''' and estadoFinal are separate references, and either keeps Nothing if the reply omits it.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ITaller.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class com_brivivia_econtainer_model_dto_TlTallerDTO
        Public contenedor As String
        Public naviera As com_brivivia_econtainer_model_dto_NvNavieraDTO
        Public fechaIngreso As String
        Public estadoInicial As com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO
        Public estadoFinal As com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO
        Public id As Long
    End Class

End Namespace
