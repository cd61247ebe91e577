' Loads and replaces the rows of PM_TIPO_MOVIMIENTO, mapping each row to a PmTipoMovimientoBE
' built from its ID_TIPO_MOVIMIENTO and NOMBRE columns. getById, Create and DeleteAll take an
' optional transaction and attach it to their command. A caller can therefore clear the table with
' DeleteAll and refill it from WRSincronizacion DTOs with Create inside one transaction. GetList
' takes no transaction. Every method logs exceptions to the debug output and rethrows them.
Imports System.Data.SqlServerCe

Public Class PmTipoMovimientoDao

    ''' <summary>
    ''' Retornar la lista de tipo de movimientos
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) As List(Of PmTipoMovimientoBE)
        Try
            ' Columns are read by name, so only ID_TIPO_MOVIMIENTO and NOMBRE need to exist; any
            ' other columns returned by SELECT * are ignored.
            Dim sql As String = "SELECT * FROM PM_TIPO_MOVIMIENTO"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)
            Dim listaTipoMovimiento As List(Of PmTipoMovimientoBE) = New List(Of PmTipoMovimientoBE)

            Dim reader As SqlCeDataReader = command.ExecuteReader()

            ' Each row becomes one entity in reader order, and an empty table yields an empty list
            ' rather than Nothing.
            While reader.Read()
                listaTipoMovimiento.Add(New PmTipoMovimientoBE(reader.Item("ID_TIPO_MOVIMIENTO"), reader.Item("NOMBRE")))
            End While

            reader.Close()

            Return listaTipoMovimiento
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTipoMovimientoDao.GetList'" & vbLf & ex.Message)

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row whose id matches, or Nothing when none does; the reader is closed on
    ''' both paths before returning.
    ''' </summary>
    Public Function getById(ByVal id As Integer, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As PmTipoMovimientoBE
        Try
            Dim sql As String = String.Format("SELECT * FROM PM_TIPO_MOVIMIENTO WHERE ID_TIPO_MOVIMIENTO = @ID_TIPO_MOVIMIENTO")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            ' The transaction is set only when one is passed, so the same method works both inside
            ' and outside a caller's transaction.
            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@ID_TIPO_MOVIMIENTO", SqlDbType.Int))
            command.Parameters("@ID_TIPO_MOVIMIENTO").Value = id

            Dim reader As SqlCeDataReader = command.ExecuteReader()

            If reader.Read() Then
                Dim tipoMovimiento As PmTipoMovimientoBE = New PmTipoMovimientoBE(reader.Item("ID_TIPO_MOVIMIENTO"), reader.Item("NOMBRE"))

                reader.Close()

                Return tipoMovimiento
            Else
                reader.Close()

                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTipoMovimientoDao.getById'" & vbLf & ex.Message)

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Se inseta un nuevo tipo de movimiento
    ''' </summary>
    Public Sub Create(ByVal tipoMovimiento As WRSincronizacion.com_brivivia_econtainer_model_dto_PmTipoMovimientoDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO PM_TIPO_MOVIMIENTO (ID_TIPO_MOVIMIENTO, NOMBRE) VALUES (@ID_TIPO_MOVIMIENTO, @NOMBRE)")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If

            ' The id is taken from the DTO rather than generated, so the stored ids mirror the
            ' source data; a clash with an existing row is left to the table and surfaces as a
            ' rethrown exception.
            command.Parameters.Add(New SqlCeParameter("@ID_TIPO_MOVIMIENTO", SqlDbType.Int))
            command.Parameters("@ID_TIPO_MOVIMIENTO").Value = tipoMovimiento.idTipoMovimiento

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = tipoMovimiento.nombre

            ' The affected row count is not checked, so failures reach the caller only as
            ' exceptions.
            command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTipoMovimientoDao.Create'" & vbLf & ex.Message)

            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Elimina todos los registros de la tabla
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            ' With no WHERE clause every row is removed; when run under the caller's transaction,
            ' a rollback brings them back.
            Dim sql As String = String.Format("DELETE FROM PM_TIPO_MOVIMIENTO")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If transaction IsNot Nothing Then
                command.Transaction = transaction
            End If

            command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTipoMovimientoDao.DeleteAll'" & vbLf & ex.Message)

            Throw ex
        End Try
    End Sub

End Class
