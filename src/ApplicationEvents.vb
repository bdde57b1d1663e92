Namespace My

    Partial Friend Class MyApplication

        ' The web-service and HTTP calls block the UI thread until their answer comes. Under Mono
        ' their completion may be posted to the thread's synchronization context, which a blocked
        ' UI thread never runs, so the form installs none.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            WindowsFormsSynchronizationContext.AutoInstall = False
        End Sub

    End Class

End Namespace
