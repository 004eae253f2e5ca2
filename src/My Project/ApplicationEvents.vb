Namespace My
    Partial Friend Class MyApplication
        ' The first argument names the interface language, read from Language\<name>.txt.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then language = e.CommandLine(0)
        End Sub
    End Class
End Namespace
