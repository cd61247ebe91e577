' Reads, creates, deletes and updates guía rows of the IP_GUIA table in a SQL Server Compact
' database. GetList and GetById run the same select, which inner-joins ten lookup tables, and turn
' each row into an IpGuiaBE through its positional constructor. Create takes its new key from
' GetNextId, and both run inside the caller's transaction, as does Delete. Every method uses a
' connection the caller has already opened and never opens or closes it. Each method logs any
' exception to debug output and then throws it again.
Imports System.Data.SqlServerCe


''' <summary>
''' Has no fields, so one instance holds no state between calls and can be reused for any number of
''' operations.
''' </summary>
Public Class IpGuiaDao

    ''' <summary>
    ''' Returns every guía that has a match in all joined tables, oldest inspection date first. When
    ''' nothing matches it returns an empty list, not Nothing.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) As List(Of IpGuiaBE)
        Try
            ' Because every join is INNER, a guía appears only if each of its foreign keys is
            ' non-null and finds its row. A guía that Create stored with a NULL ID_TRANSPORTADOR
            ' is therefore left out. Several tables have a NOMBRE column, so the aliases give each
            ' one a distinct name for the reader. ID_MATERIAL and ID_TIPO_CONTENEDOR are each
            ' selected twice, but the join conditions make both copies equal, so a lookup by name
            ' returns the same number either way.
            Dim sql As String = "SELECT IP_GUIA.ID_GUIA, IP_GUIA.ID_DOCUMENTO, IP_GUIA.NUMERO_CONTRATO, PM_SUCURSAL.ID_SUCURSAL, PM_SUCURSAL.NOMBRE AS SUCURSAL, PM_PATIOS.ID_PATIO, " & _
                           "       PM_PATIOS.NOMBRE AS PATIO, PM_PATIOS.TIPO_PATIO, NV_NAVIERA.ID_NAVIERA, NV_NAVIERA.NOMBRE AS NAVIERA, NV_NAVIERA.ID_TABLA, " & _
                           "       TR_TRANSPORTADORA.ID_TRANSPORTADORA, TR_TRANSPORTADORA.NOMBRE AS TRANSPORTADORA, CN_CONTENEDOR.ID_CONTENEDOR, " & _
                           "       CN_CONTENEDOR.SIGLA, CN_CONTENEDOR.NUMERO, CN_CONTENEDOR.DIGITO, CN_CONTENEDOR.ID_TIPO_CONTENEDOR, " & _
                           "       CN_CONTENEDOR.ID_MATERIAL, CN_CONTENEDOR.FECHA_FABRICACION, CN_CONTENEDOR.MAX_WEIGHT, CN_CONTENEDOR.TARA, " & _
                           "       CN_ESTADO_FISICO.ID_ESTADO_FISICO, CN_ESTADO_FISICO.NOMBRE AS ESTADO_FISICO, PM_TIPO_MOVIMIENTO.ID_TIPO_MOVIMIENTO, " & _
                           "       PM_TIPO_MOVIMIENTO.NOMBRE AS TIPO_MOVIMIENTO, PM_CLASE_MOVIMIENTO.ID_CLASE_MOVIMIENTO, " & _
                           "       PM_CLASE_MOVIMIENTO.NOMBRE AS CLASE_MOVIMIENTO, IP_GUIA.INSPECTOR, " & _
                           "       IP_GUIA.ID_CLIENTE, IP_GUIA.NOMBRE_CLIENTE AS NOMBRE_CLIENTE, IP_GUIA.CEDULA_CONDUCTOR, IP_GUIA.NOMBRE_CONDUCTOR, " & _
                           "       IP_GUIA.PLACA_CAMION, IP_GUIA.FULL_EMPTY, IP_GUIA.FECHA_INSPECCION, IP_GUIA.OXIDACION, IP_GUIA.PRECINTO, IP_GUIA.TASA, " & _
                           "       IP_GUIA.TOTAL_HORAS_HOMBRE, IP_GUIA.VALOR_TOTAL_HORAS_HOMBRE, IP_GUIA.VALOR_TOTAL_MATERIAL, IP_GUIA.VALOR_SUBTOTAL, " & _
                           "       IP_GUIA.VALOR_IVA, IP_GUIA.VALOR_TOTAL, IP_GUIA.TIPO_INSPECCION, IP_GUIA.ESTADO_ENVIO, IP_GUIA.BL, " & _
                           "       CN_MATERIAL.ID_MATERIAL, CN_MATERIAL.NOMBRE AS MATERIAL, " & _
                           "       CN_TIPO_CONTENEDOR.ID_TIPO_CONTENEDOR, CN_TIPO_CONTENEDOR.NOMBRE AS TIPO_CONTENEDOR, CN_TIPO_CONTENEDOR.TAMANIO" & _
                           " FROM   IP_GUIA " & _
                           " INNER JOIN PM_SUCURSAL ON IP_GUIA.ID_SUCURSAL = PM_SUCURSAL.ID_SUCURSAL " & _
                           " INNER JOIN PM_PATIOS ON IP_GUIA.ID_PATIO = PM_PATIOS.ID_PATIO " & _
                           " INNER JOIN NV_NAVIERA ON IP_GUIA.ID_NAVIERA = NV_NAVIERA.ID_NAVIERA " & _
                           " INNER JOIN CN_CONTENEDOR ON IP_GUIA.ID_CONTENEDOR = CN_CONTENEDOR.ID_CONTENEDOR " & _
                           " INNER JOIN CN_MATERIAL ON CN_CONTENEDOR.ID_MATERIAL = CN_MATERIAL.ID_MATERIAL " & _
                           " INNER JOIN CN_TIPO_CONTENEDOR ON CN_CONTENEDOR.ID_TIPO_CONTENEDOR = CN_TIPO_CONTENEDOR.ID_TIPO_CONTENEDOR " & _
                           " INNER JOIN TR_TRANSPORTADORA ON IP_GUIA.ID_TRANSPORTADOR = TR_TRANSPORTADORA.ID_TRANSPORTADORA " & _
                           " INNER JOIN PM_TIPO_MOVIMIENTO ON IP_GUIA.ID_TIPO_MOVIMIENTO = PM_TIPO_MOVIMIENTO.ID_TIPO_MOVIMIENTO " & _
                           " INNER JOIN PM_CLASE_MOVIMIENTO ON IP_GUIA.ID_CLASE_MOVIMIENTO = PM_CLASE_MOVIMIENTO.ID_CLASE_MOVIMIENTO " & _
                           " INNER JOIN CN_ESTADO_FISICO ON IP_GUIA.ID_ESTADO_FISICO = CN_ESTADO_FISICO.ID_ESTADO_FISICO" & _
                           " ORDER BY IP_GUIA.FECHA_INSPECCION"
            Dim command As New SqlCeCommand(sql, connection)
            Dim lista As New List(Of IpGuiaBE)
            ' No transaction is assigned to this command, so the read does not take part in any
            ' transaction the caller has open.
            Dim reader As SqlCeDataReader = command.ExecuteReader()

            While reader.Read
                ' The constructor arguments are positional, so their order must follow the
                ' IpGuiaBE constructor rather than the select list; BL, for example, is fourth
                ' here but comes near the end of the SELECT. CInt, CStr, CDate and CDbl throw on
                ' DBNull, so every column converted this way must be non-null in the database.
                ' ID_DOCUMENTO, ID_CLIENTE and NOMBRE_CLIENTE are passed as raw objects, so the
                ' NULLs that Create can write reach the constructor as DBNull.
                Dim guia As New IpGuiaBE( _
                                            CInt(reader("ID_GUIA")), _
                                            reader("ID_DOCUMENTO"), _
                                            CStr(reader("NUMERO_CONTRATO")), _
                                            CStr(reader("BL")), _
                                            CInt(reader("ID_SUCURSAL")), _
                                            CStr(reader("SUCURSAL")), _
                                            CInt(reader("ID_PATIO")), _
                                            CStr(reader("PATIO")), _
                                            CStr(reader("TIPO_PATIO")), _
                                            CInt(reader("ID_NAVIERA")), _
                                            CStr(reader("NAVIERA")), _
                                            CInt(reader("ID_TABLA")), _
                                            CInt(reader("ID_TRANSPORTADORA")), _
                                            CStr(reader("TRANSPORTADORA")), _
                                            CInt(reader("ID_CONTENEDOR")), _
                                            CStr(reader("SIGLA")), _
                                            CStr(reader("NUMERO")), _
                                            CStr(reader("DIGITO")), _
                                            CInt(reader("ID_MATERIAL")), _
                                            CStr(reader("MATERIAL")), _
                                            CInt(reader("ID_TIPO_CONTENEDOR")), _
                                            CStr(reader("TIPO_CONTENEDOR")), _
                                            CInt(reader("TAMANIO")), _
                                            CDate(reader("FECHA_FABRICACION")), _
                                            CInt(reader("MAX_WEIGHT")), _
                                            CInt(reader("TARA")), _
                                            CInt(reader("ID_ESTADO_FISICO")), _
                                            CStr(reader("ESTADO_FISICO")), _
                                            CInt(reader("ID_TIPO_MOVIMIENTO")), _
                                            CStr(reader("TIPO_MOVIMIENTO")), _
                                            CInt(reader("ID_CLASE_MOVIMIENTO")), _
                                            CStr(reader("CLASE_MOVIMIENTO")), _
                                            CStr(reader("INSPECTOR")), _
                                            reader("ID_CLIENTE"), _
                                            reader("NOMBRE_CLIENTE"), _
                                            CStr(reader("CEDULA_CONDUCTOR")), _
                                            CStr(reader("NOMBRE_CONDUCTOR")), _
                                            CStr(reader("PLACA_CAMION")), _
                                            CStr(reader("FULL_EMPTY")), _
                                            CDate(reader("FECHA_INSPECCION")), _
                                            CStr(reader("OXIDACION")), _
                                            CStr(reader("PRECINTO")), _
                                            CDbl(reader("TASA")), _
                                            CDbl(reader("TOTAL_HORAS_HOMBRE")), _
                                            CDbl(reader("VALOR_TOTAL_HORAS_HOMBRE")), _
                                            CDbl(reader("VALOR_TOTAL_MATERIAL")), _
                                            CDbl(reader("VALOR_SUBTOTAL")), _
                                            CDbl(reader("VALOR_IVA")), _
                                            CDbl(reader("VALOR_TOTAL")), _
                                            CStr(reader("TIPO_INSPECCION")), _
                                            CStr(reader("ESTADO_ENVIO")))
                lista.Add(guia)
            End While

            ' The reader is closed before the list is returned, which frees it for the next
            ' command on the same connection, and the connection itself stays open for the caller.
            reader.Close()

            Return lista
        Catch excepcion As Exception
            ' Logs the method name and message, then rethrows, so the exception still reaches the
            ' caller and nothing is swallowed; every method here follows the same pattern.
            Debug.WriteLine("Excepcion en 'IpGuiaDao.GetList'" + vbLf + excepcion.Message)
            Throw excepcion
        End Try
    End Function

    ''' <summary>
    ''' Returns the guía whose ID_GUIA equals id, or Nothing when there is no such row or the inner
    ''' joins exclude it.
    ''' </summary>
    Public Function GetById(ByVal id As String, ByRef connection As SqlCeConnection) As IpGuiaBE
        Try
            ' The select list and joins repeat those in GetList, so any column added or renamed
            ' must be changed in both queries and in both constructor calls.
            Dim sql As String = "SELECT IP_GUIA.ID_GUIA, IP_GUIA.ID_DOCUMENTO, IP_GUIA.NUMERO_CONTRATO, PM_SUCURSAL.ID_SUCURSAL, PM_SUCURSAL.NOMBRE AS SUCURSAL, PM_PATIOS.ID_PATIO, " & _
                           "       PM_PATIOS.NOMBRE AS PATIO, PM_PATIOS.TIPO_PATIO, NV_NAVIERA.ID_NAVIERA, NV_NAVIERA.NOMBRE AS NAVIERA, NV_NAVIERA.ID_TABLA, " & _
                           "       TR_TRANSPORTADORA.ID_TRANSPORTADORA, TR_TRANSPORTADORA.NOMBRE AS TRANSPORTADORA, CN_CONTENEDOR.ID_CONTENEDOR, " & _
                           "       CN_CONTENEDOR.SIGLA, CN_CONTENEDOR.NUMERO, CN_CONTENEDOR.DIGITO, CN_CONTENEDOR.ID_TIPO_CONTENEDOR, " & _
                           "       CN_CONTENEDOR.ID_MATERIAL, CN_CONTENEDOR.FECHA_FABRICACION, CN_CONTENEDOR.MAX_WEIGHT, CN_CONTENEDOR.TARA, " & _
                           "       CN_ESTADO_FISICO.ID_ESTADO_FISICO, CN_ESTADO_FISICO.NOMBRE AS ESTADO_FISICO, PM_TIPO_MOVIMIENTO.ID_TIPO_MOVIMIENTO, " & _
                           "       PM_TIPO_MOVIMIENTO.NOMBRE AS TIPO_MOVIMIENTO, PM_CLASE_MOVIMIENTO.ID_CLASE_MOVIMIENTO, " & _
                           "       PM_CLASE_MOVIMIENTO.NOMBRE AS CLASE_MOVIMIENTO, IP_GUIA.INSPECTOR, " & _
                           "       IP_GUIA.ID_CLIENTE, IP_GUIA.NOMBRE_CLIENTE AS NOMBRE_CLIENTE, IP_GUIA.CEDULA_CONDUCTOR, IP_GUIA.NOMBRE_CONDUCTOR, " & _
                           "       IP_GUIA.PLACA_CAMION, IP_GUIA.FULL_EMPTY, IP_GUIA.FECHA_INSPECCION, IP_GUIA.OXIDACION, IP_GUIA.PRECINTO, IP_GUIA.TASA, " & _
                           "       IP_GUIA.TOTAL_HORAS_HOMBRE, IP_GUIA.VALOR_TOTAL_HORAS_HOMBRE, IP_GUIA.VALOR_TOTAL_MATERIAL, IP_GUIA.VALOR_SUBTOTAL, " & _
                           "       IP_GUIA.VALOR_IVA, IP_GUIA.VALOR_TOTAL, IP_GUIA.TIPO_INSPECCION, IP_GUIA.ESTADO_ENVIO, IP_GUIA.BL, " & _
                           "       CN_MATERIAL.ID_MATERIAL, CN_MATERIAL.NOMBRE AS MATERIAL, " & _
                           "       CN_TIPO_CONTENEDOR.ID_TIPO_CONTENEDOR, CN_TIPO_CONTENEDOR.NOMBRE AS TIPO_CONTENEDOR, CN_TIPO_CONTENEDOR.TAMANIO" & _
                           " FROM   IP_GUIA " & _
                           " INNER JOIN PM_SUCURSAL ON IP_GUIA.ID_SUCURSAL = PM_SUCURSAL.ID_SUCURSAL " & _
                           " INNER JOIN PM_PATIOS ON IP_GUIA.ID_PATIO = PM_PATIOS.ID_PATIO " & _
                           " INNER JOIN NV_NAVIERA ON IP_GUIA.ID_NAVIERA = NV_NAVIERA.ID_NAVIERA " & _
                           " INNER JOIN CN_CONTENEDOR ON IP_GUIA.ID_CONTENEDOR = CN_CONTENEDOR.ID_CONTENEDOR " & _
                           " INNER JOIN CN_MATERIAL ON CN_CONTENEDOR.ID_MATERIAL = CN_MATERIAL.ID_MATERIAL " & _
                           " INNER JOIN CN_TIPO_CONTENEDOR ON CN_CONTENEDOR.ID_TIPO_CONTENEDOR = CN_TIPO_CONTENEDOR.ID_TIPO_CONTENEDOR " & _
                           " INNER JOIN TR_TRANSPORTADORA ON IP_GUIA.ID_TRANSPORTADOR = TR_TRANSPORTADORA.ID_TRANSPORTADORA " & _
                           " INNER JOIN PM_TIPO_MOVIMIENTO ON IP_GUIA.ID_TIPO_MOVIMIENTO = PM_TIPO_MOVIMIENTO.ID_TIPO_MOVIMIENTO " & _
                           " INNER JOIN PM_CLASE_MOVIMIENTO ON IP_GUIA.ID_CLASE_MOVIMIENTO = PM_CLASE_MOVIMIENTO.ID_CLASE_MOVIMIENTO " & _
                           " INNER JOIN CN_ESTADO_FISICO ON IP_GUIA.ID_ESTADO_FISICO = CN_ESTADO_FISICO.ID_ESTADO_FISICO" & _
                           " WHERE ID_GUIA = @ID_GUIA"
            Dim command As New SqlCeCommand(sql, connection)
            ' The id is bound as an NVarChar parameter and passed through as text, never
            ' concatenated into the SQL.
            command.Parameters.Add(New SqlCeParameter("@ID_GUIA", Data.SqlDbType.NVarChar))
            command.Parameters("@ID_GUIA").Value = id
            Dim reader As SqlCeDataReader = command.ExecuteReader()
            ' Only the first row is read. Create gives each guía a distinct ID_GUIA, so at most
            ' one row is expected.
            If reader.Read() Then
                Dim guia As New IpGuiaBE( _
                                        CInt(reader("ID_GUIA")), _
                                        reader("ID_DOCUMENTO"), _
                                        CStr(reader("NUMERO_CONTRATO")), _
                                        CStr(reader("BL")), _
                                        CInt(reader("ID_SUCURSAL")), _
                                        CStr(reader("SUCURSAL")), _
                                        CInt(reader("ID_PATIO")), _
                                        CStr(reader("PATIO")), _
                                        CStr(reader("TIPO_PATIO")), _
                                        CInt(reader("ID_NAVIERA")), _
                                        CStr(reader("NAVIERA")), _
                                        CInt(reader("ID_TABLA")), _
                                        CInt(reader("ID_TRANSPORTADORA")), _
                                        CStr(reader("TRANSPORTADORA")), _
                                        CInt(reader("ID_CONTENEDOR")), _
                                        CStr(reader("SIGLA")), _
                                        CStr(reader("NUMERO")), _
                                        CStr(reader("DIGITO")), _
                                        CInt(reader("ID_MATERIAL")), _
                                        CStr(reader("MATERIAL")), _
                                        CInt(reader("ID_TIPO_CONTENEDOR")), _
                                        CStr(reader("TIPO_CONTENEDOR")), _
                                        CInt(reader("TAMANIO")), _
                                        CDate(reader("FECHA_FABRICACION")), _
                                        CInt(reader("MAX_WEIGHT")), _
                                        CInt(reader("TARA")), _
                                        CInt(reader("ID_ESTADO_FISICO")), _
                                        CStr(reader("ESTADO_FISICO")), _
                                        CInt(reader("ID_TIPO_MOVIMIENTO")), _
                                        CStr(reader("TIPO_MOVIMIENTO")), _
                                        CInt(reader("ID_CLASE_MOVIMIENTO")), _
                                        CStr(reader("CLASE_MOVIMIENTO")), _
                                        CStr(reader("INSPECTOR")), _
                                        reader("ID_CLIENTE"), _
                                        reader("NOMBRE_CLIENTE"), _
                                        CStr(reader("CEDULA_CONDUCTOR")), _
                                        CStr(reader("NOMBRE_CONDUCTOR")), _
                                        CStr(reader("PLACA_CAMION")), _
                                        CStr(reader("FULL_EMPTY")), _
                                        CDate(reader("FECHA_INSPECCION")), _
                                        CStr(reader("OXIDACION")), _
                                        CStr(reader("PRECINTO")), _
                                        CDbl(reader("TASA")), _
                                        CDbl(reader("TOTAL_HORAS_HOMBRE")), _
                                        CDbl(reader("VALOR_TOTAL_HORAS_HOMBRE")), _
                                        CDbl(reader("VALOR_TOTAL_MATERIAL")), _
                                        CDbl(reader("VALOR_SUBTOTAL")), _
                                        CDbl(reader("VALOR_IVA")), _
                                        CDbl(reader("VALOR_TOTAL")), _
                                        CStr(reader("TIPO_INSPECCION")), _
                                        CStr(reader("ESTADO_ENVIO")))
                ' The reader must be closed here because Return leaves the block before the Close
                ' call that follows.
                reader.Close()
                Return guia
            End If
            reader.Close()
            ' Callers must check for Nothing, which covers both a missing id and a guía hidden by
            ' the joins.
            Return Nothing
        Catch excepcion As Exception
            Debug.WriteLine("Excepcion en 'IpGuiaDao.GetById'" + vbLf + excepcion.Message)
            Throw excepcion
        End Try
    End Function

    ''' <summary>
    ''' Deletes one guía by its integer key inside the caller's transaction. Returns the count from
    ''' ExecuteNonQuery: 1 when the row existed, 0 when it did not.
    ''' </summary>
    Public Function Delete(ByVal idGuia As Integer, ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            Dim sql As String = "DELETE FROM IP_GUIA WHERE ID_GUIA = @ID_GUIA"
            Dim command As New SqlCeCommand(sql, connection)
            ' Enlists the delete in the caller's transaction, so it commits or rolls back together
            ' with the caller's other work.
            command.Transaction = transaction
            command.Parameters.Add(New SqlCeParameter("@ID_GUIA", Data.SqlDbType.Int))
            command.Parameters("@ID_GUIA").Value = idGuia
            Return command.ExecuteNonQuery()
        Catch excepcion As Exception
            Debug.WriteLine("Excepcion en 'IpGuiaDao.Delete'" + vbLf + excepcion.Message)
            Throw excepcion
        End Try
    End Function

    ''' <summary>
    ''' Sets ESTADO_ENVIO on one guía and returns the affected-row count boxed as Object: 1 on a
    ''' match, 0 for an unknown id. No transaction is assigned, so the update is not part of any
    ''' transaction the caller holds.
    ''' </summary>
    Public Function UpdateEstado(ByRef connection As SqlCeConnection, ByVal idGuia As Integer, ByVal estado As String) As Object
        Try
            Dim sql As String = "UPDATE IP_GUIA SET ESTADO_ENVIO = @ESTADO_ENVIO WHERE ID_GUIA = @ID_GUIA"
            Dim command As New SqlCeCommand(sql, connection)
            command.Parameters.Add(New SqlCeParameter("@ESTADO_ENVIO", Data.SqlDbType.NChar))
            ' A Nothing estado is stored as an empty string rather than NULL.
            command.Parameters("@ESTADO_ENVIO").Value = If(estado, "")
            command.Parameters.Add(New SqlCeParameter("@ID_GUIA", Data.SqlDbType.Int))
            command.Parameters("@ID_GUIA").Value = idGuia
            Return command.ExecuteNonQuery()
        Catch excepcion As Exception
            Debug.WriteLine("Excepcion en 'IpGuiaDao.UpdateEstado'" + vbLf + excepcion.Message)
            Throw excepcion
        End Try
    End Function

    ''' <summary>
    ''' Computes the next key as the highest ID_GUIA plus one, read from the first row of a
    ''' descending sort. With keys 3, 7 and 12 the first row is 12, so it returns 13; an empty table
    ''' returns 1. If 12 is then deleted, the next call returns 12 again, while gaps below the
    ''' highest key are never reused.
    ''' </summary>
    Private Function GetNextId(ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            ' String.Format with no arguments returns the text unchanged. SELECT * fetches every
            ' column, but only ID_GUIA of the first row is used.
            Dim sql As String = String.Format("SELECT * FROM IP_GUIA ORDER BY ID_GUIA DESC")
            Dim command As New SqlCeCommand(sql, connection)
            ' Running inside the caller's transaction means a guía inserted earlier in the same
            ' transaction is counted, so two Creates in one transaction get consecutive keys.
            command.Transaction = transaction
            Dim id As Integer
            Dim reader As SqlCeDataReader = command.ExecuteReader()
            id = 1
            If reader.Read() Then
                ' The reader value is an Object, so the addition is late-bound. It yields the
                ' stored key plus one, which is assigned to the Integer.
                id = reader("ID_GUIA") + 1
            End If
            reader.Close()
            Return id
        Catch excepcion As Exception
            Debug.WriteLine("Excepcion en 'IpGuiaDao.GetNextId'" + vbLf + excepcion.Message)
            Throw excepcion
        End Try
    End Function

    ''' <summary>
    ''' Inserts one guía and returns the key it assigned. The guía's own id is ignored. The
    ''' sucursal, patio, naviera, contenedor, cliente, tipoMovimiento, claseMovimiento and
    ''' estadoFisico members are dereferenced directly and must not be Nothing. transportadora may
    ''' be Nothing.
    ''' </summary>
    Public Function Create(ByVal guia As IpGuiaBE, ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            ' Each column in the list has a placeholder of the same name in VALUES, and each
            ' placeholder gets its own parameter below.
            Dim sql As String = "INSERT INTO IP_GUIA (ID_GUIA, ID_DOCUMENTO, NUMERO_CONTRATO, BL, ID_SUCURSAL, ID_PATIO, ID_NAVIERA, ID_CONTENEDOR, " & _
                                "ID_TRANSPORTADOR, ID_CLIENTE, NOMBRE_CLIENTE, CEDULA_CONDUCTOR, NOMBRE_CONDUCTOR, PLACA_CAMION, FULL_EMPTY, ID_TIPO_MOVIMIENTO, " & _
                                "ID_CLASE_MOVIMIENTO, FECHA_INSPECCION, INSPECTOR, ID_ESTADO_FISICO, OXIDACION, PRECINTO, TASA, TOTAL_HORAS_HOMBRE, VALOR_TOTAL_HORAS_HOMBRE, " & _
                                "VALOR_TOTAL_MATERIAL, VALOR_SUBTOTAL, VALOR_IVA, VALOR_TOTAL, TIPO_INSPECCION, ESTADO_ENVIO) " & _
                                "VALUES (@ID_GUIA, @ID_DOCUMENTO, @NUMERO_CONTRATO, @BL, @ID_SUCURSAL, @ID_PATIO, @ID_NAVIERA, @ID_CONTENEDOR, @ID_TRANSPORTADOR, " & _
                                "@ID_CLIENTE, @NOMBRE_CLIENTE, @CEDULA_CONDUCTOR, @NOMBRE_CONDUCTOR, @PLACA_CAMION, @FULL_EMPTY, @ID_TIPO_MOVIMIENTO, @ID_CLASE_MOVIMIENTO, " & _
                                "@FECHA_INSPECCION, @INSPECTOR, @ID_ESTADO_FISICO, @OXIDACION, @PRECINTO, @TASA, @TOTAL_HORAS_HOMBRE, @VALOR_TOTAL_HORAS_HOMBRE, " & _
                                "@VALOR_TOTAL_MATERIAL, @VALOR_SUBTOTAL, @VALOR_IVA, @VALOR_TOTAL, @TIPO_INSPECCION, @ESTADO_ENVIO)"
            Dim command As New SqlCeCommand(sql, connection)
            command.Transaction = transaction

            command.Parameters.Add(New SqlCeParameter("@ID_GUIA", Data.SqlDbType.Int))
            ' The key is computed within the same transaction just before the insert. It is read
            ' back from this parameter to form the return value.
            command.Parameters("@ID_GUIA").Value = GetNextId(connection, transaction)

            command.Parameters.Add(New SqlCeParameter("@ID_DOCUMENTO", Data.SqlDbType.Int))
            command.Parameters("@ID_DOCUMENTO").IsNullable = True
            ' An idDocumento of 0 means the guía has no document and is stored as NULL; any other
            ' value is stored as given.
            If guia.idDocumento = 0 Then
                command.Parameters("@ID_DOCUMENTO").Value = DBNull.Value
            Else
                command.Parameters("@ID_DOCUMENTO").Value = guia.idDocumento
            End If

            command.Parameters.Add(New SqlCeParameter("@NUMERO_CONTRATO", Data.SqlDbType.NVarChar))
            command.Parameters("@NUMERO_CONTRATO").Value = guia.numeroContrato

            command.Parameters.Add(New SqlCeParameter("@BL", Data.SqlDbType.NVarChar))
            command.Parameters("@BL").Value = guia.bl

            command.Parameters.Add(New SqlCeParameter("@ID_SUCURSAL", Data.SqlDbType.Int))
            command.Parameters("@ID_SUCURSAL").Value = guia.sucursal.id

            command.Parameters.Add(New SqlCeParameter("@ID_PATIO", Data.SqlDbType.Int))
            command.Parameters("@ID_PATIO").Value = guia.patio.id

            command.Parameters.Add(New SqlCeParameter("@ID_NAVIERA", Data.SqlDbType.Int))
            command.Parameters("@ID_NAVIERA").Value = guia.naviera.id

            command.Parameters.Add(New SqlCeParameter("@ID_CONTENEDOR", Data.SqlDbType.Int))
            command.Parameters("@ID_CONTENEDOR").Value = guia.contenedor.id

            command.Parameters.Add(New SqlCeParameter("@ID_TRANSPORTADOR", Data.SqlDbType.Int))
            command.Parameters("@ID_TRANSPORTADOR").IsNullable = True
            ' A missing transportadora is stored as NULL; as noted for the select, such a guía is
            ' then not returned by GetList or GetById.
            If guia.transportadora Is Nothing Then
                command.Parameters("@ID_TRANSPORTADOR").Value = DBNull.Value
            Else
                command.Parameters("@ID_TRANSPORTADOR").Value = guia.transportadora.id
            End If

            command.Parameters.Add(New SqlCeParameter("@ID_CLIENTE", Data.SqlDbType.Int))
            command.Parameters.Add(New SqlCeParameter("@NOMBRE_CLIENTE", Data.SqlDbType.NVarChar))
            command.Parameters("@ID_CLIENTE").IsNullable = True
            command.Parameters("@NOMBRE_CLIENTE").IsNullable = True
            ' A cliente id of -1 marks a guía without a client: both ID_CLIENTE and NOMBRE_CLIENTE
            ' become NULL together. Any other id stores both the id and the name. The cliente
            ' object itself must still exist, because its id is read.
            If guia.cliente.id = -1 Then
                command.Parameters("@ID_CLIENTE").Value = DBNull.Value
                command.Parameters("@NOMBRE_CLIENTE").Value = DBNull.Value
            Else
                command.Parameters("@ID_CLIENTE").Value = guia.cliente.id
                command.Parameters("@NOMBRE_CLIENTE").Value = guia.cliente.nombre
            End If

            command.Parameters.Add(New SqlCeParameter("@CEDULA_CONDUCTOR", Data.SqlDbType.NVarChar))
            command.Parameters("@CEDULA_CONDUCTOR").Value = guia.cedulaConductor

            command.Parameters.Add(New SqlCeParameter("@NOMBRE_CONDUCTOR", Data.SqlDbType.NVarChar))
            command.Parameters("@NOMBRE_CONDUCTOR").Value = guia.nombreConductor

            command.Parameters.Add(New SqlCeParameter("@PLACA_CAMION", Data.SqlDbType.NVarChar))
            command.Parameters("@PLACA_CAMION").Value = guia.placa

            ' FULL_EMPTY, OXIDACION, TIPO_INSPECCION and ESTADO_ENVIO are bound as fixed-length
            ' NChar values and passed exactly as the guía holds them.
            command.Parameters.Add(New SqlCeParameter("@FULL_EMPTY", Data.SqlDbType.NChar))
            command.Parameters("@FULL_EMPTY").Value = guia.fullEmpty

            command.Parameters.Add(New SqlCeParameter("@ID_TIPO_MOVIMIENTO", Data.SqlDbType.Int))
            command.Parameters("@ID_TIPO_MOVIMIENTO").Value = guia.tipoMovimiento.id

            command.Parameters.Add(New SqlCeParameter("@ID_CLASE_MOVIMIENTO", Data.SqlDbType.Int))
            command.Parameters("@ID_CLASE_MOVIMIENTO").Value = guia.claseMovimiento.id

            command.Parameters.Add(New SqlCeParameter("@FECHA_INSPECCION", Data.SqlDbType.DateTime))
            command.Parameters("@FECHA_INSPECCION").Value = guia.fechaInspeccion

            command.Parameters.Add(New SqlCeParameter("@INSPECTOR", Data.SqlDbType.NVarChar))
            command.Parameters("@INSPECTOR").Value = guia.inspector

            command.Parameters.Add(New SqlCeParameter("@ID_ESTADO_FISICO", Data.SqlDbType.Int))
            command.Parameters("@ID_ESTADO_FISICO").Value = guia.estadoFisico.id

            command.Parameters.Add(New SqlCeParameter("@OXIDACION", Data.SqlDbType.NChar))
            command.Parameters("@OXIDACION").Value = guia.oxidacion

            command.Parameters.Add(New SqlCeParameter("@PRECINTO", Data.SqlDbType.NVarChar))
            command.Parameters("@PRECINTO").Value = guia.precinto

            ' Rate, hours and amounts are bound as Float doubles and stored as given. The
            ' subtotal, IVA and total are not recomputed from their parts here, so the caller must
            ' supply consistent figures.
            command.Parameters.Add(New SqlCeParameter("@TASA", Data.SqlDbType.Float))
            command.Parameters("@TASA").Value = guia.tasa

            command.Parameters.Add(New SqlCeParameter("@TOTAL_HORAS_HOMBRE", Data.SqlDbType.Float))
            command.Parameters("@TOTAL_HORAS_HOMBRE").Value = guia.tiempoTotalHorasHombre

            command.Parameters.Add(New SqlCeParameter("@VALOR_TOTAL_HORAS_HOMBRE", Data.SqlDbType.Float))
            command.Parameters("@VALOR_TOTAL_HORAS_HOMBRE").Value = guia.valorTotalHorasHombre

            command.Parameters.Add(New SqlCeParameter("@VALOR_TOTAL_MATERIAL", Data.SqlDbType.Float))
            command.Parameters("@VALOR_TOTAL_MATERIAL").Value = guia.valorTotalMaterial

            command.Parameters.Add(New SqlCeParameter("@VALOR_SUBTOTAL", Data.SqlDbType.Float))
            command.Parameters("@VALOR_SUBTOTAL").Value = guia.valorSubtotal

            command.Parameters.Add(New SqlCeParameter("@VALOR_IVA", Data.SqlDbType.Float))
            command.Parameters("@VALOR_IVA").Value = guia.valorIva

            command.Parameters.Add(New SqlCeParameter("@VALOR_TOTAL", Data.SqlDbType.Float))
            command.Parameters("@VALOR_TOTAL").Value = guia.valorTotal

            command.Parameters.Add(New SqlCeParameter("@TIPO_INSPECCION", Data.SqlDbType.NChar))
            command.Parameters("@TIPO_INSPECCION").Value = guia.tipoInspeccion

            command.Parameters.Add(New SqlCeParameter("@ESTADO_ENVIO", Data.SqlDbType.NChar))
            ' This initial ESTADO_ENVIO is the value UpdateEstado later overwrites.
            command.Parameters("@ESTADO_ENVIO").Value = guia.estado

            ' The affected-row count is not checked; a failed insert shows up as an exception
            ' handled by the catch below.
            command.ExecuteNonQuery()
            ' Returns the key computed by GetNextId, not a value read back from the database.
            Return CInt(command.Parameters("@ID_GUIA").Value)
        Catch excepcion As Exception
            Debug.WriteLine("Excepcion en 'IpGuiaDao.Create'" + vbLf + excepcion.Message)
            Throw excepcion
        End Try
    End Function


End Class
