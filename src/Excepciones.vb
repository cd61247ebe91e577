''' <summary>
''' Turns raw exception message text into user-facing Spanish messages. InitExcepciones fills HTExc
''' with pairs of a substring to look for and the text to show. GetMessage, Contains and Show then
''' scan the keys for the first one contained in the message. InitExcepciones must run before any
''' lookup, or every message is treated as undefined. It must run only once, because Hashtable.Add
''' throws on a duplicate key.
''' </summary>
Module Excepciones
    Public HTExc As New Hashtable

    Public Function GetMessage(ByVal message As String) As String
        Dim Codigo As String
        ' Hashtable key order is not defined. If a message contains two keys, such as
        ' "WebException" and "ConnectFailure", which mapping wins is not fixed.
        For Each Codigo In HTExc.Keys
            ' A Nothing message throws NullReferenceException here. The match uses
            ' culture-sensitive String.IndexOf.
            If message.IndexOf(Codigo) >= 0 Then
                Return HTExc(Codigo)
            End If
        Next
        Return "SE GENERO UNA EXCEPCION NO DEFINIDA"
    End Function
    Public Function Contains(ByVal message As String) As Boolean
        Dim Codigo As String
        For Each Codigo In HTExc.Keys
            If message.IndexOf(Codigo) >= 0 Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Sub Show(ByVal message As String, ByVal buttons As Integer, ByVal icon As MessageBoxIcon)
        ' This check runs before any lookup, so that framework message is dropped without a
        ' dialog.
        If message.IndexOf("An error message cannot be displayed") >= 0 Then
            'No pasa nada con excepciones que no son definidas y lanza el framework por bug interno
            Return
        End If
        If Contains(message) Then
            ' The caller's integer is cast directly to MessageBoxButtons, so it must be a valid
            ' value of that enum.
            MessageBox.Show(GetMessage(message), "BRIVIVIA", CType(buttons, MessageBoxButtons), icon, MessageBoxDefaultButton.Button1)
        Else
            If MessageBox.Show("EXCEPCION NO DEFINIDA, DESEA ENVIAR MENSAJE DE ERROR?", "BRIVIVIA", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' Unknown errors are queued only if the user answers Yes; the raw message text is
                ' wrapped in a Message.
                queueMessages.Enqueue(New Message(message))
            End If
        End If

    End Sub

    Public Sub InitExcepciones()
        ' Keys are substrings, not exact codes. "ORA-00001" matches any message that contains that
        ' text anywhere.
        HTExc.Add("IPC-001", "EL CONTENEDOR NO TIENE CONTRATO DE BRIVIVIA ACTIVO O AUTORIZACION DE LA NAVIERA")
        HTExc.Add("CTC-002", "ESTE CONTENEDOR YA FUE INSPECCIONADO")
        HTExc.Add("CTC-003", "ERROR HAY MAS DE UN CONTRATO ACTIVO PARA ESTE CONTENEDOR")
        HTExc.Add("CTC-004", "ERROR EL CONTRATO PARA ESTE CONTENEDOR FUE REALIZADO EN OTRA SUCURSAL")
        HTExc.Add("RSV-001", "LA RESERVA NO EXISTE O NO SE ENCUENTRA PARCIALMENTE ENTURNADA")
        HTExc.Add("RSV-003", "ERROR HAY MAS DE UNA RESERVA ACTIVA PARA ESTE CONTENEDOR")
        HTExc.Add("RSV-004", "ERROR LA AUTORIZACION PARA ESTE CONTENEDOR FUE REALIZADA EN OTRO PATIO")
        HTExc.Add("EXT-012", "ERROR EL CONTENEDOR YA SE ENCUENTRA ALMACENADO")
        HTExc.Add("EXT-002", "ERROR EL CONTENEDOR NO SE ENCUENTRA EN INVENTARIO")
        HTExc.Add("TLL-001", "EL CONTENEDOR NO SE ENCUENTRA EN TALLER")
        HTExc.Add("TLL-002", "CONTENEDOR NO TIENE DAÑOS NO TIENE QUE ESTAR EN TALLER INFORMAR AL JEFE DE PATIO")
        HTExc.Add("TLL-003", "CONTENEDOR NO SE ENCUENTRA EN EXISTENCIAS INFORMAR AL JEFE DE PATIO")
        HTExc.Add("TLL-004", "GUIA NO EXISTE EN EL SISTEMA")
        HTExc.Add("TSD-001", "NO EXISTE TRM PARA LA FECHA")
        HTExc.Add("ORA-00001", "YA EXISTE UNA PRELIQUIDACION IGUAL EN BASE DE DATOS")
        HTExc.Add("PRL-003", "YA EXISTE UNA PRELIQUIDACION CON IGUAL NUMERO EN BASE DE DATOS")
        HTExc.Add("LIQ-001", "Naviera no tiene el servicio hora hombre parametrizado")
        HTExc.Add("LIQ-002", "No se encuentra la reparacion parametrizada")
        HTExc.Add("LIQ-003", "Dimension inferior no valida, debe ser 1")
        HTExc.Add("LIQ-004", "Dimension de daño no valida")
        HTExc.Add("The remote name could not be resolved", "Servidor no disponible")
        HTExc.Add("WebException", "Servidor no disponible")
        HTExc.Add("Could not establish connection to network", "No se pudo establecer comunicacion GPRS")
        HTExc.Add("Unable to connect to the remote server", "No se pudo establecer conexion con el servidor")
        HTExc.Add("ConnectFailure", "No se pudo establecer conexion con el servidor")
        HTExc.Add("Unable to read data from the transport connection", "No se pudo transferir datos de la conexion")
        HTExc.Add("(404) Not Found", "Actualizacion no disponible")
        HTExc.Add("UnauthorizedAccessException", "Acceso Denegado - El recurso puede estar siendo usado o es de solo lectura")
        HTExc.Add("The operation has timed-out.", "Tiempo de espera agotado")
    End Sub

End Module
