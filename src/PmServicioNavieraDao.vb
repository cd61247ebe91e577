' Looks up, stores and clears service values in PM_SERVICIOS_NAVIERA, where rows are found by the
' pair ID_SUCURSAL and ID_NAVIERA. All work goes through a connection and optional transaction
' owned by the caller. The lookup maps one row into a PmServicioNavieraBE holding VALOR_SERVICIO
' and CODIGO_DIVISA. The insert copies four DTO fields into typed parameters, and the delete
' empties the table. Errors are logged to the debug output and rethrown to the caller.
Imports System.Data.SqlServerCe

Public Class PmServicioNavieraDao

    Public Function GetByIdSucursalIdNaviera(ByVal idSucursal As Integer, ByVal idNaviera As Integer, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As PmServicioNavieraBE
        Try
            ' Both integers are formatted straight into the SQL text. For example, 3 and 12 give
            ' WHERE ID_SUCURSAL = 3 AND ID_NAVIERA = 12; being Integer, they can only render as
            ' plain numbers.
            Dim sql As String = String.Format("SELECT * FROM PM_SERVICIOS_NAVIERA WHERE ID_SUCURSAL = {0} AND ID_NAVIERA = {1}", idSucursal, idNaviera)
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            Dim rs As SqlCeDataReader = cmd.ExecuteReader()

            ' Only the first matching row is used. With no match the method returns Nothing, so
            ' callers must test for it before reading the value.
            If rs.Read() Then
                ' VALOR_SERVICIO is read as Double and CODIGO_DIVISA as String. A NULL in either
                ' column makes its cast throw, and the error is logged and rethrown.
                Dim servicioNaviera As New PmServicioNavieraBE(
                    CType(rs("ID_SUCURSAL"), Integer),
                    CType(rs("ID_NAVIERA"), Integer),
                    CType(rs("VALOR_SERVICIO"), Double),
                    CType(rs("CODIGO_DIVISA"), String)
                )
                rs.Close()
                Return servicioNaviera
            Else
                rs.Close()
                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmServicioNavieraDao.GetByIdSucursalIdNaviera'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row from the DTO. The value is bound as Float, which matches the Double the
    ''' lookup reads back.
    ''' </summary>
    Public Sub Create(ByVal servicioHoraHombre As WRSincronizacion.com_brivivia_econtainer_model_dto_PmServicioHoraHombreDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO PM_SERVICIOS_NAVIERA (ID_SUCURSAL, ID_NAVIERA, VALOR_SERVICIO, CODIGO_DIVISA) VALUES (@ID_SUCURSAL, @ID_NAVIERA, @VALOR_SERVICIO, @CODIGO_DIVISA)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@ID_SUCURSAL", SqlDbType.Int))
            cmd.Parameters("@ID_SUCURSAL").Value = servicioHoraHombre.idSucursal
            cmd.Parameters.Add(New SqlCeParameter("@ID_NAVIERA", SqlDbType.Int))
            cmd.Parameters("@ID_NAVIERA").Value = servicioHoraHombre.idNaviera
            cmd.Parameters.Add(New SqlCeParameter("@VALOR_SERVICIO", SqlDbType.Float))
            cmd.Parameters("@VALOR_SERVICIO").Value = servicioHoraHombre.valorServicio
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DIVISA", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_DIVISA").Value = servicioHoraHombre.codigoDivisa
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmServicioNavieraDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            ' Clears the whole table with no filter. Afterwards, rows come back only through
            ' Create.
            Dim sql As String = String.Format("DELETE FROM PM_SERVICIOS_NAVIERA")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmServicioNavieraDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub
End Class
