' Stand-in for the central server: the operations of the Sincronizacion service, computed from datos.xml.
Namespace WRSincronizacion

    Public Class Servicio

        Public Function consultarFecha(ByVal usuario As String, ByVal terminal As String) As String
            Return DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Public Sub enviarMensaje(ByVal subject As String, ByVal message As String, ByVal usuario As String, ByVal terminal As String)
            Guardar("mensaje", "subject", subject, "message", message, "usuario", usuario, "terminal", terminal)
        End Sub

        ''' <summary>
        ''' The password is not kept.
        ''' </summary>
        Public Sub sendGmailMessage(ByVal _subject As String, ByVal _message As String, ByVal _user As String, ByVal _pwd As String, ByVal _to() As String)
            Guardar("correo", "subject", _subject, "message", _message, "user", _user, "to", If(_to Is Nothing, "", String.Join(",", _to)))
        End Sub

        Public Function consultarSucursales(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_PmSucursalDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_PmSucursalDTO)("/datos/sucursales/sucursal")
        End Function

        Public Function consultarPatios(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_PmPatiosDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_PmPatiosDTO)("/datos/patios/patio")
        End Function

        Public Function consultarNavieras(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_NvNavieraDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_NvNavieraDTO)(Navieras(idSucursal))
        End Function

        Public Function consultarTransportadoras(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_TrTransportadoraDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_TrTransportadoraDTO)("/datos/transportadoras/transportadora")
        End Function

        Public Function consultarElementos(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_TcElementosDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_TcElementosDTO)("/datos/elementos/elemento")
        End Function

        Public Function consultarDanos(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_TcDaniosDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_TcDaniosDTO)("/datos/danos/dano")
        End Function

        Public Function consultarReparaciones(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_TcReparacionDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_TcReparacionDTO)("/datos/reparaciones/reparacion")
        End Function

        ''' <summary>
        ''' One row per location listed in the ubicaciones attribute of each element.
        ''' </summary>
        Public Function consultarUbicaciones(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_TcUbicacionDTO()
            Dim l As New List(Of com_brivivia_econtainer_model_dto_TcUbicacionDTO)
            For Each e As XmlNode In Nodos("/datos/elementos/elemento")
                For Each u As String In Valor(e, "ubicaciones").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    l.Add(New com_brivivia_econtainer_model_dto_TcUbicacionDTO With {.codigoUbicacion = u, .codigoElemento = Valor(e, "codigoElemento")})
                Next
            Next
            Return l.ToArray()
        End Function

        Public Function consultarTiposContenedor(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_CnTipoContenedorDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_CnTipoContenedorDTO)("/datos/tiposContenedor/tipo")
        End Function

        Public Function consultarEstadosFisicos(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO)("/datos/estadosFisicos/estado")
        End Function

        Public Function consultarMateriales(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_CnMaterialDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_CnMaterialDTO)("/datos/materiales/material")
        End Function

        Public Function consultarTiposMovimiento(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO)("/datos/tiposMovimiento/tipo")
        End Function

        Public Function consultarClasesMovimiento(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO)("/datos/clasesMovimiento/clase")
        End Function

        ''' <summary>
        ''' The rows of the cost tables of the shipping lines that serve the branch.
        ''' </summary>
        Public Function consultarDetalleTablaCostos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As String()
            Dim tablas As New List(Of String)
            For Each n As XmlNode In Nodos(Navieras(idSucursal))
                tablas.Add(Valor(n, "idTabla"))
            Next
            Dim l As New List(Of String)
            For Each f As XmlNode In Nodos("/datos/tablaCostos/fila")
                If tablas.Contains(f.InnerText.Split("|"c)(0)) Then l.Add(f.InnerText)
            Next
            Return l.ToArray()
        End Function

        Public Function consultarServiciosHoraHombre(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO()
            Return Lista(Of com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO)("/datos/serviciosHoraHombre/servicio[@idSucursal=" & idSucursal & "]")
        End Function

        ''' <summary>
        ''' One row per user and branch listed in its sucursales attribute.
        ''' </summary>
        Public Function consultarUsuarios(ByVal usuario As String, ByVal terminal As String) As com_brivivia_econtainer_model_dto_TrUsersDTO()
            Dim l As New List(Of com_brivivia_econtainer_model_dto_TrUsersDTO)
            For Each n As XmlNode In Nodos("/datos/usuarios/usuario")
                For Each s As String In Valor(n, "sucursales").Split(" "c)
                    Dim u As com_brivivia_econtainer_model_dto_TrUsersDTO = Llenar(Of com_brivivia_econtainer_model_dto_TrUsersDTO)(n)
                    u.idSucursal = CLng(s)
                    l.Add(u)
                Next
            Next
            Return l.ToArray()
        End Function

        ''' <summary>
        ''' Headers of the branch: id|idNaviera|idSucursal|fechaInicial|fechaFinal|tipo|porcentaje.
        ''' </summary>
        Public Function consultarSobrecargos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As String()
            Dim l As New List(Of String)
            For Each n As XmlNode In Nodos(Sobrecargos(idSucursal))
                l.Add(String.Join("|", Valor(n, "id"), Valor(n, "idNaviera"), Valor(n, "idSucursal"), Valor(n, "fechaInicial"), Valor(n, "fechaFinal"), Valor(n, "tipo"), Valor(n, "porcentaje")))
            Next
            Return l.ToArray()
        End Function

        ''' <summary>
        ''' Detail lines of the branch's headers: ids|codElemento|codDanio|codReparacion|tamanio|tipo|valor|moneda;
        ''' a line equal under several headers is sent once with their ids comma-separated.
        ''' </summary>
        Public Function consultarDetalleSobrecargos(ByVal idSucursal As Long, ByVal usuario As String, ByVal terminal As String) As String()
            Dim lineas As New List(Of String)
            Dim ids As New Dictionary(Of String, List(Of String))
            For Each n As XmlNode In Nodos(Sobrecargos(idSucursal))
                For Each d As XmlNode In n.SelectNodes("detalle")
                    Dim moneda As String = If(Valor(d, "moneda") = "", "NULL", "'" & Valor(d, "moneda") & "'")
                    Dim resto As String = String.Join("|", Valor(d, "codElemento"), Valor(d, "codDanio"), Valor(d, "codReparacion"), Valor(d, "tamanio"), Valor(d, "tipo"), Valor(d, "valor"), moneda)
                    If Not ids.ContainsKey(resto) Then
                        ids.Add(resto, New List(Of String))
                        lineas.Add(resto)
                    End If
                    ids(resto).Add(Valor(n, "id"))
                Next
            Next
            Return lineas.ConvertAll(Function(r) String.Join(",", ids(r).ToArray()) & "|" & r).ToArray()
        End Function

        ''' <summary>
        ''' Clients whose NIT contains the given text: "id|nombre".
        ''' </summary>
        Public Function consultarClientesPorNit(ByVal nit As String, ByVal usuario As String, ByVal terminal As String) As String()
            Return Clientes("nit", nit)
        End Function

        ''' <summary>
        ''' Clients whose name contains the given text, in any letter case: "id|nombre".
        ''' </summary>
        Public Function consultarClientesPorNombre(ByVal nombre As String, ByVal usuario As String, ByVal terminal As String) As String()
            Return Clientes("nombre", nombre)
        End Function

        Private Function Clientes(ByVal campo As String, ByVal texto As String) As String()
            Dim l As New List(Of String)
            For Each n As XmlNode In Nodos("/datos/clientes/cliente")
                If Valor(n, campo).IndexOf(If(texto, ""), StringComparison.OrdinalIgnoreCase) >= 0 Then l.Add(Valor(n, "idCliente") & "|" & Valor(n, "nombre"))
            Next
            Return l.ToArray()
        End Function

        Private Function Navieras(ByVal idSucursal As Long) As String
            Return "/datos/navieras/naviera[contains(concat(' ', @sucursales, ' '), ' " & idSucursal & " ')]"
        End Function

        Private Function Sobrecargos(ByVal idSucursal As Long) As String
            Return "/datos/sobrecargos/sobrecargo[@idSucursal=" & idSucursal & "]"
        End Function

    End Class

End Namespace
