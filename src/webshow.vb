''' <summary>
''' Opens a resizable browser window at 90% of the screen's working area, raised to at least 1050 by
''' 750 when the working area allows, with menu items that step through browser history.
''' </summary>
Public Class webshow

    Private Sub webshow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9
        ' For example, an 1100-wide working area gives 990, which is raised to 1050, while a
        ' 1000-wide area keeps 900.
        If (Width < 1050) And (Screen.PrimaryScreen.WorkingArea.Width >= 1050) _
        Then Width = 1050
        If (Height < 750) And (Screen.PrimaryScreen.WorkingArea.Height >= 750) _
        Then Height = 750
    End Sub

    Private Sub menuBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuBack.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub menuForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuForward.Click
        WebBrowser1.GoForward()
    End Sub
End Class
