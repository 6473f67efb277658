Public Class view_list
    ' Hosts MainFrame.dstvw (MainFrame.viewdstvw); closing hides the window, since disposing it would dispose dstvw too.
    Private Sub view_list_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub view_list_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Each project makes a new dstvw; only the list handed over last is shown.
        For Each c As Control In Me.Controls.Cast(Of Control)().Where(Function(x) x IsNot e.Control).ToList()
            Me.Controls.Remove(c)
        Next
    End Sub
End Class
