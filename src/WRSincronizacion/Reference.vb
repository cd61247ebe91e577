' Data classes for the synchronization SOAP service, each holding only public fields that the XML
' serializer reads and writes by field name under one shared SOAP type namespace. They carry
' branches, users, hourly service rates, movement classes and types, materials, physical states,
' container types, locations, repairs, damages, elements, carriers, shipping lines and yards.
' Records refer to one another only through repeated key fields such as idSucursal,
' idTipoMovimiento or codigoElemento, never through object references, so the code holding the
' lists must resolve any relation. No class has a constructor or validation, and a field missing
' from a reply keeps its default: 0 for Long and Nothing for String.
Namespace WRSincronizacion

    ''' <summary>
    ''' The serializer uses member names as element names, so renaming or retyping a field in any of
    ''' these classes changes the expected wire format and stops it matching the service.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_PmSucursalDTO
        Public idSucursal As Long
        Public nombre As String
    End Class

    ''' <summary>
    ''' idSucursal ties a user to a branch only by the same key value that PmSucursalDTO carries,
    ''' and role is an unchecked string.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_TrUsersDTO
        Public usuario As String
        Public nombre As String
        Public password As String
        Public role As String
        Public idSucursal As Long
    End Class

    ''' <summary>
    ''' valorServicio is a Double whose currency is given only by codigoDivisa, so the two must be
    ''' read together. Each rate record also carries idSucursal and idNaviera.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO
        Public idSucursal As Long
        Public idNaviera As Long
        Public valorServicio As Double
        Public codigoDivisa As String
    End Class

    ''' <summary>
    ''' A movement class links to a PmTipoMovimientoDTO only through a matching idTipoMovimiento
    ''' value, and nothing here checks that such a type exists.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO
        Public idClaseMovimiento As Long
        Public nombre As String
        Public idTipoMovimiento As Long
    End Class

    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO
        Public idTipoMovimiento As Long
        Public nombre As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_CnMaterialDTO
        Public idMaterial As Long
        Public nombre As String
    End Class

    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO
        Public idEstadoFisico As Long
        Public nombre As String
    End Class

    ''' <summary>
    ''' tamanio is a Long, and the code states no unit for it.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_CnTipoContenedorDTO
        Public idTipoContenedor As Long
        Public nombre As String
        Public tamanio As Long
    End Class

    ''' <summary>
    ''' codigoElemento holds the same kind of code as the field of that name in TcElementosDTO, so
    ''' locations relate to elements by string equality.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_TcUbicacionDTO
        Public codigoUbicacion As String
        Public codigoElemento As String
    End Class

    ''' <summary>
    ''' TcReparacionDTO, TcDaniosDTO, TcElementosDTO, CnEstadoFisicoDTO and NvNavieraDTO share names
    ''' and fields with classes in WRTaller, but they are distinct types bound to a different SOAP
    ''' type namespace. ConexionSql imports both namespaces, so any code there must qualify these
    ''' names to avoid ambiguity.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_TcReparacionDTO
        Public codigoReparacion As String
        Public nombre As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_TcDaniosDTO
        Public codigoDanio As String
        Public nombre As String
    End Class

    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd")> _
    Public Class com_brivivia_econtainer_model_dto_TcElementosDTO
        Public codigoElemento As String
        Public nombre As String
    End Class

    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd")> _
    Public Class com_brivivia_econtainer_model_dto_TrTransportadoraDTO
        Public idTransportadora As Long
        Public nombre As String
    End Class

    ''' <summary>
    ''' idTabla is carried exactly as received, with no meaning attached in this code.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class com_brivivia_econtainer_model_dto_NvNavieraDTO
        Public idNaviera As Long
        Public nombre As String
        Public idTabla As Long
    End Class

    ''' <summary>
    ''' tipo is a free string, and idSucursal links the yard to a branch record by key value only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://com.brivivia.econtainer.model.web/ISincronizacion.xsd"), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class com_brivivia_econtainer_model_dto_PmPatiosDTO
        Public idPatio As Long
        Public nombre As String
        Public idSucursal As Long
        Public tipo As String
    End Class

End Namespace
