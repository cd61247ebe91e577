Imports System.Data.SqlServerCe

''' <summary>
''' @version 14/02/2011
''' </summary>
Public Class PmVersionDao

    ''' <summary>
    ''' Obtiene la version de la solucion
    ''' </summary>
    ''' <returns>Descripcion de la versión</returns>
    Public Function GetVersion(ByRef connection As SqlCeConnection) As String
        Try
            Dim sql As String = String.Format("SELECT ID_VERSION FROM PM_VERSION")
            Dim command As SqlCeCommand = New SqlCeCommand(sql, connection)

            ' Returns the first column of the first row; if PM_VERSION is empty, ExecuteScalar
            ' gives Nothing and ToString throws, which is logged and rethrown.
            Return command.ExecuteScalar().ToString()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'PmVersionDao.GetVersion'" & vbLf & ex.Message)

            Throw ex
        End Try
    End Function

End Class
