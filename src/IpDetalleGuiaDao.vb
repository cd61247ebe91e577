' Reads, deletes and inserts rows of IP_DETALLE_GUIA through SQL Server CE commands on a
' connection the caller supplies. The delete and insert also join a transaction the caller
' supplies. It also fills in the cost fields of a detail row (hours, labor value, material value
' and total) from an array of cost-table rows, using one of several numbered pricing schemes. Each
' scheme writes its number into r.algoritmo and multiplies material by the exchange rate passed as
' _trm. Labor value always comes from the shared valorHoraHombre rate. Failed pricing is reported
' by throwing an exception whose message is a LIQ code.
Imports System.Data.SqlServerCe

Public Class IpDetalleGuiaDao

    ''' <summary>
    ''' Left outer joins keep every detail row of the guide even when its element, damage or repair
    ''' code has no catalog match. The query runs outside any transaction and returns an empty list
    ''' when the guide has no rows. Failures are queued as a Message, written to debug output and
    ''' rethrown.
    ''' </summary>
    Public Function GetListByIdGuia(ByVal idGuia As Integer, ByRef connection As SqlCeConnection) As List(Of IpDetalleGuiaBE)
        Try
            Dim _sql As String = String.Format("SELECT IP_DETALLE_GUIA.ID_GUIA, IP_DETALLE_GUIA.ITEM, TC_ELEMENTOS.CODIGO_ELEMENTO, TC_ELEMENTOS.NOMBRE AS ELEMENTO, " & _
                "TC_DANIOS.CODIGO_DANIO, TC_DANIOS.NOMBRE AS DANIO, TC_REPARACION.CODIGO_REPARACION, TC_REPARACION.NOMBRE AS REPARACION, " & _
                "IP_DETALLE_GUIA.UBICACION, IP_DETALLE_GUIA.DIMENSION_LARGO, IP_DETALLE_GUIA.DIMENSION_ANCHO, " & _
                "IP_DETALLE_GUIA.TIEMPO_HORA_HOMBRE, IP_DETALLE_GUIA.VALOR_HORA_HOMBRE, IP_DETALLE_GUIA.VALOR_MATERIAL, " & _
                "IP_DETALLE_GUIA.VALOR_REPARACION, IP_DETALLE_GUIA.CARGO, IP_DETALLE_GUIA.ALGORITMO, IP_DETALLE_GUIA.SOBRECARGO " & _
                "FROM   IP_DETALLE_GUIA  LEFT OUTER JOIN " & _
                "TC_DANIOS ON IP_DETALLE_GUIA.CODIGO_DANO = TC_DANIOS.CODIGO_DANIO  LEFT OUTER JOIN " & _
                "TC_REPARACION ON IP_DETALLE_GUIA.CODIGO_REPARACION = TC_REPARACION.CODIGO_REPARACION  LEFT OUTER JOIN " & _
                "TC_ELEMENTOS ON IP_DETALLE_GUIA.CODIGO_ELEMENTO = TC_ELEMENTOS.CODIGO_ELEMENTO " & _
                "WHERE ID_GUIA = {0}", idGuia)

            Dim cmd As New SqlCeCommand(_sql, connection)

            Dim detalles As New List(Of IpDetalleGuiaBE)

            Dim dataReader As SqlCeDataReader = cmd.ExecuteReader()

            Dim detalle As IpDetalleGuiaBE

            While dataReader.Read()

                ' TryCast lets a database null in UBICACION or CARGO arrive as Nothing. ALGORITMO
                ' is read as text and converted with CInt, so a null there becomes 0.
                detalle = New IpDetalleGuiaBE(dataReader("ID_GUIA"), dataReader("ITEM"), _
                        dataReader("CODIGO_ELEMENTO"), dataReader("ELEMENTO"), dataReader("CODIGO_DANIO"), dataReader("DANIO"), _
                        dataReader("CODIGO_REPARACION"), dataReader("REPARACION"), TryCast(dataReader("UBICACION"), String), _
                        dataReader("DIMENSION_LARGO"), dataReader("DIMENSION_ANCHO"), dataReader("TIEMPO_HORA_HOMBRE"), _
                        dataReader("VALOR_HORA_HOMBRE"), dataReader("VALOR_MATERIAL"), dataReader("VALOR_REPARACION"), _
                        TryCast(dataReader("CARGO"), String), CInt(TryCast(dataReader("ALGORITMO"), String)), dataReader("SOBRECARGO"))


                detalles.Add(detalle)

            End While

            dataReader.Close()

            Return detalles

        Catch ex As Exception
            queueMessages.Enqueue(New Message("IpDetalleGuiaDao.GetById: " & ex.Message))
            Debug.WriteLine("Excepcion en 'IpDetalleGuiaDao.GetListByIdGuia'" & vbLf & ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Removes every detail row of the guide as part of the caller's transaction. Returns the
    ''' number of rows deleted, which is 0 when the guide had none.
    ''' </summary>
    Public Function DeleteByIdGuia(ByVal idGuia As Integer, ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            Dim _sql As String = String.Format("DELETE FROM IP_DETALLE_GUIA WHERE ID_GUIA = {0}", idGuia)

            Dim cmd As New SqlCeCommand(_sql, connection)
            ' Enlisting the command makes the delete commit or roll back together with the
            ' caller's other steps, such as re-inserting the rows through Create.
            cmd.Transaction = transaction

            Return cmd.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'IpDetalleGuiaDao.DeleteByIdGuia'" & vbLf & ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Inserts one detail row with typed parameters inside the caller's transaction and returns the
    ''' affected row count. elemento, dano and reparacion must be set, because only their codigo
    ''' values are stored.
    ''' </summary>
    Public Function Create(ByVal detalleGuia As IpDetalleGuiaBE, ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            Dim _sql As String = "INSERT INTO IP_DETALLE_GUIA " & _
                "(ID_GUIA, ITEM, CODIGO_ELEMENTO, CODIGO_DANO, CODIGO_REPARACION, UBICACION, DIMENSION_LARGO, DIMENSION_ANCHO, " & _
                "TIEMPO_HORA_HOMBRE, VALOR_HORA_HOMBRE, VALOR_MATERIAL, VALOR_REPARACION, CARGO, ALGORITMO, SOBRECARGO) " & _
                "VALUES (@ID_GUIA, @ITEM, @CODIGO_ELEMENTO, @CODIGO_DANO, @CODIGO_REPARACION, @UBICACION, @DIMENSION_LARGO, @DIMENSION_ANCHO, " & _
                "@TIEMPO_HORA_HOMBRE, @VALOR_HORA_HOMBRE, @VALOR_MATERIAL, @VALOR_REPARACION, @CARGO, @ALGORITMO, @SOBRECARGO)"

            Dim cmd As New SqlCeCommand(_sql, connection)
            cmd.Transaction = transaction

            cmd.Parameters.Add(New SqlCeParameter("@ID_GUIA", SqlDbType.Int))
            cmd.Parameters("@ID_GUIA").Value = detalleGuia.idGuia

            cmd.Parameters.Add(New SqlCeParameter("@ITEM", SqlDbType.Int))
            cmd.Parameters("@ITEM").Value = detalleGuia.item

            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_ELEMENTO", SqlDbType.NChar))
            cmd.Parameters("@CODIGO_ELEMENTO").Value = detalleGuia.elemento.codigo

            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_DANO", SqlDbType.NChar))
            cmd.Parameters("@CODIGO_DANO").Value = detalleGuia.dano.codigo

            cmd.Parameters.Add(New SqlCeParameter("@CODIGO_REPARACION", SqlDbType.NChar))
            cmd.Parameters("@CODIGO_REPARACION").Value = detalleGuia.reparacion.codigo

            cmd.Parameters.Add(New SqlCeParameter("@UBICACION", SqlDbType.NChar))
            cmd.Parameters("@UBICACION").Value = detalleGuia.ubicacion

            cmd.Parameters.Add(New SqlCeParameter("@DIMENSION_LARGO", SqlDbType.Int))
            ' dimSuperior is stored as DIMENSION_LARGO and dimInferior as DIMENSION_ANCHO.
            cmd.Parameters("@DIMENSION_LARGO").Value = detalleGuia.dimSuperior

            cmd.Parameters.Add(New SqlCeParameter("@DIMENSION_ANCHO", SqlDbType.Int))
            cmd.Parameters("@DIMENSION_ANCHO").Value = detalleGuia.dimInferior

            cmd.Parameters.Add(New SqlCeParameter("@TIEMPO_HORA_HOMBRE", SqlDbType.Float))
            cmd.Parameters("@TIEMPO_HORA_HOMBRE").Value = detalleGuia.tiempoHoraHombre

            cmd.Parameters.Add(New SqlCeParameter("@VALOR_HORA_HOMBRE", SqlDbType.Float))
            cmd.Parameters("@VALOR_HORA_HOMBRE").Value = detalleGuia.valorHoraHombre

            cmd.Parameters.Add(New SqlCeParameter("@VALOR_MATERIAL", SqlDbType.Float))
            cmd.Parameters("@VALOR_MATERIAL").Value = detalleGuia.valorMaterial

            cmd.Parameters.Add(New SqlCeParameter("@VALOR_REPARACION", SqlDbType.Float))
            cmd.Parameters("@VALOR_REPARACION").Value = detalleGuia.valorReparacion

            cmd.Parameters.Add(New SqlCeParameter("@CARGO", SqlDbType.NChar))
            cmd.Parameters("@CARGO").Value = detalleGuia.cargo

            cmd.Parameters.Add(New SqlCeParameter("@ALGORITMO", SqlDbType.NChar))
            ' algoritmo goes in as text, and GetListByIdGuia converts it back with CInt.
            cmd.Parameters("@ALGORITMO").Value = detalleGuia.algoritmo

            cmd.Parameters.Add(New SqlCeParameter("@SOBRECARGO", SqlDbType.Float))
            cmd.Parameters("@SOBRECARGO").Value = detalleGuia.sobrecargo

            Return cmd.ExecuteNonQuery()

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'IpDetalleGuiaDao.Create'" & vbLf & ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Flat price taken from the first cost row and accepted only when dimInferior is 1, otherwise
    ''' LIQ-003. Example: 1.5 hours at a rate of 10, material 4 and _trm 2 give labor 15.00,
    ''' material 8.00 and a total of 23.00.
    ''' </summary>
    Public Sub Algoritmo1(ByVal l() As TcTablaCostosBE, ByRef r As IpDetalleGuiaBE, ByVal _trm As Double)

        Debug.WriteLine("Algoritmo 1: " & l.Length)
        If r.dimInferior <> 1 Then
            Throw New Exception("LIQ-003")
        End If

        r.algoritmo = 1
        r.tiempoHoraHombre = l(0).tiempoHoraHombre
        r.valorHoraHombre = Math.Round(l(0).tiempoHoraHombre * valorHoraHombre, 2)
        r.valorMaterial = Math.Round(l(0).valorMaterial * _trm, 2)
        r.valorReparacion = r.valorMaterial + r.valorHoraHombre

    End Sub

    ''' <summary>
    ''' Prices the damage area across two cost rows and throws LIQ-002 when fewer than two are
    ''' given.
    ''' </summary>
    Public Sub Algoritmo2(ByVal l() As TcTablaCostosBE, ByRef r As IpDetalleGuiaBE, ByVal _trm As Double)

        Debug.WriteLine("Algoritmo 2: " & l.Length)
        If l.Length < 2 Then
            Throw New Exception("LIQ-002")
        End If

        r.algoritmo = 2
        ' l(0).dimSuperior is the area the first row covers, and factor is the covered share,
        ' capped at 1. For a 2 x 3 damage with a first row of 4, factor = 4 / 4 = 1.00.
        Dim dimensionN As Double = r.dimInferior * r.dimSuperior
        Dim factor As Double = Math.Round(Math.Min(dimensionN, l(0).dimSuperior) / l(0).dimSuperior, 2)

        r.tiempoHoraHombre = Math.Round(l(0).tiempoHoraHombre * factor, 2)
        ' Labor value is always recomputed from the accumulated hours rather than added row by
        ' row.
        r.valorHoraHombre = Math.Round(r.tiempoHoraHombre * valorHoraHombre, 2)
        r.valorMaterial = Math.Round(l(0).valorMaterial * _trm * factor, 2)

        ' Whatever exceeds the first row's coverage is priced from the second row. In the 2 x 3
        ' example, 6 - 4 = 2 remains, and a second row of 4 gives factor = 0.50.
        dimensionN -= l(0).dimSuperior

        ' When the area fits inside the first row, the second row is ignored. For example, 2 x 2 =
        ' 4 against a first row of 4 leaves 0.
        If dimensionN > 0 Then
            ' This factor has no cap. With 2 x 5 = 10 and rows of 4, the remainder 6 gives 1.50.
            factor = Math.Round(dimensionN / l(1).dimSuperior, 2)
            r.tiempoHoraHombre += Math.Round(l(1).tiempoHoraHombre * factor, 2)
            r.valorHoraHombre = Math.Round(r.tiempoHoraHombre * valorHoraHombre, 2)
            r.valorMaterial += Math.Round(l(1).valorMaterial * _trm * factor, 2)
        End If
        r.valorReparacion = r.valorMaterial + r.valorHoraHombre

    End Sub

    ''' <summary>
    ''' Scales the first row's per-unit hours and material by the area. It throws LIQ-003 only when
    ''' neither dimension is 1. Example: 1 x 4 with 0.5 hours per unit gives 2.00 hours.
    ''' </summary>
    Private Sub _Algoritmo3(ByVal l() As TcTablaCostosBE, ByRef r As IpDetalleGuiaBE, ByVal _trm As Double)
        Debug.WriteLine("Algoritmo 3: " & l.Length)
        If r.dimInferior <> 1 And r.dimSuperior <> 1 Then
            Throw New Exception("LIQ-003")
        End If

        r.algoritmo = 3
        Dim area As Double = r.dimInferior * r.dimSuperior
        r.tiempoHoraHombre = Math.Round(l(0).tiempoHoraHombre * area, 2)
        r.valorHoraHombre = Math.Round(r.tiempoHoraHombre * valorHoraHombre, 2)
        r.valorMaterial = Math.Round(l(0).valorMaterial * area * _trm, 2)
        r.valorReparacion = r.valorHoraHombre + r.valorMaterial

    End Sub
    ''' <summary>
    ''' Scales the first row in proportion to area over l(0).dimSuperior and does no dimension
    ''' check. Example: area 6, a row of 4 and 2 hours give factor 0.5, so 2 + 2 x 0.5 = 3.00 hours.
    ''' </summary>
    Public Sub Algoritmo3(ByVal l() As TcTablaCostosBE, ByRef r As IpDetalleGuiaBE, ByVal _trm As Double)

        Debug.WriteLine("Algoritmo 3: " & l.Length)
        Dim area As Double = r.dimInferior * r.dimSuperior
        Dim factor As Double = (area - l(0).dimSuperior) / l(0).dimSuperior

        r.algoritmo = 3
        r.tiempoHoraHombre = Math.Round((l(0).tiempoHoraHombre + l(0).tiempoHoraHombre * factor), 2)
        r.valorHoraHombre = Math.Round(r.tiempoHoraHombre * valorHoraHombre, 2)
        r.valorMaterial = Math.Round((l(0).valorMaterial + l(0).valorMaterial * factor) * _trm, 2)
        r.valorReparacion = r.valorHoraHombre + r.valorMaterial

    End Sub

    ''' <summary>
    ''' Takes the first cost row whose range contains the area and throws LIQ-004 when none does.
    ''' Example: area 2 x 3 = 6 against rows [1,5] and [6,10] picks the second row.
    ''' </summary>
    Public Sub Algoritmo7(ByVal l() As TcTablaCostosBE, ByRef r As IpDetalleGuiaBE, ByVal _trm As Double)

        Debug.WriteLine("Algoritmo 7: " & l.Length)

        Dim area As Double = r.dimInferior * r.dimSuperior
        Dim encontrado As Boolean = False
        r.algoritmo = 7
        For Each costo As TcTablaCostosBE In l
            ' Both bounds are inclusive, so where ranges share a boundary value the earlier row in
            ' l wins.
            If area >= costo.dimInferior And area <= costo.dimSuperior Then
                r.tiempoHoraHombre = costo.tiempoHoraHombre
                r.valorHoraHombre = Math.Round(r.tiempoHoraHombre * valorHoraHombre, 2)
                ' Only the total is rounded in this scheme, not the material value.
                r.valorMaterial = costo.valorMaterial * _trm
                r.valorReparacion = Math.Round(r.valorMaterial + r.valorHoraHombre, 2)
                encontrado = True
                Exit For
            End If
        Next
        If Not encontrado Then
            Throw New Exception("LIQ-004")
        End If

    End Sub

    ''' <summary>
    ''' Takes the hour and material formulas from the first cost row, replaces the letter
    ''' placeholders with numbers derived from the dimensions, then evaluates them with
    ''' Econtainer.Evaluator. L, A and P use the dimensions divided by 30.
    ''' </summary>
    Public Sub Algoritmo8(ByVal l() As TcTablaCostosBE, ByRef r As IpDetalleGuiaBE, ByVal _trm As Double)
        Debug.WriteLine("Algoritmo 8: " & l.Length)
        Dim eval As New Econtainer.Evaluator
        Dim formulaHH As String = l(0).formulaHH
        Dim formulaHM As String = l(0).formulaHM
        r.algoritmo = 8

        ' InStr returns a position or 0, so the test is true when either formula contains L, and
        ' both formulas are then rewritten. Example: dimInferior 60 becomes 2.
        If (InStr(1, formulaHH, "L") Or InStr(1, formulaHM, "L")) Then
            formulaHH = Replace(formulaHH, "L", r.dimInferior / 30)
            formulaHM = Replace(formulaHM, "L", r.dimInferior / 30)
        End If

        ' Q gets the raw dimInferior only when the formula has no R. Q then requires dimInferior
        ' to be 1, otherwise LIQ-003. When R is present, Q is left unchanged and no check runs.
        If (InStr(1, formulaHH, "Q") <> 0) And (InStr(1, formulaHH, "R") = 0) Then
            If r.dimInferior <> 1 Then
                Throw New Exception("LIQ-003")
            End If
            formulaHH = Replace(formulaHH, "Q", r.dimInferior)
        End If

        If (InStr(1, formulaHM, "Q") <> 0) And (InStr(1, formulaHM, "R") = 0) Then
            If r.dimInferior <> 1 Then
                Throw New Exception("LIQ-003")
            End If
            formulaHM = Replace(formulaHM, "Q", r.dimInferior)
        End If

        If (InStr(1, formulaHH, "A") Or InStr(1, formulaHM, "A")) Then
            ' Example: 60 x 90 gives 2 x 3 = 6.
            Dim M2 As Double = Math.Round((r.dimInferior / 30) * (r.dimSuperior / 30), 2)
            formulaHH = Replace(formulaHH, "A", CStr(M2))
            formulaHM = Replace(formulaHM, "A", CStr(M2))
        End If
        If (InStr(1, formulaHH, "P") Or InStr(1, formulaHM, "P")) Then
            ' Example: 60 x 90 gives 2 x (2 + 3) = 10.
            Dim perimetro As Double = Math.Round(2 * ((r.dimInferior / 30) + (r.dimSuperior / 30)), 2)
            formulaHH = Replace(formulaHH, "P", CStr(perimetro))
            formulaHM = Replace(formulaHM, "P", CStr(perimetro))
        End If
        r.tiempoHoraHombre = eval.Eval(formulaHH)

        ' Compared with Nothing, a limit holding its type's default value is skipped, so no cap is
        ' applied. Exceeding the hour cap throws LIQ-004.
        If l(0).maxHH <> Nothing Then
            If r.tiempoHoraHombre > l(0).maxHH Then
                Throw New Exception("LIQ-004")
            End If
        End If

        ' Labor value is rounded to 3 decimals here, while the total is still rounded to 2.
        r.valorHoraHombre = Math.Round(r.tiempoHoraHombre * valorHoraHombre, 3)
        r.valorMaterial = eval.Eval(formulaHM) * _trm

        If l(0).maxVM <> Nothing Then
            ' maxVM is in the same units as the formula result before the exchange rate, so it is
            ' scaled by _trm before the comparison.
            If r.valorMaterial > l(0).maxVM * _trm Then
                Throw New Exception("LIQ-004")
            End If
        End If

        r.valorReparacion = Math.Round(r.valorMaterial + r.valorHoraHombre, 2)

    End Sub

End Class
