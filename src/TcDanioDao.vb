Imports System.Data.SqlServerCe

''' <summary>
''' Catalogue of damages in TC_DANIOS: loaded into _Definitions.HashtableDanios and refilled from the
''' synchronization service.
''' </summary>
Public Class TcDanioDao

#Region "Metodos"
    ''' <summary>
    ''' Replaces _Definitions.HashtableDanios with a new table keyed by CODIGO_DANIO, each value the
    ''' TcDanioBE of that code.
    ''' </summary>
    Public Sub InitHashtable(ByRef connection As SqlCeConnection)
        Try
            Dim sql As String = "SELECT CODIGO_DANIO, NOMBRE FROM TC_DANIOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            ' The table is filled separately and assigned only at the end, so if a read fails the
            ' shared _Definitions.HashtableDanios keeps its previous contents.
            Dim tabla As New Hashtable
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()

            While reader.Read()
                ' CStr throws on a NULL code, which ends the whole load; TryCast turns a NULL name
                ' (DBNull) into Nothing, so damages without a name still load.
                Dim danio As New TcDanioBE(CStr(reader("CODIGO_DANIO")), TryCast(reader("NOMBRE"), String))
                ' Indexer assignment rather than Add: a code read twice keeps the last row instead
                ' of throwing.
                tabla(danio.codigo) = danio
            End While
            reader.Close()

            _Definitions.HashtableDanios = tabla
        Catch ex As Exception
            ' The message goes only to the debug output; the exception is rethrown so the caller
            ' still sees the failure.
            Debug.WriteLine("Excepcion en 'TcDanioDao.InitHashtable'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one damage from a synchronization DTO; the command joins the transaction only when
    ''' one is passed, letting the caller commit or roll back a whole refill together.
    ''' </summary>
    Public Sub Create(ByVal danio As WRSincronizacion.com_brivivia_econtainer_model_dto_TcDaniosDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "INSERT INTO TC_DANIOS (CODIGO_DANIO, NOMBRE) VALUES (@CODIGO_DANIO, @NOMBRE)"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DANIO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_DANIO").Value = danio.codigoDanio
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = danio.nombre
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcDanioDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes every damage row; after this and the Create calls, the in-memory table stays
    ''' unchanged until InitHashtable is run again.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "DELETE FROM TC_DANIOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcDanioDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region

End Class
