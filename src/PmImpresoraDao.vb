' Manages printer records in PM_IMPRESORAS over a SQL Server Compact connection that the caller
' supplies, using NOMBRE as the key for lookups, updates, deletes and choosing the default. Reads
' build PmImpresoraBE objects by passing raw column values to its constructor. Create, Update,
' Delete and SetDefault return the affected row count from ExecuteNonQuery. The default printer is
' the row with PREDETERMINADA = 'Y'. SetDefault first calls ClearDefault to set every row to 'N',
' then marks the named row, with both steps on the same connection and transaction.
Imports System.Data.SqlServerCe

Public Class PmImpresoraDao

    ''' <summary>
    ''' Returns every printer, or an empty list for an empty table. The query has no ORDER BY, so
    ''' the order is not fixed.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) _
                                    As List(Of PmImpresoraBE)
        Try
            Dim sql As String = "SELECT * FROM PM_IMPRESORAS"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            Dim retorno As List(Of PmImpresoraBE) = New List(Of PmImpresoraBE)

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            While reader.Read
                ' Column values are passed as Object with no conversion. A NULL column, such as a
                ' PUERTO that Create stored as NULL, therefore reaches the constructor as
                ' DBNull.Value.
                retorno.Add(New PmImpresoraBE(reader.Item("NOMBRE"), _
                                                reader.Item("DRIVER"), _
                                                reader.Item("TIPO_PUERTO"), _
                                               reader.Item("PUERTO"), _
                                               reader.Item("PAGE_WIDTH"), _
                                               reader.Item("PREDETERMINADA")))
            End While

            reader.Close()

            Return retorno

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.GetList'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up one printer by name and returns Nothing when no row matches. If several rows share
    ''' the name, only the first one read is returned.
    ''' </summary>
    Public Function GetByName(ByVal nombre As String, _
                            ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) _
                                               As PmImpresoraBE
        Try
            ' The name is bound as a parameter rather than formatted into the SQL, so quotes
            ' inside a name need no escaping.
            Dim sql As String = "SELECT * FROM PM_IMPRESORAS WHERE NOMBRE = @NOMBRE"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            ' A Nothing name is sent as an empty string, so it matches only rows whose NOMBRE is
            ' empty.
            command.Parameters("@NOMBRE").Value = If(nombre, String.Empty)

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            If (reader.Read()) Then
                Dim retorno As PmImpresoraBE = New PmImpresoraBE(reader.Item("NOMBRE"), _
                                                                    reader.Item("DRIVER"), _
                                                                    reader.Item("TIPO_PUERTO"), _
                                                                    reader.Item("PUERTO"), _
                                                                    reader.Item("PAGE_WIDTH"), _
                                                                    reader.Item("PREDETERMINADA"))
                reader.Close()

                Return retorno
            End If

            reader.Close()

            Return Nothing

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.GetByName'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row marked 'Y', or Nothing when none is marked. SetDefault leaves at most
    ''' one row marked, but Create and Update write PREDETERMINADA exactly as given, so several rows
    ''' can carry 'Y'. In that case the query does not fix which one comes first.
    ''' </summary>
    Public Function GetDefault(ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) _
                                               As PmImpresoraBE
        Try
            Dim sql As String = String.Format("SELECT * FROM PM_IMPRESORAS WHERE PREDETERMINADA = 'Y'")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            Dim reader As SqlCeDataReader = command.ExecuteReader()
            If (reader.Read()) Then
                Dim retorno As PmImpresoraBE = New PmImpresoraBE(reader.Item("NOMBRE"), _
                                                                    reader.Item("DRIVER"), _
                                                                    reader.Item("TIPO_PUERTO"), _
                                                                    reader.Item("PUERTO"), _
                                                                    reader.Item("PAGE_WIDTH"), _
                                                                    reader.Item("PREDETERMINADA"))
                reader.Close()

                Return retorno
            End If

            reader.Close()

            Return Nothing

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.GetDefault'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Insert a printer object
    ''' </summary>
    ''' <param name="o">PRINTER DTO TO INSERT</param>
    ''' <param name="connection">Open connection</param>
    ''' <param name="transaction">Optional open transaction</param>
    ''' <remarks>Insert a printer object</remarks>
    Public Function Create(ByVal o As PmImpresoraBE, _
                            ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            ' The function returns the inserted row count, which is 1 on success. Inserting a row
            ' with 'Y' does not clear any other default.
            Dim sql As String = String.Format("INSERT INTO PM_IMPRESORAS " & _
                                              "(NOMBRE, DRIVER, TIPO_PUERTO, PUERTO, PAGE_WIDTH, PREDETERMINADA) " & _
                                              "VALUES (@NOMBRE, @DRIVER, @TIPO_PUERTO, @PUERTO, @PAGE_WIDTH, @PREDETERMINADA)")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = o.nombre

            command.Parameters.Add(New SqlCeParameter("@DRIVER", SqlDbType.NVarChar))
            command.Parameters("@DRIVER").Value = o.driver


            command.Parameters.Add(New SqlCeParameter("@TIPO_PUERTO", SqlDbType.NVarChar))
            command.Parameters("@TIPO_PUERTO").Value = o.tipoPuerto


            command.Parameters.Add(New SqlCeParameter("@PUERTO", SqlDbType.NVarChar))
            ' When puerto is a String, VB's "= Nothing" is true for both Nothing and an empty
            ' string, so either one stores NULL in PUERTO.
            If o.puerto = Nothing Then
                command.Parameters("@PUERTO").Value = DBNull.Value
            Else
                command.Parameters("@PUERTO").Value = o.puerto
            End If

            command.Parameters.Add(New SqlCeParameter("@PAGE_WIDTH", SqlDbType.Int))
            command.Parameters("@PAGE_WIDTH").Value = o.PageWidth


            command.Parameters.Add(New SqlCeParameter("@PREDETERMINADA", SqlDbType.NVarChar))
            command.Parameters("@PREDETERMINADA").Value = o.predeterminada

            Return command.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.Create'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Update a printer object
    ''' </summary>
    ''' <param name="o">PRINTER DTO TO UPDATE</param>
    ''' <param name="connection">Open connection</param>
    ''' <param name="transaction">Optional open transaction</param>
    ''' <remarks>Update a printer object except the name</remarks>
    Public Function Update(ByVal o As PmImpresoraBE, _
                            ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            ' NOMBRE is only the key here and this statement cannot change it. If no row has that
            ' name, nothing is updated, no error is raised and 0 is returned.
            Dim sql As String = String.Format("UPDATE PM_IMPRESORAS " & _
                                              "SET DRIVER=@DRIVER, TIPO_PUERTO=@TIPO_PUERTO, PUERTO=@PUERTO, PAGE_WIDTH=@PAGE_WIDTH," & _
                                              "PREDETERMINADA=@PREDETERMINADA " & _
                                              "WHERE NOMBRE=@NOMBRE")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@DRIVER", SqlDbType.NVarChar))
            command.Parameters("@DRIVER").Value = o.driver

            command.Parameters.Add(New SqlCeParameter("@TIPO_PUERTO", SqlDbType.NVarChar))
            command.Parameters("@TIPO_PUERTO").Value = o.tipoPuerto

            command.Parameters.Add(New SqlCeParameter("@PUERTO", SqlDbType.NVarChar))
            ' Same rule as in Create: an empty or Nothing port is written as NULL, so an update
            ' can never store an empty-string port.
            If o.puerto = Nothing Then
                command.Parameters("@PUERTO").Value = DBNull.Value
            Else
                command.Parameters("@PUERTO").Value = o.puerto
            End If

            command.Parameters.Add(New SqlCeParameter("@PAGE_WIDTH", SqlDbType.Int))
            command.Parameters("@PAGE_WIDTH").Value = o.PageWidth

            command.Parameters.Add(New SqlCeParameter("@PREDETERMINADA", SqlDbType.NVarChar))
            command.Parameters("@PREDETERMINADA").Value = o.predeterminada

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = o.nombre

            ' A count above 1 means several rows share the name, and all of them were changed.
            Return command.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.Update'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Deletes by name and returns the number of rows removed, or 0 when no row matches. Deleting
    ''' the default printer leaves no default unless another row also carries 'Y', and in that case
    ''' GetDefault returns Nothing.
    ''' </summary>
    Public Function Delete(ByVal nombre As String, _
                                ByRef connection As SqlCeConnection, _
                                Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            Dim sql As String = "DELETE FROM PM_IMPRESORAS WHERE NOMBRE = @NOMBRE"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            ' Uses the same Nothing-to-empty-string mapping as GetByName.
            command.Parameters("@NOMBRE").Value = If(nombre, String.Empty)

            Return command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.Delete'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Makes the named printer the only default: ClearDefault sets every row to 'N', then this
    ''' update sets 'Y' on the named row. The returned count comes only from this second statement.
    ''' For example, an unknown name returns 0, and by then every row has already been reset, so no
    ''' default remains.
    ''' </summary>
    Public Function SetDefault(ByVal nombre As String, _
                               ByRef connection As SqlCeConnection, _
                               Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            ' Runs before the marking update and on the same transaction, so a rollback restores
            ' the previous default together with any later failure. Without a transaction each
            ' statement commits on its own, so the reset is kept even if the marking fails.
            ClearDefault(connection, transaction)
            Dim sql As String = "UPDATE PM_IMPRESORAS SET PREDETERMINADA = 'Y' WHERE NOMBRE = @NOMBRE"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            command.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            command.Parameters("@NOMBRE").Value = If(nombre, String.Empty)

            Return command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.SetDefault'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Private helper for SetDefault. It updates every row with no filter and returns how many rows
    ''' it changed, a value SetDefault does not use.
    ''' </summary>
    Private Function ClearDefault(ByRef connection As SqlCeConnection, _
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            Dim sql As String = String.Format("UPDATE PM_IMPRESORAS SET PREDETERMINADA = 'N'")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            If Not transaction Is Nothing Then
                command.Transaction = transaction
            End If

            Return command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmImpresoraDao.ClearDefault'" & vbLf & ex.Message)
            Throw (ex)
        End Try
    End Function

End Class
