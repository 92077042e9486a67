Namespace My

    ' The application's own events.
    Partial Friend Class MyApplication

        ' An exception that reaches the message loop is shown, and the program goes on.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "Inputlog")
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
