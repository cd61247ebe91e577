' Client for a remote SOAP preliquidation service, together with the data classes the XML
' serializer maps to the service's SOAP-encoded types. Preliquidacion inherits
' SoapHttpClientProtocol, and each remote operation gets a blocking method and a Begin/End pair
' that share one set of wire metadata. Every call packs its arguments into an object array in
' declared order and reads any result from the first slot of the response array. A caller reads a
' rate and a contract, then sends a preliquidation header, its detail lines and the container
' together to create a record. The DTOs are plain public fields and nest each other, so a contract
' response carries carrier, container, transporter, movement, client and detail-line objects in
' one message.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WRInspeccion
    
    ''' <summary>
    ''' SoapInclude registers the detail-line type with the serializer so that arrays of it can be
    ''' written and read as SOAP-encoded XML. WebServiceBinding names the binding these operations
    ''' belong to, and DesignerCategory "code" makes Visual Studio open the file as code rather than
    ''' in the component designer.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO)),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PreliquidacionBinding", [Namespace]:="http://appserver-bd.example:7777/AppServices/Preliquidacion?WSDL"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Preliquidacion
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each call goes to the Url property, so a caller that needs another endpoint must
        ''' reassign Url after construction and before invoking any operation.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://appserver.example:7777/AppServices/Preliquidacion"
        End Sub
        
        ''' <summary>
        ''' RPC-style SOAP encoding is used with an empty SOAPAction header, and the request and
        ''' response wrappers are both placed in the "Preliquidacion" namespace. The SoapElement on
        ''' the return type makes the serializer read the result from an element named "return".
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Preliquidacion", ResponseNamespace:="Preliquidacion")>  _
        Public Function consultarTasa(ByVal fecha As String, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Double
            ' Invoke finds this method's attributes through the name string, so the string must
            ' stay identical to the method name if either is renamed. The call blocks until the
            ' response arrives, and a SOAP fault surfaces as a SoapException before the cast runs.
            Dim results() As Object = Me.Invoke("consultarTasa", New Object() {fecha, usuario, terminal})
            ' Slot 0 of the response array holds the deserialized return element. Any out
            ' parameters would follow it, and this operation has none.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The call starts without blocking. Because the name string is "consultarTasa", it reuses
        ''' the SOAP metadata declared on the synchronous method, and the callback runs when the
        ''' response arrives with asyncState available through IAsyncResult.AsyncState.
        ''' </summary>
        Public Function BeginconsultarTasa(ByVal fecha As String, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarTasa", New Object() {fecha, usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass only the IAsyncResult returned by BeginconsultarTasa. The call blocks if the
        ''' response is still pending, and a service fault is thrown here rather than in Begin.
        ''' </summary>
        Public Function EndconsultarTasa(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The contract is looked up by a string together with numeric branch and yard ids. The
        ''' whole nested contract graph comes back in one response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Preliquidacion", ResponseNamespace:="Preliquidacion")>  _
        Public Function consultarContrato(ByVal cnt As String, ByVal idSucursal As Long, ByVal idPatio As Long, ByVal usuario As String, ByVal terminal As String) As <System.Xml.Serialization.SoapElementAttribute("return")> com_brivivia_econtainer_model_dto_CtContratoDTO
            ' Argument order must match the parameter order of the method named by the string,
            ' because the serializer pairs array slots with parameters by position.
            Dim results() As Object = Me.Invoke("consultarContrato", New Object() {cnt, idSucursal, idPatio, usuario, terminal})
            Return CType(results(0),com_brivivia_econtainer_model_dto_CtContratoDTO)
        End Function
        
        ''' <summary>
        ''' This shares the wire format of consultarContrato through the name string. The result is
        ''' read with EndconsultarContrato.
        ''' </summary>
        Public Function BeginconsultarContrato(ByVal cnt As String, ByVal idSucursal As Long, ByVal idPatio As Long, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("consultarContrato", New Object() {cnt, idSucursal, idPatio, usuario, terminal}, callback, asyncState)
        End Function
        
        Public Function EndconsultarContrato(ByVal asyncResult As System.IAsyncResult) As com_brivivia_econtainer_model_dto_CtContratoDTO
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),com_brivivia_econtainer_model_dto_CtContratoDTO)
        End Function
        
        ''' <summary>
        ''' There is no return value, so success is signalled only by the absence of an exception.
        ''' The header, the detail array and the container are sent in a single request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="Preliquidacion", ResponseNamespace:="Preliquidacion")>  _
        Public Sub crearPreliquidacion(ByVal prlqDTO As com_brivivia_econtainer_model_dto_IpPreliquidacionDTO, ByVal detallePrlqDTO() As com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO, ByVal cntDTO As com_brivivia_econtainer_model_dto_CnContenedorDTO, ByVal usuario As String, ByVal terminal As String)
            ' The detail array is written as a SOAP-encoded array, which depends on the
            ' SoapInclude for its element type on the class.
            Me.Invoke("crearPreliquidacion", New Object() {prlqDTO, detallePrlqDTO, cntDTO, usuario, terminal})
        End Sub
        
        Public Function BegincrearPreliquidacion(ByVal prlqDTO As com_brivivia_econtainer_model_dto_IpPreliquidacionDTO, ByVal detallePrlqDTO() As com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO, ByVal cntDTO As com_brivivia_econtainer_model_dto_CnContenedorDTO, ByVal usuario As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("crearPreliquidacion", New Object() {prlqDTO, detallePrlqDTO, cntDTO, usuario, terminal}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' This completes the call and rethrows any fault. It produces no result.
        ''' </summary>
        Public Sub EndcrearPreliquidacion(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the contract returned by consultarContrato. Nested references that are missing from
    ''' the response stay Nothing, so callers should check them before dereferencing.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_CtContratoDTO
        
        Public blContrato As String
        
        Public naviera As com_brivivia_econtainer_model_dto_NvNavieraDTO
        
        Public contenedor As com_brivivia_econtainer_model_dto_CnContenedorDTO
        
        Public id As String
        
        Public transportadora As com_brivivia_econtainer_model_dto_TrTransportadoraDTO
        
        Public cedulaConductor As String
        
        Public nombreConductor As String
        
        Public placa As String
        
        Public tipoInspeccion As String
        
        Public tipoMovimiento As com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO
        
        Public claseMovimiento As com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO
        
        Public cliente As com_brivivia_econtainer_model_dto_TrClienteDTO
        
        ''' <summary>
        ''' These are the same detail-line objects that crearPreliquidacion accepts, so a contract's
        ''' existing damage lines can be passed back unchanged.
        ''' </summary>
        Public danios() As com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO
        
        Public contrato As String
    End Class
    
    ''' <summary>
    ''' The carrier appears nested inside a contract. Unset Long fields deserialize as 0.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_NvNavieraDTO
        
        Public idNaviera As Long
        
        Public nombre As String
        
        Public idTabla As Long
    End Class
    
    ''' <summary>
    ''' This is the preliquidation header sent to crearPreliquidacion. It refers to related entities
    ''' by numeric ids instead of nesting their objects, so ids taken from a contract response must
    ''' be copied in by hand. Long and Double fields cannot be Nothing, which means an unset id or
    ''' amount is sent as 0 rather than left out.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_IpPreliquidacionDTO
        
        Public numeroContrato As String
        
        Public bl As String
        
        Public idSucursal As Long
        
        Public idPatio As Long
        
        Public idNaviera As Long
        
        Public idTransportadora As Long
        
        Public cedulaConductor As String
        
        Public nombreConductor As String
        
        Public placa As String
        
        Public fullEmpty As String
        
        Public idTipoMovimiento As Long
        
        Public idClaseMovimiento As Long
        
        ''' <summary>
        ''' Dates travel as plain strings, and nothing in this class checks their format.
        ''' </summary>
        Public fechaInspeccion As String
        
        Public inspector As String
        
        Public idEstadoFisico As Long
        
        Public oxidacion As String
        
        Public precinto As String
        
        ''' <summary>
        ''' The rate and every monetary amount are Double. Totals are not computed here, so the
        ''' caller must fill the subtotal, tax and total fields consistently before sending.
        ''' </summary>
        Public tasa As Double
        
        Public tiempoTotalHorasHombre As Double
        
        Public valorTotalHorasHombre As Double
        
        Public valorTotalMaterial As Double
        
        Public valorSubtotal As Double
        
        Public valorIva As Double
        
        Public valorTotal As Double
        
        Public tipoInspeccion As String
        
        Public terminal As String
        
        Public idCliente As Long
        
        Public usuario As String
        
        Public bateria As String
        
        Public fecha As String
        
        Public idDocumento As Long
    End Class
    
    ''' <summary>
    ''' This pairs a repair code with its name, for use inside a detail line.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_TcReparacionDTO
        
        Public codigoReparacion As String
        
        Public nombre As String
    End Class
    
    ''' <summary>
    ''' This pairs a damage code with its name, for use inside a detail line.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_TcDaniosDTO
        
        Public codigoDanio As String
        
        Public nombre As String
    End Class
    
    ''' <summary>
    ''' This pairs a container element code with its name, for use inside a detail line.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_TcElementosDTO
        
        Public codigoElemento As String
        
        Public nombre As String
    End Class
    
    ''' <summary>
    ''' Each detail line describes one damage: which element, what damage, what repair and where. It
    ''' also carries the line's labour time and cost figures, which are sent as given without any
    ''' recalculation.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO
        
        Public elemento As com_brivivia_econtainer_model_dto_TcElementosDTO
        
        Public dano As com_brivivia_econtainer_model_dto_TcDaniosDTO
        
        Public reparacion As com_brivivia_econtainer_model_dto_TcReparacionDTO
        
        Public ubicacion As String
        
        ''' <summary>
        ''' The dimensions are Integer, so fractional measurements cannot be sent in these fields.
        ''' </summary>
        Public dimSuperior As Integer
        
        Public dimInferior As Integer
        
        Public tiempoHoraHombre As Double
        
        Public valorHoraHombre As Double
        
        Public valorMaterial As Double
        
        Public valorReparacion As Double
        
        Public cargo As String
        
        Public algoritmo As Integer
        
        Public sobrecargo As Double
    End Class
    
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_TrClienteDTO
        
        Public idCliente As Long
        
        Public nombre As String
    End Class
    
    ''' <summary>
    ''' The class of movement carries the id of its movement type, which links it back to
    ''' PmTipoMovimientoDTO.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO
        
        Public idClaseMovimiento As Long
        
        Public nombre As String
        
        Public idTipoMovimiento As Long
    End Class
    
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO
        
        Public idTipoMovimiento As Long
        
        Public nombre As String
    End Class
    
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_TrTransportadoraDTO
        
        Public idTransportadora As Long
        
        Public nombre As String
    End Class
    
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_CnMaterialDTO
        
        Public idMaterial As Long
        
        Public nombre As String
    End Class
    
    ''' <summary>
    ''' The container type holds a name and a numeric size. It is nested inside CnContenedorDTO.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_CnTipoContenedorDTO
        
        Public idTipoContenedor As Long
        
        Public nombre As String
        
        Public tamanio As Long
    End Class
    
    ''' <summary>
    ''' The container is identified by three separate string parts plus nested type and material
    ''' objects. It is sent as its own argument to crearPreliquidacion and is also nested inside a
    ''' contract.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/IPreliquidacion.xsd"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class com_brivivia_econtainer_model_dto_CnContenedorDTO
        
        Public sigla As String
        
        Public numero As String
        
        Public digito As String
        
        Public tipoContenedor As com_brivivia_econtainer_model_dto_CnTipoContenedorDTO
        
        Public material As com_brivivia_econtainer_model_dto_CnMaterialDTO
        
        Public fechaFabricacion As String
        
        ''' <summary>
        ''' The weights are Integer, and an unset value is sent as 0.
        ''' </summary>
        Public maxWeight As Integer
        
        Public tare As Integer
    End Class
    
End Namespace
