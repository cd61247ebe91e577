' Reads, inserts and deletes container rows in a SQL Server Compact database, on a connection the
' caller opens and passes in. GetById joins each container with its material and container type
' and packs the result into a single CnContenedorBE. Delete and Create attach their commands to
' the caller's transaction. Create gets its key from GetNextId on that same connection and
' transaction before running the INSERT, so the key it returns is the one it wrote. Every method
' writes any exception to the debug output and then rethrows it.
Imports System.Data.SqlServerCe
Public Class CnContenedorDao

#Region "Atributos"
    Private cnTipoContenedorDao As CnTipoContenedorDao
    Private cnMaterialDao As CnMaterialDao
#End Region

#Region "Constructores"
    Public Sub New()
        cnTipoContenedorDao = New CnTipoContenedorDao()
        cnMaterialDao = New CnMaterialDao()
    End Sub
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Returns Nothing when no row matches. Both joins are inner joins, so a container whose
    ''' material or type row is missing also gives Nothing, the same as an unknown id.
    ''' </summary>
    Public Function GetById(ByVal id As Integer, ByRef connection As SqlCeConnection) As CnContenedorBE
        Try
            Dim llSql As String = String.Format( _
                "SELECT CN_CONTENEDOR.ID_CONTENEDOR, CN_CONTENEDOR.SIGLA, CN_CONTENEDOR.NUMERO, CN_CONTENEDOR.DIGITO, " & _
                "       CN_TIPO_CONTENEDOR.ID_TIPO_CONTENEDOR, CN_TIPO_CONTENEDOR.NOMBRE AS TIPO_CONTENEDOR, CN_TIPO_CONTENEDOR.TAMANIO, " & _
                "       CN_MATERIAL.ID_MATERIAL, CN_MATERIAL.NOMBRE AS MATERIAL, CN_CONTENEDOR.FECHA_FABRICACION, CN_CONTENEDOR.MAX_WEIGHT, " & _
                "       CN_CONTENEDOR.TARA " & _
                "FROM   CN_CONTENEDOR " & _
                " INNER JOIN CN_MATERIAL ON CN_CONTENEDOR.ID_MATERIAL = CN_MATERIAL.ID_MATERIAL " & _
                " INNER JOIN CN_TIPO_CONTENEDOR ON CN_CONTENEDOR.ID_TIPO_CONTENEDOR = CN_TIPO_CONTENEDOR.ID_TIPO_CONTENEDOR" & _
                " WHERE ID_CONTENEDOR = {0}", _
                id)
            Dim loCommand As New SqlCeCommand(llSql, connection)

            Dim loDr As SqlCeDataReader = loCommand.ExecuteReader

            If loDr.Read Then
                ' Only the first row is read. The aliases TIPO_CONTENEDOR and MATERIAL keep the
                ' two joined NOMBRE columns apart. A NULL in any selected column makes its CStr,
                ' CInt or CDate conversion throw, and the Catch below logs and rethrows that
                ' error.
                Dim llCnContenedor As New CnContenedorBE(CInt(loDr("ID_CONTENEDOR")), CStr(loDr("SIGLA")), CStr(loDr("NUMERO")), CStr(loDr("DIGITO")), _
                    CInt(loDr("ID_TIPO_CONTENEDOR")), CStr(loDr("TIPO_CONTENEDOR")), CInt(loDr("TAMANIO")), _
                    CInt(loDr("ID_MATERIAL")), CStr(loDr("MATERIAL")), CDate(loDr("FECHA_FABRICACION")), CInt(loDr("MAX_WEIGHT")), CInt(loDr("TARA")))
                loDr.Close()
                Return llCnContenedor
            Else
                loDr.Close()
                Return Nothing
            End If
        Catch ex As Exception
            ' Logs the method name and the message, then rethrows so the caller still sees the
            ' failure.
            Debug.WriteLine("Excepcion en 'CnContenedorDao.GetById'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Deletes by contenedor.id alone and returns the number of affected rows, which is 0 when no
    ''' row has that id. The command is enlisted in the caller's transaction, so rolling that
    ''' transaction back undoes the delete.
    ''' </summary>
    Public Function Delete(ByVal contenedor As CnContenedorBE, ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            Dim llSql As String = String.Format("DELETE FROM CN_CONTENEDOR WHERE ID_CONTENEDOR = {0}", contenedor.id)
            Dim loCommand As New SqlCeCommand(llSql, connection)
            loCommand.Transaction = transaction
            Return loCommand.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnContenedorDao.Delete'" & vbNewLine & ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Computes the next key as the highest ID_CONTENEDOR plus one, or 1 when the table is empty.
    ''' For stored ids 5, 12 and 41, the descending order puts 41 first and the result is 42. It
    ''' runs on the caller's connection and transaction, so rows inserted earlier in that
    ''' transaction are counted.
    ''' </summary>
    Private Function GetNextId(ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            Dim llSql As String = String.Format("SELECT * FROM CN_CONTENEDOR ORDER BY ID_CONTENEDOR DESC")
            Dim loCommand As New SqlCeCommand(llSql, connection)
            loCommand.Transaction = transaction
            Dim loDr As SqlCeDataReader = loCommand.ExecuteReader

            Dim llId As Integer = 1

            If loDr.Read Then
                llId = loDr("ID_CONTENEDOR") + 1
            End If
            loDr.Close()

            Return llId
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnContenedorDao.GetNextId'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts the container under a newly computed key and returns that key.
    ''' contenedor.tipoContenedor and contenedor.material must be set, because their id values are
    ''' read. Only those ids are written; the type and material names are not stored in this table.
    ''' </summary>
    Public Function Create(ByVal contenedor As CnContenedorBE, ByRef connection As SqlCeConnection, ByRef transaction As SqlCeTransaction) As Integer
        Try
            Dim loCommand As SqlCeCommand = connection.CreateCommand()

            loCommand.Transaction = transaction

            loCommand.CommandText = "INSERT INTO CN_CONTENEDOR" & _
            "(ID_CONTENEDOR, SIGLA, NUMERO, DIGITO, ID_TIPO_CONTENEDOR, ID_MATERIAL, FECHA_FABRICACION, MAX_WEIGHT, TARA) " & _
            "VALUES (@ID_CONTENEDOR, @SIGLA, @NUMERO, @DIGITO, @ID_TIPO_CONTENEDOR, @ID_MATERIAL, @FECHA_FABRICACION, @MAX_WEIGHT, @TARA)"

            loCommand.Parameters.Add(New SqlCeParameter("@ID_CONTENEDOR", SqlDbType.Int))
            ' The key is computed before any other parameter is bound. The value returned at the
            ' end is read back from this parameter.
            loCommand.Parameters("@ID_CONTENEDOR").Value = GetNextId(connection, transaction)
            Debug.WriteLine("ID_CONTENEDOR: " & loCommand.Parameters("@ID_CONTENEDOR").Value)

            loCommand.Parameters.Add(New SqlCeParameter("@SIGLA", SqlDbType.NVarChar))
            loCommand.Parameters("@SIGLA").Value = contenedor.sigla
            Debug.WriteLine("contenedor.sigla: " & contenedor.sigla)

            loCommand.Parameters.Add(New SqlCeParameter("@NUMERO", SqlDbType.NVarChar))
            loCommand.Parameters("@NUMERO").Value = contenedor.numero
            Debug.WriteLine("contenedor.numero: " & contenedor.numero)

            loCommand.Parameters.Add(New SqlCeParameter("@DIGITO", SqlDbType.NVarChar))
            loCommand.Parameters("@DIGITO").Value = contenedor.digito
            Debug.WriteLine("contenedor.digito: " & contenedor.digito)

            loCommand.Parameters.Add(New SqlCeParameter("@ID_TIPO_CONTENEDOR", SqlDbType.Int))
            loCommand.Parameters("@ID_TIPO_CONTENEDOR").Value = contenedor.tipoContenedor.id
            Debug.WriteLine("contenedor.tipoContenedor.id: " & contenedor.tipoContenedor.id)

            loCommand.Parameters.Add(New SqlCeParameter("@ID_MATERIAL", SqlDbType.Int))
            loCommand.Parameters("@ID_MATERIAL").Value = contenedor.material.id
            Debug.WriteLine("contenedor.material.id: " & contenedor.material.id)

            loCommand.Parameters.Add(New SqlCeParameter("@FECHA_FABRICACION", SqlDbType.DateTime))
            loCommand.Parameters("@FECHA_FABRICACION").Value = contenedor.fechaFabricacion
            Debug.WriteLine("contenedor.fechaFabricacion: " & contenedor.fechaFabricacion)

            loCommand.Parameters.Add(New SqlCeParameter("@MAX_WEIGHT", SqlDbType.Int))
            loCommand.Parameters("@MAX_WEIGHT").Value = contenedor.maxWeight
            Debug.WriteLine("contenedor.maxWeight: " & contenedor.maxWeight)

            loCommand.Parameters.Add(New SqlCeParameter("@TARA", SqlDbType.Int))
            loCommand.Parameters("@TARA").Value = contenedor.tare
            Debug.WriteLine("contenedor.tare: " & contenedor.tare)

            ' Runs within the caller's transaction. If the database rejects the row, the exception
            ' goes through the Catch and no key is returned.
            loCommand.ExecuteNonQuery()

            ' Parameter values are typed as Object, so the key is converted back to Integer on
            ' return. It equals the value GetNextId produced.
            Return loCommand.Parameters("@ID_CONTENEDOR").Value
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnContenedorDao.Create'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function

#End Region

End Class
