' Reads and writes rows of the NV_NAVIERA table over a SQL Server Compact connection that the
' caller supplies. GetList and GetById build NvNavieraBE objects from rows. Create inserts one row
' from a com_brivivia_econtainer_model_dto_NvNavieraDTO, and DeleteAll empties the table. Because
' every method takes the same optional transaction, a caller can clear and refill the table as one
' unit. Each method logs a failure to debug output and rethrows it.
Imports Econtainer.WRSincronizacion
Imports System.Data.SqlServerCe

Public Class NvNavieraDao

    ''' <summary>
    ''' Returns every row ordered by NOMBRE, or an empty list when the table is empty. The
    ''' connection must already be open, and the command joins the transaction only when one is
    ''' passed.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) _
                                    As List(Of NvNavieraBE)
        Try
            Dim sql As String = "SELECT * FROM NV_NAVIERA ORDER BY NOMBRE"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            Dim retorno As List(Of NvNavieraBE) = New List(Of NvNavieraBE)

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            While reader.Read
                ' CInt and CStr throw on a NULL column, so a NULL in any of these three columns
                ' ends the read with an exception that the catch logs and rethrows.
                retorno.Add(New NvNavieraBE(CInt(reader.Item("ID_NAVIERA")), _
                                            CStr(reader.Item("NOMBRE")), _
                                            CInt(reader.Item("ID_TABLA"))))
            End While

            reader.Close()

            Return retorno

        Catch ex As Exception
            ' Debug.WriteLine writes only in debug builds, so rethrowing is what lets callers see
            ' the failure.
            Debug.WriteLine("Excepcion en 'NvNavieraDao.GetList'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' The Integer id is formatted straight into the SQL text, giving for example "WHERE ID_NAVIERA
    ''' = 7". Only the first row is read, and Nothing is returned when no row has that id.
    ''' </summary>
    Public Function GetById(ByVal id As Integer, _
                            ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) _
                                               As NvNavieraBE
        Try
            Dim sql As String = String.Format("SELECT * FROM NV_NAVIERA WHERE ID_NAVIERA = {0}", id)
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            If (reader.Read()) Then
                Dim retorno As NvNavieraBE = New NvNavieraBE(CInt(reader.Item("ID_NAVIERA")), _
                                          CStr(reader.Item("NOMBRE")), _
                                          CInt(reader.Item("ID_TABLA")))

                ' The reader is closed on both the found path and the not-found path before
                ' returning.
                reader.Close()

                Return retorno
            End If

            reader.Close()

            Return Nothing
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'NvNavieraDao.GetById'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Inserts one row with the three DTO values bound as parameters. Nothing is returned, so the
    ''' caller learns of a failed insert only from the rethrown exception.
    ''' </summary>
    Public Sub Create(ByVal naviera As com_brivivia_econtainer_model_dto_NvNavieraDTO, _
                            ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO NV_NAVIERA " & _
                                              "(ID_NAVIERA, NOMBRE, ID_TABLA) " & _
                                              "VALUES (@ID_NAVIERA, @NOMBRE, @ID_TABLA)")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@ID_NAVIERA", SqlDbType.Int))
            command.Parameters("@ID_NAVIERA").Value = naviera.idNaviera

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = naviera.nombre

            command.Parameters.Add(New SqlCeParameter("@ID_TABLA", SqlDbType.NVarChar))
            command.Parameters("@ID_TABLA").Value = naviera.idTabla

            command.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'NvNavieraDao.Create'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every row with no filter. Running it in the same transaction as the following Create
    ''' calls lets the whole replacement be rolled back together.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, _
                         Optional ByRef transaction As SqlCeTransaction = Nothing)

        Try
            Dim sql As String = String.Format("DELETE FROM NV_NAVIERA")

            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'NvNavieraDao.DeleteAll'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Sub
End Class
