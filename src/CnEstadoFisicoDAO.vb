' Reads and replaces rows of the CN_ESTADO_FISICO table, where each row holds only an id and a
' NOMBRE. GetList and getById turn rows into CnEstadoFisicoBE objects. Create and DeleteAll write
' from DTO types in the Econtainer.WRSincronizacion namespace, using keys the caller supplies.
' Calling DeleteAll and then Create for each DTO, all on one transaction, replaces the table's
' contents as a single unit.
Imports Econtainer.WRSincronizacion
Imports System.Data.SqlServerCe
Public Class CnEstadoFisicoDao

#Region "Metodos"
    ''' <summary>
    ''' Returns every row sorted by NOMBRE. An empty table gives an empty list, not Nothing.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) As List(Of CnEstadoFisicoBE)
        Try
            Dim llSql As String = "SELECT * FROM CN_ESTADO_FISICO ORDER BY NOMBRE"
            Dim loCommand As New SqlCeCommand(llSql, connection)
            Dim llList As New List(Of CnEstadoFisicoBE)
            Dim loDr As SqlCeDataReader = loCommand.ExecuteReader

            While loDr.Read
                llList.Add(New CnEstadoFisicoBE(CInt(loDr("ID_ESTADO_FISICO")), CStr(loDr("NOMBRE"))))
            End While

            loDr.Close()

            Return llList
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnEstadoFisicoDao.GetList'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the given id; only the first matching row is read.
    ''' </summary>
    Public Function getById(ByVal id As Integer, ByRef connection As SqlCeConnection) As CnEstadoFisicoBE
        Try
            Dim llSql As String = String.Format("SELECT * FROM CN_ESTADO_FISICO WHERE ID_ESTADO_FISICO = {0}", id)
            Dim loCommand As New SqlCeCommand(llSql, connection)
            Dim loDr As SqlCeDataReader = loCommand.ExecuteReader

            If loDr.Read Then
                Dim llEstadoFisico As New CnEstadoFisicoBE(CInt(loDr("ID_ESTADO_FISICO")), _
                                                               CStr(loDr("NOMBRE")))
                loDr.Close()
                Return llEstadoFisico
            Else
                loDr.Close()
                Return Nothing
            End If
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnEstadoFisicoDao.getById'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes the id carried by the DTO instead of generating one, so the row keeps the key it had
    ''' at its source. When no transaction is passed, the command runs on the connection alone.
    ''' </summary>
    Public Sub Create(ByVal estadoFisico As com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO, ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim llSql As String = String.Format _
                ("INSERT INTO CN_ESTADO_FISICO (ID_ESTADO_FISICO, NOMBRE) " & _
                 "VALUES (@ID_ESTADO_FISICO, @NOMBRE)")

            Dim loCommand As New SqlCeCommand(llSql, connection)

            If transaction IsNot Nothing Then
                loCommand.Transaction = transaction
            End If

            loCommand.Parameters.Add(New SqlCeParameter("@ID_ESTADO_FISICO", SqlDbType.Int))
            loCommand.Parameters("@ID_ESTADO_FISICO").Value = estadoFisico.idEstadoFisico

            loCommand.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            loCommand.Parameters("@NOMBRE").Value = estadoFisico.nombre

            loCommand.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnEstadoFisicoDao.Create'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes every row with no filter. Pass the same transaction later used for Create so that a
    ''' failed reload can be rolled back to the previous contents.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection, Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim llSql As String = String.Format("DELETE FROM CN_ESTADO_FISICO")
            Dim loCommand As New SqlCeCommand(llSql, connection)
            If transaction IsNot Nothing Then loCommand.Transaction = transaction
            loCommand.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'CnEstadoFisicoDao.DeleteAll'" & vbNewLine & ex.Message)
            Throw ex
        End Try
    End Sub

#End Region

End Class
