' Keeps surcharge headers in PM_SOBRECARGO and detail rows in PM_DETALLE_SOBRECARGO. It also
' resolves which surcharge applies to an ID_SUCURSAL and ID_NAVIERA pair on the date held in
' Device.fecha. Both lookups join header to detail. One returns the header PORCENTAJE for TIPO 'G'
' headers; the other returns a detail value for TIPO 'E' headers, matched on CODIGO_ELEMENTO,
' CODIGO_DANIO, CODIGO_REPARACION and TAMANIO. Inserts take pipe-separated text records split by
' position, and one detail record can fan out to several header ids. Every method uses the
' caller's connection and optional transaction, and logs failures before rethrowing them.
Imports System.Data.SqlServerCe

Public Class PmSobrecargoDao

#Region "PM_SOBRECARGO"

    ''' <summary>
    ''' Returns a PmSobrecargoBE built from the literal TIPO 'P', the header PORCENTAJE and a NULL
    ''' MONEDA, or Nothing when no header matches.
    ''' </summary>
    Public Function GetSobrecargoGeneral(ByVal idSucursal As Integer, ByVal idNaviera As Integer, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As PmSobrecargoBE
        Try

            ' Device.fecha is placed between quotes and compared inclusively with FECHA_INICIAL
            ' and FECHA_FINAL, so the match depends on that text converting to a date. The left
            ' join repeats a header once per detail row, and those repeats all carry the same
            ' PORCENTAJE.
            Dim sql As String = String.Format("SELECT 'P' AS TIPO, PM_SOBRECARGO.PORCENTAJE AS VALOR, NULL AS MONEDA " & _
                                            "FROM  PM_SOBRECARGO LEFT OUTER JOIN " & _
                                            "      PM_DETALLE_SOBRECARGO ON PM_SOBRECARGO.ID_SOBRECARGO = PM_DETALLE_SOBRECARGO.ID_SOBRECARGO " & _
                                            "WHERE (PM_SOBRECARGO.ID_SUCURSAL = {0}) AND (PM_SOBRECARGO.ID_NAVIERA = {1}) AND (PM_SOBRECARGO.TIPO = 'G') AND ('{2}' BETWEEN FECHA_INICIAL AND FECHA_FINAL)" _
                                            , idSucursal, idNaviera, Device.fecha)

            Dim cmd As New SqlCeCommand(sql, connection)

            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            Dim rs As SqlCeDataReader = cmd.ExecuteReader()
            Dim sobrecargo As PmSobrecargoBE = Nothing

            ' Only the first row is used. If several headers match, there is no ORDER BY, so which
            ' one is returned is not fixed.
            If rs.Read() Then
                ' The NULL MONEDA comes back as DBNull. TryCast turns that into Nothing, where a
                ' CType cast would throw.
                sobrecargo = New PmSobrecargoBE(
                    CType(rs("TIPO"), String),
                    CType(rs("VALOR"), Double),
                    TryCast(rs("MONEDA"), String)
                )
            End If
            rs.Close()

            Return sobrecargo

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSobrecargoDao.GetSobrecargoGeneral'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Resolves a detail-level surcharge from a TIPO 'E' header valid on Device.fecha. The detail
    ''' row must match the three code strings, and its TAMANIO must fit the given size.
    ''' </summary>
    Public Function GetSobrecargoEspecifico(ByVal idSucursal As Integer, ByVal idNaviera As Integer,
                                            ByVal cod_elemento As String, ByVal cod_danio As String,
                                            ByVal cod_reparacion As String, ByVal tamanio As Integer,
                                            ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As PmSobrecargoBE
        Try
            ' The WHERE clause tests detail columns, so headers without details drop out and the
            ' left join acts like an inner join. A detail TAMANIO of 0 matches any requested size.
            ' For tamanio 40, rows with TAMANIO 0 and 40 both qualify, and with no ORDER BY either
            ' may be returned.
            Dim sql As String = String.Format("SELECT PM_DETALLE_SOBRECARGO.TIPO, PM_DETALLE_SOBRECARGO.VALOR, PM_DETALLE_SOBRECARGO.MONEDA " & _
                                            "FROM  PM_SOBRECARGO LEFT OUTER JOIN " & _
                                            "      PM_DETALLE_SOBRECARGO ON PM_SOBRECARGO.ID_SOBRECARGO = PM_DETALLE_SOBRECARGO.ID_SOBRECARGO " & _
                                            "WHERE (PM_SOBRECARGO.ID_SUCURSAL = {0}) AND (PM_SOBRECARGO.ID_NAVIERA = {1}) AND (PM_SOBRECARGO.TIPO = 'E') " & _
                                            "AND ('{2}' BETWEEN FECHA_INICIAL AND FECHA_FINAL) AND (PM_DETALLE_SOBRECARGO.CODIGO_ELEMENTO = @CODIGO_ELEMENTO) AND " & _
                                            "      (PM_DETALLE_SOBRECARGO.CODIGO_DANIO = @CODIGO_DANIO) AND (PM_DETALLE_SOBRECARGO.CODIGO_REPARACION = @CODIGO_REPARACION) AND (PM_DETALLE_SOBRECARGO.TAMANIO = 0 OR PM_DETALLE_SOBRECARGO.TAMANIO = {3})" _
                                            , idSucursal, idNaviera, Device.fecha, tamanio)

            Dim cmd As New SqlCeCommand(sql, connection)

            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            ' The three codes go through parameters, with Nothing sent as an empty string. The
            ' numeric ids, the size and the date are formatted into the SQL text instead.
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_ELEMENTO").Value = If(cod_elemento, String.Empty)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DANIO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_DANIO").Value = If(cod_danio, String.Empty)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_REPARACION", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_REPARACION").Value = If(cod_reparacion, String.Empty)

            Dim rs As SqlCeDataReader = cmd.ExecuteReader()
            Dim sobrecargo As PmSobrecargoBE = Nothing

            ' Unlike the general lookup, TIPO, VALOR and MONEDA all come from the detail row, so
            ' MONEDA may hold a non-NULL value.
            If rs.Read() Then
                sobrecargo = New PmSobrecargoBE(
                    CType(rs("TIPO"), String),
                    CType(rs("VALOR"), Double),
                    TryCast(rs("MONEDA"), String)
                )
            End If
            rs.Close()

            Return sobrecargo

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSobrecargoDao.GetSobrecargoEspecifico'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Expects at least seven pipe-separated fields, in this order: ID_SOBRECARGO, ID_NAVIERA,
    ''' ID_SUCURSAL, FECHA_INICIAL, FECHA_FINAL, TIPO, PORCENTAJE. Fewer fields raise
    ''' IndexOutOfRangeException, which is logged and rethrown. Returns the row count from
    ''' ExecuteNonQuery.
    ''' </summary>
    Public Function Create(ByVal o As String, ByRef connection As SqlCeConnection,
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            ' Fields after the seventh are ignored. A Nothing record fails right here, on Split.
            Dim separacion() As String = o.Split(CChar("|"))

            Dim sql As String = String.Format("INSERT INTO PM_SOBRECARGO (ID_SOBRECARGO, ID_NAVIERA, ID_SUCURSAL, FECHA_INICIAL, " & _
                                                     "FECHA_FINAL, TIPO, PORCENTAJE) VALUES (@ID_SOBRECARGO, @ID_NAVIERA, @ID_SUCURSAL, @FECHA_INICIAL, " & _
                                                     "@FECHA_FINAL, @TIPO, @PORCENTAJE)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@ID_SOBRECARGO", SqlDbType.Int))
            ' The id and percentage fields stay strings here. The provider converts them to the
            ' declared parameter types when the command runs.
            cmd.Parameters("@ID_SOBRECARGO").Value = separacion(0)
            cmd.Parameters.Add(New SqlCeParameter("@ID_NAVIERA", SqlDbType.Int))
            cmd.Parameters("@ID_NAVIERA").Value = separacion(1)

            cmd.Parameters.Add(New SqlCeParameter("@ID_SUCURSAL", SqlDbType.Int))
            cmd.Parameters("@ID_SUCURSAL").Value = separacion(2)
            cmd.Parameters.Add(New SqlCeParameter("@FECHA_INICIAL", SqlDbType.DateTime))
            ' Convert.ToDateTime parses by the current culture, so the record's date text must be
            ' in a form that culture accepts.
            cmd.Parameters("@FECHA_INICIAL").Value = Convert.ToDateTime(separacion(3))
            cmd.Parameters.Add(New SqlCeParameter("@FECHA_FINAL", SqlDbType.DateTime))
            cmd.Parameters("@FECHA_FINAL").Value = Convert.ToDateTime(separacion(4))
            cmd.Parameters.Add(New SqlCeParameter("@TIPO", SqlDbType.NChar))
            cmd.Parameters("@TIPO").Value = separacion(5)
            cmd.Parameters.Add(New SqlCeParameter("@PORCENTAJE", SqlDbType.Float))
            cmd.Parameters("@PORCENTAJE").Value = separacion(6)

            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSobrecargoDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Deletes only the header rows. Detail rows are cleared separately by DeleteDetalleAll, so
    ''' emptying both tables takes both calls.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("DELETE FROM PM_SOBRECARGO")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSobrecargoDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

#End Region

#Region "PM_DETALLE_SOBRECARGO"

    ''' <summary>
    ''' Inserts one detail row per id listed in the comma-separated first field, all sharing fields
    ''' 1 to 7. For example, "3, 5|..." inserts two rows and returns 2. Rows are written one at a
    ''' time, so after a failure partway the earlier rows remain unless the caller's transaction is
    ''' rolled back.
    ''' </summary>
    Public Function CreateDetalle(ByVal o As String, ByRef connection As SqlCeConnection,
                            Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            ' sql is declared outside the inner Try so the inner handler can add the statement
            ' text to its log line.
            Dim sql As String = ""

            Try
                Dim separacion() As String = o.Split(CChar("|"))
                Dim ids() As String = separacion(0).Split(CChar(","))

                For Each idsobrecargo As String In ids
                    sql = "INSERT INTO PM_DETALLE_SOBRECARGO (ID_SOBRECARGO, CODIGO_ELEMENTO, CODIGO_DANIO, " & _
                          "CODIGO_REPARACION, TAMANIO, TIPO, VALOR, MONEDA) VALUES (@ID_SOBRECARGO, @CODIGO_ELEMENTO, @CODIGO_DANIO, " & _
                          "@CODIGO_REPARACION, @TAMANIO, @TIPO, @VALOR, @MONEDA)"

                    Dim cmd As New SqlCeCommand(sql, connection)
                    If (Not (transaction Is Nothing)) Then
                        cmd.Transaction = transaction
                    End If

                    cmd.Parameters.Add(New SqlCeParameter("@ID_SOBRECARGO", SqlDbType.Int))
                    ' Each id is trimmed, so the space after a comma, as in "3, 5", does not reach
                    ' the Int parameter.
                    cmd.Parameters("@ID_SOBRECARGO").Value = idsobrecargo.Trim()
                    cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
                    cmd.Parameters("@CODIGO_ELEMENTO").Value = separacion(1)
                    cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DANIO", SqlDbType.NVarChar))
                    cmd.Parameters("@CODIGO_DANIO").Value = separacion(2)
                    cmd.Parameters.Add(New SqlCeParameter("@CODIGO_REPARACION", SqlDbType.NVarChar))
                    cmd.Parameters("@CODIGO_REPARACION").Value = separacion(3)
                    cmd.Parameters.Add(New SqlCeParameter("@TAMANIO", SqlDbType.Int))
                    cmd.Parameters("@TAMANIO").Value = separacion(4).Trim()
                    cmd.Parameters.Add(New SqlCeParameter("@TIPO", SqlDbType.NVarChar))
                    cmd.Parameters("@TIPO").Value = separacion(5)
                    cmd.Parameters.Add(New SqlCeParameter("@VALOR", SqlDbType.Float))
                    cmd.Parameters("@VALOR").Value = separacion(6).Trim()
                    cmd.Parameters.Add(New SqlCeParameter("@MONEDA", SqlDbType.NVarChar))
                    ' MONEDA goes through ValorMoneda, so the text NULL becomes a database NULL
                    ' and a quoted value loses its quotes.
                    cmd.Parameters("@MONEDA").Value = ValorMoneda(separacion(7))

                    cmd.ExecuteNonQuery()
                Next

                Return ids.Length
            Catch ex As Exception
                ' The inner handler logs with the SQL text. The outer handler then logs the same
                ' exception again before it reaches the caller.
                Debug.WriteLine("Excepcion en 'PmSobrecargoDao.CreateDetalle'" & vbLf & sql & ex.Message)
                Throw ex
            End Try
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSobrecargoDao.CreateDetalle'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Turns a raw MONEDA field into a parameter value. "null" in any letter case gives
    ''' DBNull.Value. A value wrapped in single quotes, such as 'A''B', is unwrapped to A'B with
    ''' doubled quotes collapsed. Anything else, such as " XYZ ", comes back trimmed as XYZ. A lone
    ''' ' is only one character long, so it is returned unchanged.
    ''' </summary>
    Private Shared Function ValorMoneda(ByVal texto As String) As Object
        Dim valor As String = texto.Trim()
        If String.Compare(valor, "NULL", True) = 0 Then
            Return DBNull.Value
        End If
        If valor.Length >= 2 AndAlso valor.StartsWith("'") AndAlso valor.EndsWith("'") Then
            Return valor.Substring(1, valor.Length - 2).Replace("''", "'")
        End If
        Return valor
    End Function

    Public Sub DeleteDetalleAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            ' Empties the detail table only. PM_SOBRECARGO is left untouched.
            Dim sql As String = String.Format("DELETE FROM PM_DETALLE_SOBRECARGO")
            Dim cmd As New SqlCeCommand(sql, connection)
            If (Not (transaction Is Nothing)) Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmSobrecargoDao.DeleteDetalleAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

#End Region

End Class
