' Reads and replaces rows of the CN_MATERIAL table, mapping each id and NOMBRE to a CnMaterialBE
' when reading. When writing, it takes DTOs from the Econtainer.WRSincronizacion namespace. Create
' keeps the key supplied in the DTO, so DeleteAll followed by one Create per DTO on a shared
' transaction refreshes the table. Ids that other tables reference, such as the ID_MATERIAL joined
' in CnContenedorDao.GetById, stay the same.
Imports System.Data.SqlServerCe
Imports Econtainer.WRSincronizacion
Public Class CnMaterialDao

#Region "Metodos"
    ''' <summary>
    ''' The query has no ORDER BY, so the list comes back in whatever order the database returns. It
    ''' is not sorted by name the way the physical-state list is.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) As List(Of CnMaterialBE)
        Try
            Dim llSql As String = "SELECT * FROM CN_MATERIAL"
            Dim loCommand As New SqlCeCommand(llSql, connection)
            Dim llList As New List(Of CnMaterialBE)
            Dim loDr As SqlCeDataReader = loCommand.ExecuteReader

            While loDr.Read
                llList.Add(New CnMaterialBE(CInt(loDr("ID_MATERIAL")), CStr(loDr("NOMBRE"))))
            End While

            loDr.Close()

            Return llList
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnMaterialDao.GetList'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when no material has the given id; only the first matching row is read.
    ''' </summary>
    Public Function GetById(ByVal id As Integer, ByRef connection As SqlCeConnection) As CnMaterialBE
        Try
            Dim llSql As String = String.Format("SELECT * FROM CN_MATERIAL WHERE ID_MATERIAL = {0}", id)
            Dim loCommand As New SqlCeCommand(llSql, connection)
            Dim loDr As SqlCeDataReader = loCommand.ExecuteReader

            If loDr.Read Then
                Dim llMaterial As New CnMaterialBE(CInt(loDr("ID_MATERIAL")), CStr(loDr("NOMBRE")))
                loDr.Close()
                Return llMaterial
            Else
                loDr.Close()
                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnMaterialDao.GetById'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' The transaction is optional. When it is Nothing, the insert runs on the connection directly;
    ''' otherwise it commits or rolls back with the caller's transaction.
    ''' </summary>
    Public Sub Create(ByVal material As com_brivivia_econtainer_model_dto_CnMaterialDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim llSql As String = String.Format _
                ("INSERT INTO CN_MATERIAL (ID_MATERIAL, NOMBRE) " & _
                 "VALUES (@ID_MATERIAL, @NOMBRE)")

            Dim loCommand As New SqlCeCommand(llSql, connection)

            If transaction IsNot Nothing Then
                loCommand.Transaction = transaction
            End If

            loCommand.Parameters.Add(New SqlCeParameter("@ID_MATERIAL", SqlDbType.Int))
            loCommand.Parameters("@ID_MATERIAL").Value = material.idMaterial

            loCommand.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            loCommand.Parameters("@NOMBRE").Value = material.nombre

            loCommand.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnMaterialDao.Create'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every material with no condition. It does not report how many rows were removed.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim llSql As String = String.Format("DELETE FROM CN_MATERIAL")
            Dim loCommand As New SqlCeCommand(llSql, connection)
            If transaction IsNot Nothing Then loCommand.Transaction = transaction
            loCommand.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnMaterialDao.DeleteAll'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Sub

#End Region

End Class
