' Reads and writes PM_SUCURSAL rows, each holding an ID_SUCURSAL and a NOMBRE. All work goes
' through a connection and optional transaction passed in by the caller. Reads map rows to
' PmSucursalBE objects, Create copies two DTO fields into typed parameters, and DeleteAll empties
' the table. No state is held between calls, and each failure is logged to the debug output and
' rethrown.
Imports System.Data.SqlServerCe

Public Class PmSucursalDao

    ''' <summary>
    ''' Returns every row in reader order, or an empty list when the table has none. A NULL NOMBRE
    ''' makes the String cast throw.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As List(Of PmSucursalBE)
        Try
            Dim sql As String = "SELECT * FROM PM_SUCURSAL"
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            Dim list As New List(Of PmSucursalBE)
            Dim rs As SqlCeDataReader = cmd.ExecuteReader()

            While rs.Read()
                list.Add(
                    New PmSucursalBE(
                        CType(rs("ID_SUCURSAL"), Integer),
                        CType(rs("NOMBRE"), String)
                    )
                )
            End While
            ' Closing the reader frees the connection for the caller's next command on it.
            rs.Close()

            Return list
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSucursalDao.GetList'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Formats the integer id into the SQL text; for example, 4 gives WHERE ID_SUCURSAL = 4.
    ''' Returns the first matching row, or Nothing when none matches.
    ''' </summary>
    Public Function GetById(ByVal id As Integer, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As PmSucursalBE
        Try
            Dim sql As String = String.Format("SELECT * FROM PM_SUCURSAL WHERE ID_SUCURSAL = {0}", id)
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            Dim rs As SqlCeDataReader = cmd.ExecuteReader()

            If rs.Read() Then
                Dim sucursal As New PmSucursalBE(
                    CType(rs("ID_SUCURSAL"), Integer),
                    CType(rs("NOMBRE"), String)
                )
                ' The reader is closed on both branches before returning, so neither result leaves
                ' it open on the caller's connection.
                rs.Close()
                Return sucursal
            Else
                rs.Close()
                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSucursalDao.GetById'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row from the DTO's idSucursal and nombre. NOMBRE is bound as an NVarChar
    ''' parameter, so quotes in the name need no escaping.
    ''' </summary>
    Public Sub Create(ByVal sucursal As WRSincronizacion.com_brivivia_econtainer_model_dto_PmSucursalDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO PM_SUCURSAL (ID_SUCURSAL, NOMBRE) VALUES (@ID_SUCURSAL, @NOMBRE)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@ID_SUCURSAL", SqlDbType.Int))
            cmd.Parameters("@ID_SUCURSAL").Value = sucursal.idSucursal
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = sucursal.nombre
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSucursalDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            ' Removes all rows unconditionally. If it runs under the same transaction as later
            ' inserts, a rollback restores the previous rows.
            Dim sql As String = String.Format("DELETE FROM PM_SUCURSAL")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSucursalDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub


End Class
