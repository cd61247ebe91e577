' Wraps a remote SOAP service in RPC/encoded style so that client code can call each of its
' operations as an ordinary method, either blocking or through a Begin/End pair. Every operation
' follows the same path. The arguments are packed into an Object array in the order the service
' expects, that array goes to the inherited Invoke or BeginInvoke together with the operation
' name, and the first element of the returned array is cast to the declared result type. The only
' state shared between calls is what the base protocol class holds, chiefly the endpoint Url set
' in the constructor. For the asynchronous forms, a result or fault is visible only once End is
' called with the IAsyncResult that its Begin returned.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WRSincronizacion
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these wrappers instead of into them. The
    ''' designer category keeps the class opening as code rather than in a visual designer. Each
    ''' SoapInclude names one DTO type so that the SOAP-encoded serializer knows it when it reads
    ''' typed elements from a response. A DTO type that the service starts returning belongs in this
    ''' list as well as in the method signature that returns it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SincronizacionBinding", [Namespace]:="http://appserver-b.example:7777/AppServices/Sincronizacion?WSDL"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TrTransportadoraDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TrUsersDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TcDaniosDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TcReparacionDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TcUbicacionDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_CnTipoContenedorDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_CnMaterialDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_TcElementosDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_NvNavieraDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_PmPatiosDTO)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_PmSucursalDTO))>  _
    Public Class Sincronizacion
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the default endpoint for every operation. Url lives on the base class and each call
        ''' uses whatever it holds at that moment, so a caller can assign another address after
        ''' construction and before calling to reach a different server.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://appserver.example:7777/AppServices/Sincronizacion"
        End Sub
        
        ''' <summary>
        ''' Blocking call. Invoke finds this method's SOAP metadata by the name string, so the
        ''' string must match the VB method name exactly. The request and response wrapper elements
        ''' are placed in the namespace given here, and the return element named by
        ''' SoapElementAttribute("return") is what lands in results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarFecha(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' A fault from the service surfaces here as a SoapException, and a network or HTTP
            ' failure as a WebException. In both cases the exception is raised before results is
            ' assigned.
            Dim results() As Object = Me.Invoke("consultarFecha", New Object() {usuario, terminal})
            ' results holds the return value first, followed by any out parameters. No operation
            ' in this class has out parameters, so index 0 is the only element any method reads.
            Return CStr(results(0))
        End Function
        
        ''' <summary>
        ''' Starts the same request and returns at once without waiting for the reply. The name
        ''' string still names the synchronous method, because the metadata is registered under it.
        ''' callback, if given, runs when the response arrives, and asyncState is handed back
        ''' unchanged on the returned IAsyncResult.
        ''' </summary>
        Public Function BeginconsultarFecha(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarFecha", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult that BeginconsultarFecha returned. EndInvoke waits for
        ''' that request to finish and rethrows any fault or transport error at this point, not when
        ''' the callback fires.
        ''' </summary>
        Public Function EndconsultarFecha(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CStr(results(0))
        End Function
        
        ''' <summary>
        ''' Sub wrapper. The four arguments are sent in the order subject, message, usuario,
        ''' terminal. Because nothing is returned, the array from Invoke is discarded, and a normal
        ''' return only means the call raised no exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Sub enviarMensaje(ByVal subject As String, ByVal message As String, ByVal usuario As String, ByVal terminal As String)
            Me.Invoke("enviarMensaje", New Object() {subject, message, usuario, terminal})
        End Sub
        
        ''' <summary>
        ''' BeginInvoke serializes this array against the parameter list of enviarMensaje, so
        ''' element i is written under the name of that method's i-th parameter. Swapping two
        ''' entries here would send subject as message, or the reverse, without any error.
        ''' </summary>
        Public Function BeginenviarMensaje(ByVal subject As String, ByVal message As String, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("enviarMensaje", New Object() {subject, message, usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call and surfaces failures; there is no value to hand back.
        ''' </summary>
        Public Sub EndenviarMensaje(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' The five values are serialized in the order shown, and _to is written as a SOAP-encoded
        ''' array of strings. Element names in the request come from this method's parameter names,
        ''' so renaming a parameter here changes the request for both the blocking and the
        ''' asynchronous form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Sub sendGmailMessage(ByVal _subject As String, ByVal _message As String, ByVal _user As String, ByVal _pwd As String, ByVal _to() As String)
            Me.Invoke("sendGmailMessage", New Object() {_subject, _message, _user, _pwd, _to})
        End Sub
        
        ''' <summary>
        ''' Same array as the blocking form. Arrays are reference types, so _to is not copied when
        ''' packed. Altering the caller's array before the request is written can therefore change
        ''' which recipients are sent.
        ''' </summary>
        Public Function BeginsendGmailMessage(ByVal _subject As String, ByVal _message As String, ByVal _user As String, ByVal _pwd As String, ByVal _to() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sendGmailMessage", New Object() {_subject, _message, _user, _pwd, _to}, callback, asyncState)
        End Function
        
        Public Sub EndsendGmailMessage(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Returns the PmSucursalDTO array that the serializer builds from the encoded response.
        ''' CType does not convert the elements; it only checks the reference, so a response of
        ''' another type raises InvalidCastException. If the serializer yields Nothing, CType passes
        ''' Nothing through, so callers should expect Nothing as well as a zero-length array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarSucursales(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_PmSucursalDTO()
            Dim results() As Object = Me.Invoke("consultarSucursales", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmSucursalDTO())
        End Function
        
        ''' <summary>
        ''' asyncState can carry caller context, such as the list to fill, and the callback reads it
        ''' back from the IAsyncResult's AsyncState.
        ''' </summary>
        Public Function BeginconsultarSucursales(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarSucursales", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Repeats the cast of the blocking method, so both forms give the same array type for the
        ''' same response.
        ''' </summary>
        Public Function EndconsultarSucursales(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_PmSucursalDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmSucursalDTO())
        End Function
        
        ''' <summary>
        ''' Sends only usuario and terminal, with no branch identifier, and returns PmPatiosDTO
        ''' entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarPatios(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_PmPatiosDTO()
            Dim results() As Object = Me.Invoke("consultarPatios", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmPatiosDTO())
        End Function
        
        Public Function BeginconsultarPatios(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarPatios", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The caller thread blocks here if the response has not yet arrived, so calling End
        ''' straight after Begin behaves like the blocking form.
        ''' </summary>
        Public Function EndconsultarPatios(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_PmPatiosDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmPatiosDTO())
        End Function
        
        ''' <summary>
        ''' idSucursal comes first, matching the parameter order. As a Long it is encoded as a
        ''' 64-bit integer and cannot be Nothing, so every request carries some branch value, even 0
        ''' when the caller sets none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarNavieras(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_NvNavieraDTO()
            Dim results() As Object = Me.Invoke("consultarNavieras", New Object() {idSucursal, usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_NvNavieraDTO())
        End Function
        
        ''' <summary>
        ''' idSucursal is boxed into the Object array when Begin runs. Later changes to the caller's
        ''' variable therefore leave the pending request unchanged.
        ''' </summary>
        Public Function BeginconsultarNavieras(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarNavieras", New Object() {idSucursal, usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same cast as consultarNavieras.
        ''' </summary>
        Public Function EndconsultarNavieras(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_NvNavieraDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_NvNavieraDTO())
        End Function
        
        ''' <summary>
        ''' Like most queries here, takes only the usuario and terminal pair and returns
        ''' TrTransportadoraDTO entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarTransportadoras(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TrTransportadoraDTO()
            Dim results() As Object = Me.Invoke("consultarTransportadoras", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_TrTransportadoraDTO())
        End Function
        
        ''' <summary>
        ''' Two-element array in the same order as consultarTransportadoras.
        ''' </summary>
        Public Function BeginconsultarTransportadoras(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarTransportadoras", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarTransportadoras(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TrTransportadoraDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_TrTransportadoraDTO())
        End Function
        
        ''' <summary>
        ''' Returns TcElementosDTO entries. The cast target must agree with the SoapInclude list and
        ''' with the response type, or the cast fails at run time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarElementos(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TcElementosDTO()
            Dim results() As Object = Me.Invoke("consultarElementos", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcElementosDTO())
        End Function
        
        ''' <summary>
        ''' Asynchronous counterpart of consultarElementos.
        ''' </summary>
        Public Function BeginconsultarElementos(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarElementos", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarElementos(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TcElementosDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcElementosDTO())
        End Function
        
        ''' <summary>
        ''' The operation string is consultarDanos while the DTO type is spelled TcDaniosDTO. The
        ''' string must keep matching this method's name, not the type name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarDanos(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TcDaniosDTO()
            Dim results() As Object = Me.Invoke("consultarDanos", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcDaniosDTO())
        End Function
        
        ''' <summary>
        ''' Uses the same consultarDanos string, which must match the blocking method's name.
        ''' </summary>
        Public Function BeginconsultarDanos(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarDanos", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarDanos(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TcDaniosDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcDaniosDTO())
        End Function
        
        ''' <summary>
        ''' Returns TcReparacionDTO entries through the same Invoke-then-cast path.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarReparaciones(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TcReparacionDTO()
            Dim results() As Object = Me.Invoke("consultarReparaciones", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcReparacionDTO())
        End Function
        
        ''' <summary>
        ''' Begin form; its IAsyncResult goes to EndconsultarReparaciones only.
        ''' </summary>
        Public Function BeginconsultarReparaciones(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarReparaciones", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarReparaciones(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TcReparacionDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcReparacionDTO())
        End Function
        
        ''' <summary>
        ''' Returns TcUbicacionDTO entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarUbicaciones(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TcUbicacionDTO()
            Dim results() As Object = Me.Invoke("consultarUbicaciones", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcUbicacionDTO())
        End Function
        
        ''' <summary>
        ''' Any IAsyncResult from another Begin method would be read against this operation's
        ''' metadata, so each Begin must be paired with its own End.
        ''' </summary>
        Public Function BeginconsultarUbicaciones(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarUbicaciones", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarUbicaciones(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TcUbicacionDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_TcUbicacionDTO())
        End Function
        
        ''' <summary>
        ''' Returns CnTipoContenedorDTO entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarTiposContenedor(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_CnTipoContenedorDTO()
            Dim results() As Object = Me.Invoke("consultarTiposContenedor", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_CnTipoContenedorDTO())
        End Function
        
        Public Function BeginconsultarTiposContenedor(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarTiposContenedor", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarTiposContenedor(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_CnTipoContenedorDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_CnTipoContenedorDTO())
        End Function
        
        ''' <summary>
        ''' Returns CnEstadoFisicoDTO entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarEstadosFisicos(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO()
            Dim results() As Object = Me.Invoke("consultarEstadosFisicos", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO())
        End Function
        
        Public Function BeginconsultarEstadosFisicos(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarEstadosFisicos", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarEstadosFisicos(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO())
        End Function
        
        ''' <summary>
        ''' Returns CnMaterialDTO entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarMateriales(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_CnMaterialDTO()
            Dim results() As Object = Me.Invoke("consultarMateriales", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_CnMaterialDTO())
        End Function
        
        Public Function BeginconsultarMateriales(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarMateriales", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarMateriales(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_CnMaterialDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_CnMaterialDTO())
        End Function
        
        ''' <summary>
        ''' Returns PmTipoMovimientoDTO entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarTiposMovimiento(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO()
            Dim results() As Object = Me.Invoke("consultarTiposMovimiento", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO())
        End Function
        
        Public Function BeginconsultarTiposMovimiento(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarTiposMovimiento", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarTiposMovimiento(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO())
        End Function
        
        ''' <summary>
        ''' Returns PmClaseMovimientoDTO entries. This type and PmTipoMovimientoDTO are separate
        ''' classes, so each result must be cast to its own array type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarClasesMovimiento(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO()
            Dim results() As Object = Me.Invoke("consultarClasesMovimiento", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO())
        End Function
        
        Public Function BeginconsultarClasesMovimiento(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarClasesMovimiento", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarClasesMovimiento(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO())
        End Function
        
        ''' <summary>
        ''' Returns a plain String array rather than DTOs. Nothing in this class parses the strings,
        ''' so the caller has to interpret each entry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarDetalleTablaCostos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("consultarDetalleTablaCostos", New Object() {idSucursal, usuario, terminal})
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' idSucursal leads the array here, as in the blocking form.
        ''' </summary>
        Public Function BeginconsultarDetalleTablaCostos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarDetalleTablaCostos", New Object() {idSucursal, usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarDetalleTablaCostos(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Branch-scoped like consultarNavieras: idSucursal is sent first and the result is a
        ''' PmServicioHoraHombreDTO array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarServiciosHoraHombre(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO()
            Dim results() As Object = Me.Invoke("consultarServiciosHoraHombre", New Object() {idSucursal, usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO())
        End Function
        
        ''' <summary>
        ''' Begin form with the same three-element order.
        ''' </summary>
        Public Function BeginconsultarServiciosHoraHombre(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarServiciosHoraHombre", New Object() {idSucursal, usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarServiciosHoraHombre(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO())
        End Function
        
        ''' <summary>
        ''' Returns TrUsersDTO entries. The usuario argument is sent like every other string
        ''' argument and is separate from the returned list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarUsuarios(ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_TrUsersDTO()
            Dim results() As Object = Me.Invoke("consultarUsuarios", New Object() {usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_TrUsersDTO())
        End Function
        
        Public Function BeginconsultarUsuarios(ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarUsuarios", New Object() {usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarUsuarios(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_TrUsersDTO()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_TrUsersDTO())
        End Function
        
        ''' <summary>
        ''' Branch-scoped query that returns strings, not DTOs, so the caller must split or parse
        ''' each entry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarSobrecargos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("consultarSobrecargos", New Object() {idSucursal, usuario, terminal})
            Return CType(results(0),String())
        End Function
        
        Public Function BeginconsultarSobrecargos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarSobrecargos", New Object() {idSucursal, usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarSobrecargos(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Same argument order and result shape as consultarSobrecargos, but a distinct operation
        ''' name. Mixing the two name strings would silently call the other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarDetalleSobrecargos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("consultarDetalleSobrecargos", New Object() {idSucursal, usuario, terminal})
            Return CType(results(0),String())
        End Function
        
        Public Function BeginconsultarDetalleSobrecargos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarDetalleSobrecargos", New Object() {idSucursal, usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarDetalleSobrecargos(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The search key nit goes first, then usuario and terminal. It is a String, so it is sent
        ''' exactly as given; for example, 0081 is sent as the text 0081, not the number 81.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarClientesPorNit(ByVal nit As String, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("consultarClientesPorNit", New Object() {nit, usuario, terminal})
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Three-element array matching consultarClientesPorNit.
        ''' </summary>
        Public Function BeginconsultarClientesPorNit(ByVal nit As String, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarClientesPorNit", New Object() {nit, usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarClientesPorNit(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Same shape as the nit search, with the name text as the first argument. The result is
        ''' again a String array that the caller interprets.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Sincronizacion", ResponseNamespace:="Sincronizacion")>  _
        Public Function consultarClientesPorNombre(ByVal nombre As String, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String()
            Dim results() As Object = Me.Invoke("consultarClientesPorNombre", New Object() {nombre, usuario, terminal})
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Begin form for the name search; the name string stays first.
        ''' </summary>
        Public Function BeginconsultarClientesPorNombre(ByVal nombre As String, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarClientesPorNombre", New Object() {nombre, usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Like every End here, returns only what the request from the paired Begin produced, and
        ''' rethrows that request's failure if there was one.
        ''' </summary>
        Public Function EndconsultarClientesPorNombre(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
    End Class
    
End Namespace
