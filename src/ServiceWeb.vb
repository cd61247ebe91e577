''' <summary>
''' Wraps calls to two web service proxies: server date, exchange rate and client lookups by NIT or
''' by name. Each method creates a fresh proxy and sends the current user's usuario and the device
''' serial number with its query. The returned strings are turned into a DateTime, a PmTasaBE or a
''' list of TrClienteBE. Failures are written to debug output; consultarTrm then returns Nothing,
''' while the other methods rethrow.
''' </summary>
Public Class ServiceWeb

    Public Function consultarFecha() As DateTime
        Try
            Dim webServiceSincronizacion As New WRSincronizacion.Sincronizacion
            ' DateTime.Parse uses the current culture, so a reply it cannot read throws, and that
            ' error is logged and rethrown.
            Return DateTime.Parse(webServiceSincronizacion.consultarFecha(_Definitions.usuario.usuario, Device.SerialNumber))
        Catch e As Exception
            Debug.WriteLine("Excepcion en 'ServiceWeb.consultarFecha'" & vbLf & e.Message)
            Throw e
        End Try
    End Function

    Public Function consultarTrm(ByVal fecha As String) As PmTasaBE
        Try
            Dim webServicePreliquidacion As New WRInspeccion.Preliquidacion
            Dim trm As Double = webServicePreliquidacion.consultarTasa(fecha, _Definitions.usuario.usuario, Device.SerialNumber)
            ' CDate parses the same fecha string that was sent, so an unreadable date also ends in
            ' the Nothing result below.
            Return New PmTasaBE(CDate(fecha), trm)
        Catch e As Exception
            Debug.WriteLine("Excepcion en 'ServiceWeb.consultarTrm'" & vbLf & e.Message)
            ' Callers must check for Nothing here instead of catching an exception.
            Return Nothing
        End Try
    End Function

    Public Function consultarClientesPorNitWeb(ByVal nit As String) As List(Of TrClienteBE)
        Try
            Dim webServiceSincronizacion As New WRSincronizacion.Sincronizacion
            Dim clientes As New List(Of TrClienteBE)
            Dim valores() As String
            For Each registro As String In webServiceSincronizacion.consultarClientesPorNit(nit, _Definitions.usuario.usuario, Device.SerialNumber)
                ' Each record is read as "id|name", for example "42|Name" gives TrClienteBE(42,
                ' "Name"), and any further fields are ignored. A record without "|" or with a
                ' non-numeric id throws, which aborts the whole list.
                valores = registro.Split("|"c)
                clientes.Add(New TrClienteBE(CType(valores(0), Integer), valores(1)))
            Next
            Return clientes
        Catch e As Exception
            Debug.WriteLine("Excepcion en 'ServiceWeb.consultarClientesPorNit'" & vbLf & e.Message)
            Throw e
        End Try
    End Function

    Public Function consultarClientesPorNombreWeb(ByVal nombre As String) As List(Of TrClienteBE)
        Try
            Dim webServiceSincronizacion As New WRSincronizacion.Sincronizacion
            Dim clientes As New List(Of TrClienteBE)
            Dim valores() As String
            For Each registro As String In webServiceSincronizacion.consultarClientesPorNombre(nombre, _Definitions.usuario.usuario, Device.SerialNumber)
                ' Records are parsed the same way as in the NIT search.
                valores = registro.Split("|"c)
                clientes.Add(New TrClienteBE(CType(valores(0), Integer), valores(1)))
            Next
            Return clientes
        Catch e As Exception
            Debug.WriteLine("Excepcion en 'ServiceWeb.consultarClientesPorNombre'" & vbLf & e.Message)
            Throw e
        End Try
    End Function

End Class
