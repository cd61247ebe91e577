Imports System.Data.SqlServerCe

''' <summary>
''' Catalogue of elements in TC_ELEMENTOS: loaded into _Definitions.HashtableElementos and refilled from the
''' synchronization service.
''' </summary>
Public Class TcElementoDao

#Region "Metodos"
    ''' <summary>
    ''' Replaces _Definitions.HashtableElementos with a new table keyed by CODIGO_ELEMENTO, each value the
    ''' TcElementoBE of that code.
    ''' </summary>
    Public Sub InitHashtable(ByRef connection As SqlCeConnection)
        Try
            Dim sql As String = "SELECT CODIGO_ELEMENTO, NOMBRE FROM TC_ELEMENTOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            ' Filled as a local table and published only after the last row, so an exception while
            ' reading leaves the earlier _Definitions.HashtableElementos as it was.
            Dim tabla As New Hashtable
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()

            While reader.Read()
                ' A NULL CODIGO_ELEMENTO makes CStr throw and stops the load; a NULL NOMBRE is not
                ' a String, so TryCast yields Nothing and the row still loads.
                Dim elemento As New TcElementoBE(CStr(reader("CODIGO_ELEMENTO")), TryCast(reader("NOMBRE"), String))
                ' The indexer overwrites instead of throwing: with two rows of the same code, the
                ' one read later wins.
                tabla(elemento.codigo) = elemento
            End While
            reader.Close()

            _Definitions.HashtableElementos = tabla
        Catch ex As Exception
            ' Logged to the debug output only, then rethrown so the failure reaches the caller.
            Debug.WriteLine("Excepcion en 'TcElementoDao.InitHashtable'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds one element taken from a synchronization DTO; the transaction is attached only when
    ''' given, so the insert can share one commit or rollback with DeleteAll and the other inserts.
    ''' </summary>
    Public Sub Create(ByVal elemento As WRSincronizacion.com_brivivia_econtainer_model_dto_TcElementosDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "INSERT INTO TC_ELEMENTOS (CODIGO_ELEMENTO, NOMBRE) VALUES (@CODIGO_ELEMENTO, @NOMBRE)"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_ELEMENTO").Value = elemento.codigoElemento
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = elemento.nombre
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcElementoDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes all elements; it does not touch _Definitions.HashtableElementos, which reflects the
    ''' new rows only after InitHashtable runs again.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "DELETE FROM TC_ELEMENTOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcElementoDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region

End Class
