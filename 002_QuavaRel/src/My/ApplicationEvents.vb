Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Before the main window: a new installation's database is made, and the customer
        ''' registers while config.ini is missing. Without it the program ends quietly.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            MakeDatabase()
            e.Cancel = Not Register()
        End Sub
    End Class
End Namespace
