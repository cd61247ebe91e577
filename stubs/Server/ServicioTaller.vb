' Stand-in for the central server: the operations of the Taller (repair workshop) service. Guides come from
' datos.xml; entries (ingreso) and withdrawals (retiro) are kept in the store.
Namespace WRTaller

    Public Class Servicio

        ''' <summary>
        ''' Guides of the yard and shipping line whose container has not been entered yet.
        ''' </summary>
        Public Function listaCntAutorizadosPorNaviera(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_CntAutorizadoDTO()
            Dim l As New List(Of com_brivivia_econtainer_model_dto_CntAutorizadoDTO)
            For Each g As XmlNode In Nodos(Guias(idPatio, idNaviera))
                If Ingreso("idGuia", Valor(g, "idGuia"), False) Is Nothing Then l.Add(Llenar(Of com_brivivia_econtainer_model_dto_CntAutorizadoDTO)(g))
            Next
            Return l.ToArray()
        End Function

        Public Function consultaGuiaTallerPorNaviera(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long) As com_brivivia_econtainer_model_dto_CntAutorizadoDTO
            Dim g As XmlNode = Guia(idPatio, idNaviera, idGuia)
            If Ingreso("idGuia", idGuia.ToString(), False) IsNot Nothing Then Throw Fallo("TLL-004", "la guia " & idGuia & " ya no tiene saldo")
            Return Llenar(Of com_brivivia_econtainer_model_dto_CntAutorizadoDTO)(g)
        End Function

        ''' <summary>
        ''' Enters the guide's container: it gets the next idTaller. A guide without damages gives
        ''' TLL-002, one already entered EXT-012.
        ''' </summary>
        Public Sub ingresarContenedorTaller(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String)
            Dim g As XmlNode = Guia(idPatio, idNaviera, idGuia)
            If Ingreso("idGuia", idGuia.ToString(), False) IsNot Nothing Then Throw Fallo("EXT-012", "el contenedor " & Valor(g, "cnt") & " ya fue ingresado a taller")
            If g.SelectNodes("dano").Count = 0 Then Throw Fallo("TLL-002", "el contenedor " & Valor(g, "cnt") & " no tiene danos")
            Guardar("ingreso", "idTaller", Guardados("ingreso").Count + 1, "idGuia", idGuia, "idPatio", idPatio, "idNaviera", idNaviera, "cnt", Valor(g, "cnt"), "fecha", fecha, "usuario", usuario, "terminal", terminal)
        End Sub

        ''' <summary>
        ''' The container now in the workshop of the yard (which must be of the branch); TLL-001 if
        ''' it is not there.
        ''' </summary>
        Public Function consultaContenedorTaller(ByVal idSucursal As Long, ByVal idPatio As Long, ByVal contenedor As String) As com_brivivia_econtainer_model_dto_TlTallerDTO
            Dim i As XmlNode = Ingreso("cnt", If(contenedor, "").Trim().ToUpper(), True)
            If i Is Nothing OrElse Valor(i, "idPatio") <> idPatio.ToString() OrElse Nodos("/datos/patios/patio[@idPatio=" & idPatio & " and @idSucursal=" & idSucursal & "]").Count = 0 Then
                Throw Fallo("TLL-001", "el contenedor " & contenedor & " no se encuentra en taller")
            End If
            Dim g As XmlNode = Nodos("/datos/guiasTaller/guia[@idGuia=" & Valor(i, "idGuia") & "]")(0)
            Dim o As New com_brivivia_econtainer_model_dto_TlTallerDTO
            o.id = CLng(Valor(i, "idTaller"))
            o.contenedor = Valor(i, "cnt")
            o.fechaIngreso = Valor(i, "fecha")
            o.naviera = Ref(Of com_brivivia_econtainer_model_dto_NvNavieraDTO)(i, "navieras/naviera", "idNaviera")
            o.estadoInicial = Ref(Of com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO)(g, "estadosFisicos/estado", "idEstadoFisico")
            Return o
        End Function

        ''' <summary>
        ''' The damages of the guide entered under idTaller.
        ''' </summary>
        Public Function consultarDetalleTaller(ByVal idTaller As Long) As com_brivivia_econtainer_model_dto_TlDetalleTallerDTO()
            Dim i As XmlNode = Ingreso("idTaller", idTaller.ToString(), False)
            If i Is Nothing Then Throw Fallo("TLL-001", "no existe el ingreso a taller " & idTaller)
            Dim l As New List(Of com_brivivia_econtainer_model_dto_TlDetalleTallerDTO)
            For Each d As XmlNode In Nodos("/datos/guiasTaller/guia[@idGuia=" & Valor(i, "idGuia") & "]/dano")
                Dim r As com_brivivia_econtainer_model_dto_TlDetalleTallerDTO = Llenar(Of com_brivivia_econtainer_model_dto_TlDetalleTallerDTO)(d)
                r.elemento = Ref(Of com_brivivia_econtainer_model_dto_TcElementosDTO)(d, "elementos/elemento", "codigoElemento")
                r.dano = Ref(Of com_brivivia_econtainer_model_dto_TcDaniosDTO)(d, "danos/dano", "codigoDanio")
                r.reparacion = Ref(Of com_brivivia_econtainer_model_dto_TcReparacionDTO)(d, "reparaciones/reparacion", "codigoReparacion")
                l.Add(r)
            Next
            Return l.ToArray()
        End Function

        Public Sub retirarContenedorTaller(ByVal idPatio As Long, ByVal taller As com_brivivia_econtainer_model_dto_TlTallerDTO, ByVal fecha As String, ByVal usuario As String, ByVal terminal As String)
            Dim i As XmlNode = If(taller Is Nothing, Nothing, Ingreso("idTaller", taller.id.ToString(), True))
            If i Is Nothing OrElse Valor(i, "idPatio") <> idPatio.ToString() Then Throw Fallo("TLL-001", "el contenedor no se encuentra en taller")
            Guardar("retiro", "idTaller", taller.id, "idPatio", idPatio, "fecha", fecha, "usuario", usuario, "terminal", terminal, "taller", taller)
        End Sub

        Private Function Guias(ByVal idPatio As Long, ByVal idNaviera As Long) As String
            Return "/datos/guiasTaller/guia[@idPatio=" & idPatio & " and @idNaviera=" & idNaviera & "]"
        End Function

        Private Function Guia(ByVal idPatio As Long, ByVal idNaviera As Long, ByVal idGuia As Long) As XmlNode
            Dim l As XmlNodeList = Nodos(Guias(idPatio, idNaviera) & "[@idGuia=" & idGuia & "]")
            If l.Count = 0 Then Throw Fallo("TLL-004", "la guia " & idGuia & " no existe para el patio " & idPatio & " y la naviera " & idNaviera)
            Return l(0)
        End Function

        ''' <summary>
        ''' The entry in the store whose attribute equals buscado; with enTaller, only one not withdrawn.
        ''' </summary>
        Private Function Ingreso(ByVal atributo As String, ByVal buscado As String, ByVal enTaller As Boolean) As XmlNode
            For Each i As XmlNode In Guardados("ingreso")
                If Valor(i, atributo) = buscado AndAlso Not (enTaller AndAlso almacen.SelectNodes("/almacen/retiro[@idTaller=" & Valor(i, "idTaller") & "]").Count > 0) Then Return i
            Next
            Return Nothing
        End Function

    End Class

End Namespace
