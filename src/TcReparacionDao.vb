Imports System.Data.SqlServerCe

''' <summary>
''' Catalogue of repairs in TC_REPARACION: loaded into _Definitions.HashtableReparaciones and refilled from the
''' synchronization service.
''' </summary>
Public Class TcReparacionDao

#Region "Metodos"
    ''' <summary>
    ''' Replaces _Definitions.HashtableReparaciones with a new table keyed by CODIGO_REPARACION, each value the
    ''' TcReparacionBE of that code.
    ''' </summary>
    Public Sub InitHashtable(ByRef connection As SqlCeConnection)
        Try
            Dim sql As String = "SELECT CODIGO_REPARACION, NOMBRE FROM TC_REPARACION"
            Dim cmd As New SqlCeCommand(sql, connection)
            ' A new table is built here and swapped into _Definitions.HashtableReparaciones only
            ' once every row is read, so a failure midway keeps the old catalogue.
            Dim tabla As New Hashtable
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()

            While reader.Read()
                ' CStr on a NULL CODIGO_REPARACION throws and aborts the load, while TryCast maps
                ' a NULL NOMBRE (DBNull) to Nothing without error.
                Dim reparacion As New TcReparacionBE(CStr(reader("CODIGO_REPARACION")), TryCast(reader("NOMBRE"), String))
                ' Assigning through the indexer means a repeated code replaces the earlier entry
                ' rather than raising an exception as Add would.
                tabla(reparacion.codigo) = reparacion
            End While
            reader.Close()

            _Definitions.HashtableReparaciones = tabla
        Catch ex As Exception
            ' Writes the message to the debug output and rethrows, so the caller still has to
            ' handle the error.
            Debug.WriteLine("Excepcion en 'TcReparacionDao.InitHashtable'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one repair from a synchronization DTO; only a transaction that is passed is set on
    ''' the command, which lets DeleteAll and all inserts of a refill be committed or rolled back as
    ''' one.
    ''' </summary>
    Public Sub Create(ByVal reparacion As WRSincronizacion.com_brivivia_econtainer_model_dto_TcReparacionDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "INSERT INTO TC_REPARACION (CODIGO_REPARACION, NOMBRE) VALUES (@CODIGO_REPARACION, @NOMBRE)"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_REPARACION", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_REPARACION").Value = reparacion.codigoReparacion
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = reparacion.nombre
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcReparacionDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears TC_REPARACION only; the in-memory repairs remain until InitHashtable reloads them
    ''' from the refilled table.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "DELETE FROM TC_REPARACION"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcReparacionDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region

End Class
