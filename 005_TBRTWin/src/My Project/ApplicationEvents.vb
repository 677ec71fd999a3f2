Namespace My

    Partial Friend Class MyApplication

        ' No WindowsForms synchronization context on the UI thread: under Mono a service call made from
        ' frmMain's Load event with that context installed now and then waited for its reply forever.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        End Sub

    End Class

End Namespace
