' Stand-in for the central server: its data file (datos.xml, attributes named as the DTO fields) and the
' store (an XML file) where it keeps what the program posts.
Module Datos

    Public datos As New XmlDocument
    Public almacen As New XmlDocument
    Private rutaAlmacen As String

    ''' <summary>
    ''' An existing store is read back, so what was posted before a restart is still seen.
    ''' </summary>
    Public Sub Cargar(ByVal archivo As String, ByVal store As String)
        datos.Load(archivo)
        rutaAlmacen = store
        If File.Exists(store) Then
            almacen.Load(store)
        Else
            almacen.AppendChild(almacen.CreateElement("almacen"))
            almacen.Save(store)
        End If
    End Sub

    Public Function Nodos(ByVal xpath As String) As XmlNodeList
        Return datos.SelectNodes(xpath)
    End Function

    Public Function Valor(ByVal n As XmlNode, ByVal atributo As String) As String
        Dim a As XmlAttribute = n.Attributes(atributo)
        Return If(a Is Nothing, "", a.Value)
    End Function

    ''' <summary>
    ''' A new T whose fields take the attributes of the same name.
    ''' </summary>
    Public Function Llenar(Of T As New)(ByVal n As XmlNode) As T
        Dim o As New T
        For Each f As FieldInfo In GetType(T).GetFields()
            Dim a As XmlAttribute = n.Attributes(f.Name)
            If a IsNot Nothing Then f.SetValue(o, Convert.ChangeType(a.Value, f.FieldType, CultureInfo.InvariantCulture))
        Next
        Return o
    End Function

    Public Function Lista(Of T As New)(ByVal xpath As String) As T()
        Dim l As New List(Of T)
        For Each n As XmlNode In Nodos(xpath)
            l.Add(Llenar(Of T)(n))
        Next
        Return l.ToArray()
    End Function

    ''' <summary>
    ''' The catalogue entry of ruta whose attribute clave equals that of n (e.g. the naviera of a
    ''' contract by idNaviera), or Nothing.
    ''' </summary>
    Public Function Ref(Of T As New)(ByVal n As XmlNode, ByVal ruta As String, ByVal clave As String) As T
        For Each c As XmlNode In Nodos("/datos/" & ruta)
            If Valor(c, clave) = Valor(n, clave) Then Return Llenar(Of T)(c)
        Next
        Return Nothing
    End Function

    Public Function Fallo(ByVal codigo As String, ByVal texto As String) As Exception
        Return New Exception(codigo & ": " & texto)
    End Function

    Public Function Guardados(ByVal tipo As String) As XmlNodeList
        Return almacen.SelectNodes("/almacen/" & tipo)
    End Function

    ''' <summary>
    ''' Appends one record to the store and saves it. pares holds name, value, name, value ...: simple
    ''' values become attributes, objects child elements (one per array item).
    ''' </summary>
    Public Function Guardar(ByVal tipo As String, ByVal ParamArray pares() As Object) As XmlElement
        Dim e As XmlElement = almacen.CreateElement(tipo)
        e.SetAttribute("recibido", DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture))
        For i As Integer = 0 To pares.Length - 1 Step 2
            Escribir(e, CStr(pares(i)), pares(i + 1))
        Next
        almacen.DocumentElement.AppendChild(e)
        almacen.Save(rutaAlmacen)
        Return e
    End Function

    Private Sub Escribir(ByVal e As XmlElement, ByVal nombre As String, ByVal valor As Object)
        If valor Is Nothing Then Return
        If TypeOf valor Is String OrElse valor.GetType().IsPrimitive Then
            e.SetAttribute(nombre, Convert.ToString(valor, CultureInfo.InvariantCulture))
        ElseIf TypeOf valor Is Array Then
            For Each item As Object In CType(valor, Array)
                Escribir(e, nombre, item)
            Next
        Else
            Dim hijo As XmlElement = e.OwnerDocument.CreateElement(nombre)
            For Each f As FieldInfo In valor.GetType().GetFields()
                Escribir(hijo, f.Name, f.GetValue(valor))
            Next
            e.AppendChild(hijo)
        End If
    End Sub

End Module
