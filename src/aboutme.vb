''' <summary>
''' About dialog: on load it shows an about page in the browser control and the build date, and it
''' closes with an OK result.
''' </summary>
Public Class aboutme
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before closing lets a caller of ShowDialog read OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub aboutme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wb.Navigate(a0.serverPath & "/info/aboutSAS.htm")
        lblversion.Text = "This version was built on " & a0.myVerDate
    End Sub
End Class
