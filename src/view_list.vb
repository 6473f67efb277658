Public Class view_list
    ' Hosts MainFrame.dstvw (MainFrame.viewdstvw); closing hides the window, since disposing it would dispose dstvw too.
    Private Sub view_list_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
