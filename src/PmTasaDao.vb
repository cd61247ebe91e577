' Reads, inserts and deletes rows of PM_TASA keyed by date. Each method builds its own
' parameterized SqlCeCommand on a connection the caller supplies, which must already be open. No
' transaction is attached, so each statement stands on its own. GetByDate logs and rethrows
' errors, while Create and Delete log them and report False.
Imports System.Data.SqlServerCe

''' <summary>
''' @version 14/02/2011
''' </summary>
Public Class PmTasaDao

    ''' <summary>
    ''' Obtiene la tasa del cambio para la fecha indicada
    ''' </summary>
    ''' <returns>Objeto PmTasaBE</returns>
    ''' <remarks>null si no se econtro ningun registro</remarks>
    Public Function GetByDate(ByVal fecha As DateTime, ByRef connection As SqlCeConnection) As PmTasaBE
        Try
            ' The query matches on the date only and reads FECHA and VALOR into a PmTasaBE.
            Dim sql As String = String.Format("SELECT FECHA, VALOR FROM PM_TASA WHERE FECHA = @FECHA")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)
            Dim tasa As PmTasaBE = New PmTasaBE()

            ' The parameter gets the short date text of fecha, so the time part is dropped and any
            ' hour of the same day gives the same key; Create and Delete build FECHA the same way,
            ' so lookups line up with inserted rows.
            command.Parameters.Add(New SqlCeParameter("@FECHA", SqlDbType.DateTime))
            command.Parameters("@FECHA").Value = fecha.ToShortDateString()

            Dim reader As SqlCeDataReader = command.ExecuteReader()

            ' Only the first row is read, and further rows for the same date are ignored; the
            ' reader is closed in both branches before returning.
            If reader.Read() Then
                ' The Object values from the reader are assigned without explicit conversion,
                ' relying on implicit conversion to the entity's field types.
                tasa.fecha = reader.Item("FECHA")
                tasa.valor = reader.Item("VALOR")

                reader.Close()

                Return tasa
            Else
                reader.Close()

                ' Nothing means no row exists for that date; callers must check for it.
                Return Nothing
            End If

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTasaDao.GetByDate'" & vbLf & ex.Message)

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Crea un nuevo registro
    ''' </summary>
    ''' <returns>true registro creado, false no</returns>
    Public Function Create(ByVal fecha As DateTime, ByVal valor As Double, ByRef connection As SqlCeConnection) As Boolean
        Try
            Dim sql As String = String.Format("INSERT INTO PM_TASA (FECHA, VALOR) VALUES (@FECHA, @VALOR)")

            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            command.Parameters.Add(New SqlCeParameter("@FECHA", SqlDbType.DateTime))
            command.Parameters("@FECHA").Value = fecha.ToShortDateString()

            command.Parameters.Add(New SqlCeParameter("@VALOR", SqlDbType.Decimal))
            command.Parameters("@VALOR").Value = valor

            ' ExecuteNonQuery returns the affected row count, which converts implicitly to
            ' Boolean: one inserted row gives True, zero gives False.
            Return command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTasaDao.Create'" & vbLf & ex.Message)

            ' Any exception is logged and turned into False, so callers see the same result as an
            ' insert that touched no rows.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Elimina un registro
    ''' </summary>
    ''' <returns>true elimino registro, false no</returns>
    Public Function Delete(ByVal fecha As DateTime, ByRef connection As SqlCeConnection) As Boolean
        Try
            Dim sql As String = String.Format("DELETE FROM PM_TASA WHERE FECHA = @FECHA")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            command.Parameters.Add(New SqlCeParameter("@FECHA", SqlDbType.DateTime))
            command.Parameters("@FECHA").Value = fecha.ToShortDateString()

            ' Any nonzero count becomes True, so deleting several rows for one day gives True, and
            ' no matching row gives False.
            Return command.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmTasaDao.Delete'" & vbLf & ex.Message)

            Return False
        End Try
    End Function

End Class
