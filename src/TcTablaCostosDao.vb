Imports System.Data.SqlServerCe

''' <summary>
''' Repair cost tables in TC_TABLA_COSTOS, one row per table, element, damage, repair, container
''' size and occurrence. Rows with size 0 apply to every container size.
''' </summary>
Public Class TcTablaCostosDao

#Region "Metodos"
    ''' <summary>
    ''' Replaces _Definitions.HashtableTablaCostos with every cost row, nested as LiquidarDano reads
    ''' it: id of the table (Integer) -> element code -> damage code -> repair code -> a Hashtable
    ''' whose keys are the TcTablaCostosBE rows.
    ''' </summary>
    Public Sub InitHashtable(ByRef connection As SqlCeConnection)
        Try
            ' Leer reads the columns by name, so their order in the table does not matter.
            Dim sql As String = "SELECT * FROM TC_TABLA_COSTOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            ' The top level is published only after every row is read, so a failed load leaves the
            ' old table in place. Lookups must use an Integer key: the String "3" does not find
            ' the Integer 3.
            Dim tablas As New Hashtable
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()

            While reader.Read()
                Dim costo As TcTablaCostosBE = Leer(reader)
                ' Each Nivel call returns the next level and creates it the first time it is seen.
                ' Example: rows (3, A, B, C, occurrence 1) and (3, A, B, C, occurrence 2) share
                ' tablas(3)(A)(B)(C), and a row (3, A, B, D) adds only a new repair level under
                ' the same damage.
                Dim elementos As Hashtable = Nivel(tablas, costo.idTabla)
                Dim danios As Hashtable = Nivel(elementos, costo.codigoElemento)
                Dim reparaciones As Hashtable = Nivel(danios, costo.codigoDano)
                ' The row is both key and value in the innermost table. A Hashtable keeps no
                ' order, so rows come out in no set occurrence order, unlike GetList. Add throws
                ' if an equal key is already present.
                Nivel(reparaciones, costo.codigoReparacion).Add(costo, costo)
            End While
            reader.Close()

            _Definitions.HashtableTablaCostos = tablas
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcTablaCostosDao.InitHashtable'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rows of one table for an element, damage and repair that apply to the container size
    ''' (rows of that size and rows of size 0), lowest occurrence first.
    ''' </summary>
    Public Function GetList(ByVal idTabla As Integer, ByVal codigoElemento As String, ByVal codigoDano As String, ByVal codigoReparacion As String, ByVal tamanoContenedor As String, ByRef connection As SqlCeConnection) As List(Of TcTablaCostosBE)
        Try
            ' Size 0 rows come back mixed with the sized ones, ordered only by occurrence; rows
            ' with equal occurrences have no fixed order between them.
            Dim sql As String = "SELECT * FROM TC_TABLA_COSTOS WHERE ID_TABLA = @ID_TABLA AND CODIGO_ELEMENTO = @CODIGO_ELEMENTO " & _
                                "AND CODIGO_DANIO = @CODIGO_DANIO AND CODIGO_REPARACION = @CODIGO_REPARACION " & _
                                "AND (TAMANIO_CONTENEDOR = 0 OR TAMANIO_CONTENEDOR = @TAMANIO_CONTENEDOR) ORDER BY OCURRENCIA"
            Dim cmd As New SqlCeCommand(sql, connection)

            cmd.Parameters.Add(New SqlCeParameter("@ID_TABLA", SqlDbType.Int))
            cmd.Parameters("@ID_TABLA").Value = idTabla
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
            ' A Nothing code is sent as an empty string, so it matches only rows whose code is
            ' empty, never rows with a NULL code.
            cmd.Parameters("@CODIGO_ELEMENTO").Value = If(codigoElemento, String.Empty)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DANIO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_DANIO").Value = If(codigoDano, String.Empty)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_REPARACION", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_REPARACION").Value = If(codigoReparacion, String.Empty)
            cmd.Parameters.Add(New SqlCeParameter("@TAMANIO_CONTENEDOR", SqlDbType.Int))
            ' CInt reads the size text in the current culture; text that is not a number throws
            ' here, before any query runs. Example: "40" gives 40, and the query returns rows of
            ' size 40 and of size 0.
            cmd.Parameters("@TAMANIO_CONTENEDOR").Value = CInt(tamanoContenedor)

            Dim list As New List(Of TcTablaCostosBE)
            ' Unlike InitHashtable, this reads the database directly and leaves _Definitions
            ' untouched.
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            While reader.Read()
                list.Add(Leer(reader))
            End While
            reader.Close()

            Return list
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcTablaCostosDao.GetList'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row from the server's pipe-separated text
    ''' idTabla|codigoElemento|codigoDano|codigoReparacion|tamanioContenedor|algoritmo|ocurrencia|
    ''' dimInferior|dimSuperior|tiempoHoraHombre|valorMaterial|idMoneda|formulaHH|formulaHM|maxHH|maxVM,
    ''' numbers in the invariant culture. An empty formula or maximum is stored as NULL. Returns
    ''' the affected row count.
    ''' </summary>
    Public Function Create(ByVal o As String, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing) As Integer
        Try
            ' Split keeps empty fields: "a||b" gives three, the middle one empty. At least 16
            ' fields are needed or an index below throws; any fields beyond the sixteenth are
            ' ignored.
            Dim campos() As String = o.Split(CChar("|"))
            ' With the invariant culture, "12.5" is always read as twelve and a half, whatever the
            ' device culture.
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

            Dim sql As String = "INSERT INTO TC_TABLA_COSTOS (ID_TABLA, CODIGO_ELEMENTO, CODIGO_DANIO, CODIGO_REPARACION, TAMANIO_CONTENEDOR, " & _
                                "ALGORITMO, OCURRENCIA, DIM_INFERIOR, DIM_SUPERIOR, TIEMPO_HORA_HOMBRE, VALOR_MATERIAL, ID_MONEDA, " & _
                                "FORMULA_HH, FORMULA_HM, MAX_HH, MAX_VM) VALUES (@ID_TABLA, @CODIGO_ELEMENTO, @CODIGO_DANIO, @CODIGO_REPARACION, " & _
                                "@TAMANIO_CONTENEDOR, @ALGORITMO, @OCURRENCIA, @DIM_INFERIOR, @DIM_SUPERIOR, @TIEMPO_HORA_HOMBRE, @VALOR_MATERIAL, " & _
                                "@ID_MONEDA, @FORMULA_HH, @FORMULA_HM, @MAX_HH, @MAX_VM)"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If

            cmd.Parameters.Add(New SqlCeParameter("@ID_TABLA", SqlDbType.Int))
            ' The twelve fields up to ID_MONEDA have no NULL path: an empty or non-numeric number
            ' throws FormatException, and nothing is inserted.
            cmd.Parameters("@ID_TABLA").Value = Integer.Parse(campos(0), inv)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_ELEMENTO").Value = campos(1)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DANIO", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_DANIO").Value = campos(2)
            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_REPARACION", SqlDbType.NVarChar))
            cmd.Parameters("@CODIGO_REPARACION").Value = campos(3)
            cmd.Parameters.Add(New SqlCeParameter("@TAMANIO_CONTENEDOR", SqlDbType.Int))
            cmd.Parameters("@TAMANIO_CONTENEDOR").Value = Integer.Parse(campos(4), inv)
            cmd.Parameters.Add(New SqlCeParameter("@ALGORITMO", SqlDbType.Int))
            cmd.Parameters("@ALGORITMO").Value = Integer.Parse(campos(5), inv)
            cmd.Parameters.Add(New SqlCeParameter("@OCURRENCIA", SqlDbType.Int))
            cmd.Parameters("@OCURRENCIA").Value = Integer.Parse(campos(6), inv)
            cmd.Parameters.Add(New SqlCeParameter("@DIM_INFERIOR", SqlDbType.Float))
            cmd.Parameters("@DIM_INFERIOR").Value = Double.Parse(campos(7), inv)
            cmd.Parameters.Add(New SqlCeParameter("@DIM_SUPERIOR", SqlDbType.Float))
            cmd.Parameters("@DIM_SUPERIOR").Value = Double.Parse(campos(8), inv)
            cmd.Parameters.Add(New SqlCeParameter("@TIEMPO_HORA_HOMBRE", SqlDbType.Float))
            cmd.Parameters("@TIEMPO_HORA_HOMBRE").Value = Double.Parse(campos(9), inv)
            cmd.Parameters.Add(New SqlCeParameter("@VALOR_MATERIAL", SqlDbType.Float))
            cmd.Parameters("@VALOR_MATERIAL").Value = Double.Parse(campos(10), inv)
            cmd.Parameters.Add(New SqlCeParameter("@ID_MONEDA", SqlDbType.Int))
            cmd.Parameters("@ID_MONEDA").Value = Integer.Parse(campos(11), inv)

            cmd.Parameters.Add(New SqlCeParameter("@FORMULA_HH", SqlDbType.NVarChar))
            ' IsNullable is set on just these four parameters; CObj gives both branches of If the
            ' type Object so DBNull.Value and the text can share one expression.
            cmd.Parameters("@FORMULA_HH").IsNullable = True
            cmd.Parameters("@FORMULA_HH").Value = If(campos(12) = String.Empty, DBNull.Value, CObj(campos(12)))
            cmd.Parameters.Add(New SqlCeParameter("@FORMULA_HM", SqlDbType.NVarChar))
            cmd.Parameters("@FORMULA_HM").IsNullable = True
            cmd.Parameters("@FORMULA_HM").Value = If(campos(13) = String.Empty, DBNull.Value, CObj(campos(13)))
            cmd.Parameters.Add(New SqlCeParameter("@MAX_HH", SqlDbType.Float))
            cmd.Parameters("@MAX_HH").IsNullable = True
            ' Example: a line ending in "|2.5|" stores MAX_HH 2.5 and MAX_VM NULL.
            cmd.Parameters("@MAX_HH").Value = If(campos(14) = String.Empty, DBNull.Value, CObj(Double.Parse(campos(14), inv)))
            cmd.Parameters.Add(New SqlCeParameter("@MAX_VM", SqlDbType.Float))
            cmd.Parameters("@MAX_VM").IsNullable = True
            cmd.Parameters("@MAX_VM").Value = If(campos(15) = String.Empty, DBNull.Value, CObj(Double.Parse(campos(15), inv)))

            ' ExecuteNonQuery's count, 1 for the single inserted row.
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcTablaCostosDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Deletes every cost row of every table; passing the same transaction as to Create lets a
    ''' failed refill be rolled back whole.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = "DELETE FROM TC_TABLA_COSTOS"
            Dim cmd As New SqlCeCommand(sql, connection)
            If transaction IsNot Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TcTablaCostosDao.DeleteAll'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' One row as a TcTablaCostosBE. The maxima are handed over as text in the current culture,
    ''' as IpDetalleGuiaDao.Algoritmo8 compares them with its numbers; NULL gives Nothing.
    ''' </summary>
    Private Function Leer(ByVal reader As SqlCeDataReader) As TcTablaCostosBE
        ' CInt, CStr and CDbl throw on a NULL in any required column; TryCast turns a NULL formula
        ' into Nothing.
        Return New TcTablaCostosBE(CInt(reader("ID_TABLA")), CStr(reader("CODIGO_ELEMENTO")), CStr(reader("CODIGO_DANIO")), _
                                   CStr(reader("CODIGO_REPARACION")), CInt(reader("TAMANIO_CONTENEDOR")), CInt(reader("ALGORITMO")), _
                                   CInt(reader("OCURRENCIA")), CDbl(reader("DIM_INFERIOR")), CDbl(reader("DIM_SUPERIOR")), _
                                   CDbl(reader("TIEMPO_HORA_HOMBRE")), CDbl(reader("VALOR_MATERIAL")), CInt(reader("ID_MONEDA")), _
                                   TryCast(reader("FORMULA_HH"), String), TryCast(reader("FORMULA_HM"), String), _
                                   Texto(reader("MAX_HH")), Texto(reader("MAX_VM")))
    End Function

    ''' <summary>
    ''' Example: a stored 2.5 becomes "2.5" under a culture with a decimal point and "2,5" under one
    ''' with a decimal comma, even though Create always parsed it as "2.5".
    ''' </summary>
    Private Function Texto(ByVal valor As Object) As String
        If IsDBNull(valor) Then Return Nothing
        Return CStr(CDbl(valor))
    End Function

    ''' <summary>
    ''' The Hashtable stored under key in tabla, added empty when missing.
    ''' </summary>
    Private Function Nivel(ByVal tabla As Hashtable, ByVal key As Object) As Hashtable
        ' A level is created only the first time its key is seen and later rows reuse it, so CType
        ' below always gets a Hashtable, since InitHashtable stores nothing else at these levels.
        If Not tabla.ContainsKey(key) Then tabla.Add(key, New Hashtable)
        Return CType(tabla(key), Hashtable)
    End Function

End Class
