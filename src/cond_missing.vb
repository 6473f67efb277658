Public Class cond_missing
    ''' <summary>
    ''' Builds a condition on the missing values of the checked variables, e.g. "(NOT MISSING(AGE) &
    ''' NOT MISSING(SBP))". allsubs.sltcond_missing copies txtcond to MainFrame.curPopSltObj after
    ''' the dialog closes, also after Cancel, so txtcond starts with the target's present text.
    ''' </summary>
    Dim oldcond As String

    Private Sub cond_missing_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' The default instance is hidden, not disposed, after ShowDialog, so it is refilled on each
        ' showing: the project's variables may have changed.
        oldcond = MainFrame.curPopSltObj.Text
        txtcond.Text = oldcond
        lstvars.Items.Clear()
        For i = 1 To a0.nnv
            If Trim(a0.vtxt(i)) <> "" Then
                Dim itmx() As String = Split(a0.vtxt(i), vbNullChar)
                Dim lvt As New ListViewItem(itmx(0))
                lvt.SubItems.Add(itmx(4))
                lstvars.Items.Add(lvt)
            End If
        Next
        rbnnomiss.Checked = True
    End Sub

    Private Sub buildcond()
        Dim cond As String = ""
        For Each itm As ListViewItem In lstvars.CheckedItems
            If cond > "" Then cond = cond & IIf(rbnnomiss.Checked, " & ", " | ")
            cond = cond & IIf(rbnnomiss.Checked, "NOT ", "") & "MISSING(" & itm.Text & ")"
        Next
        If cond > "" Then cond = "(" & cond & ")"
        txtcond.Text = cond
    End Sub

    Private Sub lstvars_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstvars.ItemChecked
        If Me.Visible Then buildcond()
    End Sub

    Private Sub rbnnomiss_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnnomiss.CheckedChanged
        If lstvars.CheckedItems.Count > 0 Then buildcond()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If lstvars.CheckedItems.Count = 0 Then
            MsgBox("Please check variable(s)!")
            Exit Sub
        End If
        buildcond()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cond_missing_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close but OK leaves the target as it was.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then txtcond.Text = oldcond
    End Sub
End Class
