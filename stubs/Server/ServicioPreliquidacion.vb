' Stand-in for the central server: the operations of the Preliquidacion service (exchange rate, contract or
' reserve of a container, receipt of inspections), computed from datos.xml and the store.
Namespace WRInspeccion

    Public Class Servicio

        ''' <summary>
        ''' The rate of the latest date on or before fecha (yyyy-MM-dd, or any form the invariant
        ''' culture reads); none gives TSD-001.
        ''' </summary>
        Public Function consultarTasa(ByVal fecha As String, ByVal usuario As String, ByVal terminal As String) As Double
            Dim dia As Date
            If Not Date.TryParse(fecha, CultureInfo.InvariantCulture, DateTimeStyles.None, dia) Then Throw Fallo("TSD-001", "fecha no valida " & fecha)
            Dim tasa As XmlNode = Nothing
            For Each n As XmlNode In Nodos("/datos/tasas/tasa")
                If Valor(n, "fecha") <= dia.ToString("yyyy-MM-dd") AndAlso (tasa Is Nothing OrElse Valor(n, "fecha") > Valor(tasa, "fecha")) Then tasa = n
            Next
            If tasa Is Nothing Then Throw Fallo("TSD-001", "no existe TRM para la fecha " & fecha)
            Return Double.Parse(Valor(tasa, "valor"), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' The active contract (tipoInspeccion C) or reserve (R) of cnt = sigla &amp; numero, without
        ''' check digit. A contract belongs to a branch, a reserve to a yard. A container already
        ''' inspected under it (in the store) gives CTC-002.
        ''' </summary>
        Public Function consultarContrato(ByVal cnt As String, ByVal idSucursal As Long, ByVal idPatio As Long, ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_CtContratoDTO
            Dim clave As String = If(cnt, "").Trim().ToUpper()
            Dim activos As New List(Of XmlNode)
            For Each n As XmlNode In Nodos("/datos/contratos/contrato")
                If Valor(n, "cnt") = clave Then activos.Add(n)
            Next
            If activos.Count = 0 Then Throw Fallo("IPC-001", "el contenedor " & clave & " no tiene contrato ni reserva activos")
            Dim c As XmlNode = activos(0)
            Dim reserva As Boolean = Valor(c, "tipoInspeccion") = "R"
            If activos.Count > 1 Then Throw Fallo(If(reserva, "RSV-003", "CTC-003"), "hay mas de un documento activo para " & clave)
            If reserva AndAlso Valor(c, "idPatio") <> idPatio.ToString() Then Throw Fallo("RSV-004", "la reserva es del patio " & Valor(c, "idPatio"))
            If Not reserva AndAlso Valor(c, "idSucursal") <> idSucursal.ToString() Then Throw Fallo("CTC-004", "el contrato es de la sucursal " & Valor(c, "idSucursal"))
            For Each p As XmlNode In Guardados("preliquidacion")
                Dim guia As XmlNode = p.SelectSingleNode("prlqDTO")
                If Contenedor(p) = clave AndAlso guia IsNot Nothing AndAlso (Valor(guia, "numeroContrato") = Valor(c, "contrato") OrElse Valor(guia, "numeroContrato") = Valor(c, "id") OrElse Valor(guia, "idDocumento") = Valor(c, "id")) Then
                    Throw Fallo("CTC-002", "el contenedor " & clave & " ya fue inspeccionado")
                End If
            Next

            Dim o As com_brivivia_econtainer_model_dto_CtContratoDTO = Llenar(Of com_brivivia_econtainer_model_dto_CtContratoDTO)(c)
            o.naviera = Ref(Of com_brivivia_econtainer_model_dto_NvNavieraDTO)(c, "navieras/naviera", "idNaviera")
            o.transportadora = Ref(Of com_brivivia_econtainer_model_dto_TrTransportadoraDTO)(c, "transportadoras/transportadora", "idTransportadora")
            o.tipoMovimiento = Ref(Of com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO)(c, "tiposMovimiento/tipo", "idTipoMovimiento")
            o.claseMovimiento = Ref(Of com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO)(c, "clasesMovimiento/clase", "idClaseMovimiento")
            o.cliente = Ref(Of com_brivivia_econtainer_model_dto_TrClienteDTO)(c, "clientes/cliente", "idCliente")

            Dim cn As XmlNode = Nodos("/datos/contenedores/contenedor[@cnt='" & Valor(c, "cnt") & "']")(0)
            o.contenedor = Llenar(Of com_brivivia_econtainer_model_dto_CnContenedorDTO)(cn)
            o.contenedor.sigla = clave.Substring(0, 4)
            o.contenedor.numero = clave.Substring(4)
            o.contenedor.tipoContenedor = Ref(Of com_brivivia_econtainer_model_dto_CnTipoContenedorDTO)(cn, "tiposContenedor/tipo", "idTipoContenedor")
            o.contenedor.material = Ref(Of com_brivivia_econtainer_model_dto_CnMaterialDTO)(cn, "materiales/material", "idMaterial")

            Dim danios As New List(Of com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO)
            For Each d As XmlNode In c.SelectNodes("dano")
                Dim r As com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO = Llenar(Of com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO)(d)
                r.elemento = Ref(Of com_brivivia_econtainer_model_dto_TcElementosDTO)(d, "elementos/elemento", "codigoElemento")
                r.dano = Ref(Of com_brivivia_econtainer_model_dto_TcDaniosDTO)(d, "danos/dano", "codigoDanio")
                r.reparacion = Ref(Of com_brivivia_econtainer_model_dto_TcReparacionDTO)(d, "reparaciones/reparacion", "codigoReparacion")
                danios.Add(r)
            Next
            o.danios = danios.ToArray()
            Return o
        End Function

        ''' <summary>
        ''' Keeps the inspection in the store. The same container with the same inspection date a
        ''' second time gives PRL-003.
        ''' </summary>
        Public Sub crearPreliquidacion(ByVal prlqDTO As com_brivivia_econtainer_model_dto_IpPreliquidacionDTO, ByVal detallePrlqDTO() As com_brivivia_econtainer_model_dto_IpDetallePreliquidacionDTO, ByVal cntDTO As com_brivivia_econtainer_model_dto_CnContenedorDTO, ByVal usuario As String, ByVal terminal As String)
            If prlqDTO Is Nothing OrElse cntDTO Is Nothing Then Throw New Exception("preliquidacion sin guia o sin contenedor")
            For Each p As XmlNode In Guardados("preliquidacion")
                If Contenedor(p) = (cntDTO.sigla & cntDTO.numero).ToUpper() AndAlso Valor(p.SelectSingleNode("prlqDTO"), "fechaInspeccion") = If(prlqDTO.fechaInspeccion, "") Then
                    Throw Fallo("PRL-003", "ya existe una preliquidacion de " & cntDTO.sigla & cntDTO.numero & " del " & prlqDTO.fechaInspeccion)
                End If
            Next
            Guardar("preliquidacion", "usuario", usuario, "terminal", terminal, "prlqDTO", prlqDTO, "detallePrlqDTO", detallePrlqDTO, "cntDTO", cntDTO)
        End Sub

        Private Function Contenedor(ByVal preliquidacion As XmlNode) As String
            Dim cn As XmlNode = preliquidacion.SelectSingleNode("cntDTO")
            Return If(cn Is Nothing, "", (Valor(cn, "sigla") & Valor(cn, "numero")).ToUpper())
        End Function

    End Class

End Namespace
