' Stand-in for the central server: reads and writes SOAP 1.1 RPC/encoded envelopes with the mappings the
' program's proxies use (SoapRpcMethod namespaces, "return" element, SoapType namespaces of the DTOs).
Public Class Soap

    Private Const NsEnvelope As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const NsEncoding As String = "http://schemas.xmlsoap.org/soap/encoding/"

    Private Class Operacion
        Public entrada, salida As Integer
        Public metodo As MethodInfo
        Public servicio As Object
        Public lectura, escritura As XmlSerializer
    End Class

    Private operaciones As New Dictionary(Of String, Operacion)
    Private mapeos As New List(Of XmlMapping)

    ''' <summary>
    ''' Every operation of the proxy class is answered by the method of the same name of servicio,
    ''' which takes the same arguments.
    ''' </summary>
    Public Sub Registrar(ByVal nombre As String, ByVal proxy As Type, ByVal servicio As Object)
        Dim binding As WebServiceBindingAttribute = CType(Attribute.GetCustomAttribute(proxy, GetType(WebServiceBindingAttribute)), WebServiceBindingAttribute)
        Dim importer As New SoapReflectionImporter(binding.Namespace & "/encodedTypes")
        importer.IncludeTypes(proxy)
        For Each m As MethodInfo In proxy.GetMethods()
            Dim rpc As SoapRpcMethodAttribute = CType(Attribute.GetCustomAttribute(m, GetType(SoapRpcMethodAttribute)), SoapRpcMethodAttribute)
            If rpc Is Nothing Then Continue For
            Dim entrada As New List(Of XmlReflectionMember)
            For Each p As ParameterInfo In m.GetParameters()
                entrada.Add(New XmlReflectionMember With {.MemberName = p.Name, .MemberType = p.ParameterType, .SoapAttributes = New SoapAttributes(p)})
            Next
            Dim salida As New List(Of XmlReflectionMember)
            If m.ReturnType IsNot GetType(System.Void) Then
                salida.Add(New XmlReflectionMember With {.MemberName = m.Name & "Result", .MemberType = m.ReturnType, .SoapAttributes = New SoapAttributes(m.ReturnTypeCustomAttributes)})
            End If
            Dim op As New Operacion With {.metodo = servicio.GetType().GetMethod(m.Name), .servicio = servicio, .entrada = mapeos.Count, .salida = mapeos.Count + 1}
            mapeos.Add(importer.ImportMembersMapping(m.Name, rpc.RequestNamespace, entrada.ToArray(), True, True, False, XmlMappingAccess.Read))
            mapeos.Add(importer.ImportMembersMapping(m.Name & "Response", rpc.ResponseNamespace, salida.ToArray(), True, True, False, XmlMappingAccess.Write))
            ' One compilation holds every mapping; each needs its own key there.
            mapeos(op.entrada).SetKey(nombre & "." & m.Name)
            mapeos(op.salida).SetKey(nombre & "." & m.Name & "Response")
            operaciones.Add(nombre & "/" & m.Name, op)
        Next
    End Sub

    ''' <summary>
    ''' Builds every serializer at once (one compilation) before the port is opened.
    ''' </summary>
    Public Sub Preparar()
        Dim serializadores() As XmlSerializer = XmlSerializer.FromMappings(mapeos.ToArray())
        For Each op As Operacion In operaciones.Values
            op.lectura = serializadores(op.entrada)
            op.escritura = serializadores(op.salida)
        Next
    End Sub

    ''' <summary>
    ''' Answers one envelope. An exception of the operation becomes a SOAP fault (HTTP 500) whose
    ''' faultstring is the exception's message, which carries the code the program maps.
    ''' </summary>
    Public Function Procesar(ByVal servicio As String, ByVal cuerpo() As Byte, ByRef estado As String) As Byte()
        Dim codigo As String = "soap:Client"
        Try
            Dim lector As New XmlTextReader(New MemoryStream(cuerpo))
            lector.MoveToContent()
            ' An Envelope in another namespace makes this read throw, and the fault carries
            ' soap:Client in this stub, unlike SOAP 1.1, under which the faultcode for a wrong
            ' Envelope namespace is VersionMismatch.
            lector.ReadStartElement("Envelope", NsEnvelope)
            lector.MoveToContent()
            ' Each Header is skipped without being read, so a header marked mustUnderstand draws
            ' no fault in this stub, unlike SOAP 1.1, under which a server must answer a
            ' MustUnderstand fault for a mandatory header it does not understand.
            If lector.IsStartElement("Header", NsEnvelope) Then lector.Skip() : lector.MoveToContent()
            lector.ReadStartElement("Body", NsEnvelope)
            lector.MoveToContent()
            Dim op As Operacion = Nothing
            If Not operaciones.TryGetValue(servicio & "/" & lector.LocalName, op) Then
                Throw New Exception("Operacion desconocida: " & servicio & "/" & lector.LocalName)
            End If
            Dim argumentos() As Object = CType(op.lectura.Deserialize(lector, NsEncoding), Object())
            Console.WriteLine("  {0}.{1}({2})", servicio, op.metodo.Name, String.Join(", ", Array.ConvertAll(argumentos, Function(a) If(a Is Nothing, "Nothing", a.ToString()))))

            codigo = "soap:Server"
            Dim resultado As Object = op.metodo.Invoke(op.servicio, argumentos)
            Dim valores() As Object = If(op.metodo.ReturnType Is GetType(System.Void), New Object() {}, New Object() {resultado})
            Return Sobre(Sub(w) op.escritura.Serialize(w, valores, Nothing, NsEncoding))
        Catch ex As Exception
            If TypeOf ex Is TargetInvocationException Then ex = ex.InnerException
            Console.WriteLine("  fault: " & ex.Message)
            estado = "500 Internal Server Error"
            Return Sobre(Sub(w)
                             w.WriteStartElement("soap", "Fault", NsEnvelope)
                             w.WriteElementString("faultcode", "", codigo)
                             w.WriteElementString("faultstring", "", ex.Message)
                             ' With a detail element the client raises SoapException (without, SoapHeaderException).
                             w.WriteElementString("detail", "", "")
                             w.WriteEndElement()
                         End Sub)
        End Try
    End Function

    Private Function Sobre(ByVal contenido As Action(Of XmlWriter)) As Byte()
        Dim ms As New MemoryStream
        Dim w As New XmlTextWriter(ms, New UTF8Encoding(False))
        w.WriteStartDocument()
        w.WriteStartElement("soap", "Envelope", NsEnvelope)
        w.WriteAttributeString("xmlns", "soapenc", Nothing, NsEncoding)
        w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
        w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
        w.WriteStartElement("soap", "Body", NsEnvelope)
        w.WriteAttributeString("soap", "encodingStyle", NsEnvelope, NsEncoding)
        contenido(w)
        w.WriteEndElement()
        w.WriteEndElement()
        w.Flush()
        Return ms.ToArray()
    End Function

End Class
