Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The program is set going before its first screen is made.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            _Definitions.ea.Iniciar()
        End Sub

    End Class

End Namespace
