Imports System.Data.SqlServerCe
Imports Econtainer.WRSincronizacion

Public Class TrTransportadoraDao

    ''' <summary>
    ''' Returns every carrier sorted by name. There is no transaction parameter, so this command is
    ''' never bound to one.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) As List(Of TrTransportadoraBE)
        Try
            Dim sql As String = "SELECT * FROM TR_TRANSPORTADORA ORDER BY NOMBRE"
            Dim cmd As New SqlCeCommand(sql, connection)

            Dim list As New List(Of TrTransportadoraBE)
            Dim reader = cmd.ExecuteReader()

            While (reader.Read())
                ' The id column is converted with CInt, while the name is passed on as the raw
                ' column value.
                list.Add(New TrTransportadoraBE(CInt(reader("ID_TRANSPORTADORA")),
                                    reader("NOMBRE")))
            End While
            reader.Close()

            Return list

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrTransportadoraDao.GetList'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Inserts one carrier using the id supplied in the DTO rather than one generated by the
    ''' database. It returns the affected-row count from ExecuteNonQuery, which is 1 for this
    ''' single-row insert when it succeeds. Failures are rethrown rather than returned as 0.
    ''' </summary>
    Public Function Create(ByVal transportadora As com_brivivia_econtainer_model_dto_TrTransportadoraDTO,
                       ByRef connection As SqlCeConnection,
                       Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            Dim sql As String = String.Format("INSERT INTO TR_TRANSPORTADORA (" +
                                              "ID_TRANSPORTADORA, " +
                                              "NOMBRE) " +
                                              "VALUES (" +
                                              "@ID_TRANSPORTADORA, " +
                                              "@NOMBRE)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            ' ID_TRANSPORTADORA is typed Int, matching the CInt conversion used when GetList reads
            ' it back.
            cmd.Parameters.Add(New SqlCeParameter("@ID_TRANSPORTADORA", SqlDbType.Int))
            cmd.Parameters("@ID_TRANSPORTADORA").Value = transportadora.idTransportadora
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = transportadora.nombre
            Return cmd.ExecuteNonQuery
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrTransportadoraDao.Create'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Empties the table. Running it and Create under one transaction lets the whole carrier list
    ''' be replaced atomically.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection,
                         Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("DELETE FROM TR_TRANSPORTADORA")
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrTransportadoraDao.DeleteAll'" + vbLf + ex.Message)
            Throw ex
        End Try
    End Sub
End Class
