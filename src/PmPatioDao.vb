' Reads and writes the PM_PATIOS table over a SQL Server Compact connection that the caller
' supplies. Each method builds its own SqlCeCommand and enlists it in the caller's transaction
' when one is given. Reads map reader rows into PmPatioBE objects by column name, and writes copy
' DTO fields into typed parameters. No state is kept between calls, so the caller opens, commits
' and closes. Each failure is written to the debug output and rethrown.
Imports System.Data.SqlServerCe

Public Class PMPatioDao

    ''' <summary>
    ''' Maps every row to a PmPatioBE in reader order. An empty table yields an empty list, not
    ''' Nothing. A NULL in any of the four columns makes its CType cast throw, which ends the read.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As List(Of PmPatioBE)
        Try
            Dim sql As String = "SELECT * FROM PM_PATIOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            ' The transaction is attached only when one is supplied. This lets the same method run
            ' alone or as one step of a caller's larger unit of work.
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            Dim list As New List(Of PmPatioBE)
            Dim rs As SqlCeDataReader = cmd.ExecuteReader()

            While rs.Read()
                list.Add(
                    New PmPatioBE(
                        CType(rs("ID_PATIO"), Integer),
                        CType(rs("NOMBRE"), String),
                        CType(rs("TIPO_PATIO"), String),
                        CType(rs("ID_SUCURSAL"), Long)
                    )
                )
            End While
            ' The reader is closed before returning so the connection is free for the caller's
            ' next command.
            rs.Close()

            Return list
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PMPatioDao.GetList'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row whose ID_PATIO matches the given text as a PmPatioBE, or Nothing when
    ''' no row matches.
    ''' </summary>
    Public Function GetById(ByVal idPatio As String, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As PmPatioBE
        Try
            Dim sql As String = "SELECT * FROM PM_PATIOS WHERE ID_PATIO = @ID_PATIO"
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@ID_PATIO", SqlDbType.NVarChar))
            ' A Nothing id is sent as an empty string, so the parameter always has a value when
            ' the command runs.
            cmd.Parameters("@ID_PATIO").Value = If(idPatio, String.Empty)

            Dim rs As SqlCeDataReader = cmd.ExecuteReader()

            If rs.Read() Then
                Dim patio As New PmPatioBE(
                    CType(rs("ID_PATIO"), Integer),
                    CType(rs("NOMBRE"), String),
                    CType(rs("TIPO_PATIO"), String),
                    CType(rs("ID_SUCURSAL"), Long)
                )
                rs.Close()
                Return patio
            Else
                rs.Close()
                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PMPatioDao.GetById'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row from the DTO's idPatio, nombre, tipo and idSucursal fields. Each value is
    ''' bound through a typed parameter, so quotes in the text need no escaping.
    ''' </summary>
    Public Sub Create(ByVal patio As WRSincronizacion.com_brivivia_econtainer_model_dto_PmPatiosDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO PM_PATIOS (ID_PATIO, NOMBRE, TIPO_PATIO, ID_SUCURSAL) VALUES (@ID_PATIO, @NOMBRE, @TIPO_PATIO, @ID_SUCURSAL)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@ID_PATIO", SqlDbType.Int))
            cmd.Parameters("@ID_PATIO").Value = patio.idPatio
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = patio.nombre
            cmd.Parameters.Add(New SqlCeParameter("@TIPO_PATIO", SqlDbType.NVarChar))
            cmd.Parameters("@TIPO_PATIO").Value = patio.tipo
            cmd.Parameters.Add(New SqlCeParameter("@ID_SUCURSAL", SqlDbType.Int))
            cmd.Parameters("@ID_SUCURSAL").Value = patio.idSucursal
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PMPatioDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            ' Removes every row with no filter. If it runs under the same transaction as the later
            ' inserts, a rollback restores the previous rows.
            Dim sql As String = String.Format("DELETE FROM PM_PATIOS")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PMPatioDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

End Class
