' Reads and writes the CN_TIPO_CONTENEDOR table of a SQL Server Compact database. Rows are mapped
' to CnTipoContenedorBE objects when read, and inserted values are taken from a synchronization
' DTO. Every data method takes an open connection plus an optional transaction, and attaches the
' transaction to its command only when one is given, so calls can join the caller's unit of work.
' On failure each method writes its own name and the message to debug output, then rethrows to the
' caller. Matter holds two methods that return fixed values.
Imports System.Drawing
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters
Imports System.Diagnostics
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.IO

Public Class CnTipoContenedorDao
#Region "Selects"

    ''' <summary>
    ''' Builds the list one row at a time. The ORDER BY sorts by NOMBRE first and breaks ties by
    ''' TAMANIO, so two types with the same name come out smallest size first. An empty table gives
    ''' an empty list, not Nothing.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As List(Of CnTipoContenedorBE)
        Dim command As SqlCeCommand
        Dim query As String
        Try
            query = "SELECT * FROM CN_TIPO_CONTENEDOR ORDER BY NOMBRE, TAMANIO"
            command = New SqlCeCommand(query, connection)
            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If
            Dim list As New List(Of CnTipoContenedorBE)
            Dim reader As SqlCeDataReader = command.ExecuteReader()
            While reader.Read()
                ' CInt and CStr throw if a column holds DBNull, and that exception goes to the
                ' Catch below.
                list.Add(New CnTipoContenedorBE(CInt(reader("ID_TIPO_CONTENEDOR")), CStr(reader("NOMBRE")), CInt(reader("TAMANIO"))))
            End While
            reader.Close()
            Return list
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnTipoContenedorDao.GetList'" & Chr(10) & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the first matching row, or Nothing when no row has that id, so callers must check
    ''' the result for Nothing.
    ''' </summary>
    Public Function GetById(idTipoContenedor As Integer, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As CnTipoContenedorBE
        Dim command As SqlCeCommand
        Dim query As String
        Try
            ' The id is an Integer, so formatting it into the query text can only insert digits
            ' and an optional minus sign.
            query = String.Format("SELECT * FROM CN_TIPO_CONTENEDOR WHERE ID_TIPO_CONTENEDOR = {0}", idTipoContenedor)
            command = New SqlCeCommand(query, connection)
            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If
            Dim reader As SqlCeDataReader = command.ExecuteReader()
            If reader.Read() Then
                Dim result As New CnTipoContenedorBE(CInt(reader("ID_TIPO_CONTENEDOR")), CStr(reader("NOMBRE")), CInt(reader("TAMANIO")))
                reader.Close()
                Return result
            Else
                reader.Close()
                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnTipoContenedorDao.GetById'" & Chr(10) & ex.Message)
            Throw ex
        End Try
    End Function
#End Region
#Region "Inserts"
    ''' <summary>
    ''' Inserts the id carried by the DTO instead of letting the database generate one, so the
    ''' stored row keeps that same id.
    ''' </summary>
    Public Sub Create(tipoContenedor As WRSincronizacion.com_brivivia_econtainer_model_dto_CnTipoContenedorDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Dim command As SqlCeCommand
        Dim query As String
        Try
            query = String.Format("INSERT INTO CN_TIPO_CONTENEDOR " & _
                                  "(ID_TIPO_CONTENEDOR, NOMBRE, TAMANIO) " & _
                                  "VALUES " & _
                                  "(@ID_TIPO_CONTENEDOR, @NOMBRE, @TAMANIO)")
            command = New SqlCeCommand(query, connection)
            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If
            ' Each parameter is given an explicit type, so the values are sent as Int and NVarChar
            ' rather than having their types inferred.
            command.Parameters.Add(New SqlCeParameter("@ID_TIPO_CONTENEDOR", SqlDbType.Int))
            command.Parameters("@ID_TIPO_CONTENEDOR").Value = tipoContenedor.idTipoContenedor
            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = tipoContenedor.nombre
            command.Parameters.Add(New SqlCeParameter("@TAMANIO", SqlDbType.Int))
            command.Parameters("@TAMANIO").Value = tipoContenedor.tamanio
            command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnTipoContenedorDao.Create'" & Chr(10) & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region
#Region "Deletes"
    ''' <summary>
    ''' Removes every row, with no filter. When a transaction is passed, the removal can be rolled
    ''' back together with whatever else that transaction holds.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Dim command As SqlCeCommand
        Dim query As String
        Try
            query = String.Format("DELETE FROM CN_TIPO_CONTENEDOR")
            command = New SqlCeCommand(query, connection)
            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If
            command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnTipoContenedorDao.DeleteAll'" & Chr(10) & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region
End Class

Public Class Matter
    ''' <summary>
    ''' Returns the same date on every call, whatever the state of the instance.
    ''' </summary>
    Public Function DateOpened() As Date
        Return New Date(2003, 1, 2)
    End Function

    ''' <summary>
    ''' Returns the same constant amount on every call.
    ''' </summary>
    Public Function UnpaidBill() As Double
        Return 123456.78
    End Function
End Class
