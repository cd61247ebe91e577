' Reads and writes rows of the PM_CLASE_MOVIMIENTO table over a SQL Server Compact connection that
' the caller supplies. GetList and getById build PmClaseMovimientoBE objects from rows. Create
' inserts one row from a com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO, and DeleteAll
' empties the table. Every method except GetList accepts an optional transaction, which the
' command joins when it is passed. Each method logs a failure to debug output before rethrowing
' it.
Imports System.Data.SqlServerCe
Imports Econtainer.WRSincronizacion

Public Class PmClaseMovimientoDao

    ''' <summary>
    ''' Takes no transaction, so this command never has Transaction set. The query has no ORDER BY,
    ''' so rows come back in whatever order the engine returns them. An empty table yields an empty
    ''' list.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) _
                        As List(Of PmClaseMovimientoBE)
        Try
            Dim sql As String = "SELECT * FROM PM_CLASE_MOVIMIENTO"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            Dim retorno As List(Of PmClaseMovimientoBE) = New List(Of PmClaseMovimientoBE)

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            While reader.Read
                ' A NULL in any of the three columns makes CInt or CStr throw, which leaves the
                ' loop through the catch block.
                retorno.Add(New PmClaseMovimientoBE(CInt(reader.Item("ID_CLASE_MOVIMIENTO")),
                                            CStr(reader.Item("NOMBRE")), CStr(reader.Item("ID_TIPO_MOVIMIENTO"))))
            End While

            reader.Close()

            Return retorno

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmClaseMovimientoDao.GetList'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

    Public Function getById(ByVal id As Integer, _
                        ByRef connection As SqlCeConnection, _
                        Optional ByRef transaction As SqlCeTransaction = Nothing) As PmClaseMovimientoBE
        Try
            ' Because id is an Integer, formatting it into the SQL text always gives a plain
            ' number, such as "= 12". Only the first matching row is read.
            Dim sql As String = String.Format("SELECT * FROM PM_CLASE_MOVIMIENTO WHERE ID_CLASE_MOVIMIENTO = {0}",
                                              id)
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            If (reader.Read()) Then
                Dim retorno As PmClaseMovimientoBE = New PmClaseMovimientoBE(CInt(reader.Item("ID_CLASE_MOVIMIENTO")),
                                          CStr(reader.Item("NOMBRE")), CStr(reader.Item("ID_TIPO_MOVIMIENTO")))


                reader.Close()

                Return retorno
            End If

            reader.Close()

            ' Nothing is returned when no row has the requested id, after the reader has been
            ' closed.
            Return Nothing
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmClaseMovimientoDao.getById'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Binds each DTO value to a typed parameter and runs the insert. Nothing is returned, so the
    ''' caller learns of a failure only from the rethrown exception.
    ''' </summary>
    Public Sub Create(ByVal claseMovimiento As com_brivivia_econtainer_model_dto_PmClaseMovimientoDTO,
                    ByRef connection As SqlCeConnection,
                    Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO PM_CLASE_MOVIMIENTO " &
                                              "(ID_CLASE_MOVIMIENTO, NOMBRE, ID_TIPO_MOVIMIENTO) " &
                                              "VALUES (@ID_CLASE_MOVIMIENTO, @NOMBRE, @ID_TIPO_MOVIMIENTO)")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@ID_CLASE_MOVIMIENTO", SqlDbType.Int))
            command.Parameters("@ID_CLASE_MOVIMIENTO").Value = claseMovimiento.idClaseMovimiento

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = claseMovimiento.nombre

            command.Parameters.Add(New SqlCeParameter("@ID_TIPO_MOVIMIENTO", SqlDbType.Int))
            command.Parameters("@ID_TIPO_MOVIMIENTO").Value = claseMovimiento.idTipoMovimiento

            command.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmClaseMovimientoDao.Create'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Sub

    Public Sub DeleteAll(ByRef connection As SqlCeConnection,
                         Optional ByRef transaction As SqlCeTransaction = Nothing)

        Try
            ' Deletes every row. String.Format with no arguments and no placeholders returns the
            ' text unchanged.
            Dim sql As String = String.Format("DELETE FROM PM_CLASE_MOVIMIENTO")

            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmClaseMovimientoDao.DeleteAll'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Sub

End Class
