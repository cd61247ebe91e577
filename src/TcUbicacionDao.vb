Imports System.Data.SqlServerCe
Imports Econtainer.WRSincronizacion

Public Class TcUbicacionDao

    ''' <summary>
    ''' Reads every row of TC_UBICACION into a list of TcUbicacionBE built from the location code
    ''' and element code columns. An empty table yields an empty list, not Nothing.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection,
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As List(Of TcUbicacionBE)
        Try
            Dim sql As String = "SELECT * FROM TC_UBICACION"
            Dim cmd As New SqlCeCommand(sql, connection)
            ' Attaching the caller's transaction makes the read part of that unit of work, so rows
            ' written earlier in the same uncommitted transaction are visible to it.
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If

            Dim list As New List(Of TcUbicacionBE)
            Dim reader = cmd.ExecuteReader()

            While (reader.Read())
                list.Add(New TcUbicacionBE(reader("CODIGO_UBICACION"),
                                    reader("CODIGO_ELEMENTO")))
            End While
            reader.Close()

            Return list

        Catch ex As Exception
            ' Failures are written to debug output and rethrown, so the caller still sees the
            ' exception and can roll back its transaction.
            Debug.WriteLine("Excepcion en 'TcUbicacionDao.GetList'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Looks up one location by its code and returns Nothing when no row matches. If several rows
    ''' share the code, only the first one read is returned.
    ''' </summary>
    Public Function getById(ByVal id As String,
                            ByRef connection As SqlCeConnection,
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As TcUbicacionBE
        Try
            Dim sql As String = "SELECT * FROM TC_UBICACION WHERE CODIGO_UBICACION = @CODIGO_UBICACION"
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_UBICACION", SqlDbType.NVarChar))
            ' A Nothing id is sent as an empty string, so the parameter always carries a string
            ' value and only rows whose code is empty can match.
            cmd.Parameters("@CODIGO_UBICACION").Value = If(id, String.Empty)

            Dim reader = cmd.ExecuteReader()

            If reader.Read() Then
                Dim ubicacion As New TcUbicacionBE(reader("CODIGO_UBICACION"),
                                                   reader("CODIGO_ELEMENTO"))
                ' The reader is closed on both the found and the not-found paths before returning.
                reader.Close()
                Return ubicacion
            End If
            reader.Close()

            Return Nothing
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcUbicacionDao.getById'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Inserts one row from the DTO's two codes. Values go through typed parameters, so the SQL
    ''' text itself never changes with the data.
    ''' </summary>
    Public Sub Create(ByVal ubicacion As com_brivivia_econtainer_model_dto_TcUbicacionDTO,
                      ByRef connection As SqlCeConnection,
                      Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            ' String.Format has no placeholders here, so it returns the concatenated text
            ' unchanged.
            Dim sql As String = String.Format("INSERT INTO TC_UBICACION (" +
                                              "CODIGO_UBICACION, " +
                                              "CODIGO_ELEMENTO) " +
                                              "VALUES (" +
                                              "@CODIGO_UBICACION, " +
                                              "@CODIGO_ELEMENTO)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_UBICACION", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_UBICACION").Value = ubicacion.codigoUbicacion
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_ELEMENTO").Value = ubicacion.codigoElemento
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcUbicacionDao.Create'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Removes every row of the table. If it is given the same transaction as later Create calls,
    ''' the clear and the reload commit or roll back together.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection,
                         Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("DELETE FROM TC_UBICACION")
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcUbicacionDao.DeleteAll'" + vbLf + ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns all locations that belong to one element code, with the same Nothing-to-empty-string
    ''' rule as getById. No matches gives an empty list.
    ''' </summary>
    Public Function getListByIdElemento(ByVal id As String,
                                       ByRef connection As SqlCeConnection,
                                       Optional ByRef transaction As SqlCeTransaction = Nothing) As List(Of TcUbicacionBE)
        Try
            Dim sql As String = "SELECT * FROM TC_UBICACION " +
            "WHERE CODIGO_ELEMENTO = @CODIGO_ELEMENTO"
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_ELEMENTO").Value = If(id, String.Empty)

            Dim list As New List(Of TcUbicacionBE)
            Dim reader = cmd.ExecuteReader()

            While (reader.Read())
                list.Add(New TcUbicacionBE(reader("CODIGO_UBICACION"),
                                    reader("CODIGO_ELEMENTO")))
            End While
            reader.Close()

            Return list
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcUbicacionDao.getListByIdElemento'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

End Class
