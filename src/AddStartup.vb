Public Class AddStartup
    Private Sub Butsl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butsl.Click
        If OFD.ShowDialog = DialogResult.OK Then TB.Text = OFD.FileName
    End Sub
    Private Sub Butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butok.Click
        Dim fn As String = TB.Text
        If fn <> "" Then
            ' Startup folders get a copy of the file. Run values are named after the file and hold
            ' its quoted path, which Shell and Getpath both read.
            If RB1.Checked Then My.Computer.FileSystem.CopyFile(fn, StartUp.asf & "\" & IO.Path.GetFileName(fn))
            If RB2.Checked Then My.Computer.FileSystem.CopyFile(fn, StartUp.usf & "\" & IO.Path.GetFileName(fn))
            If RB3.Checked Then StartUp.ar.SetValue(IO.Path.GetFileNameWithoutExtension(fn), """" & fn & """")
            If RB4.Checked Then StartUp.ur.SetValue(IO.Path.GetFileNameWithoutExtension(fn), """" & fn & """")
        End If
        Close()
    End Sub
End Class
