Public Class cond_compare
    ''' <summary>
    ''' Builds a condition that compares two variables on records where both are present, e.g.
    ''' "(NOT MISSING(SBP) & NOT MISSING(AGE) & SBP>AGE)". allsubs.sltcond_compare copies txtcond
    ''' to MainFrame.curPopSltObj after the dialog closes, also after Cancel, so txtcond starts
    ''' with the target's present text.
    ''' </summary>
    Dim oldcond As String

    Private Sub cond_compare_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        oldcond = MainFrame.curPopSltObj.Text
        txtcond.Text = oldcond
        ' Items are "NAME: label"; the name is the text before the first ":".
        cbxvar1.Items.Clear()
        cbxvar2.Items.Clear()
        For i = 1 To a0.nnv
            If Trim(a0.vtxt(i)) <> "" Then
                Dim itmx() As String = Split(a0.vtxt(i), vbNullChar)
                cbxvar1.Items.Add(itmx(0) & ": " & itmx(4))
                cbxvar2.Items.Add(itmx(0) & ": " & itmx(4))
            End If
        Next
        cbxop.SelectedIndex = 0
    End Sub

    Private Sub buildcond()
        Dim v1 As String = Split(cbxvar1.Text, ":")(0).Trim
        Dim v2 As String = Split(cbxvar2.Text, ":")(0).Trim
        If v1 = "" Or v2 = "" Then Exit Sub
        txtcond.Text = "(NOT MISSING(" & v1 & ") & NOT MISSING(" & v2 & ") & " & v1 & cbxop.Text & v2 & ")"
    End Sub

    Private Sub cbxvar1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxvar1.SelectedIndexChanged, cbxop.SelectedIndexChanged, cbxvar2.SelectedIndexChanged
        buildcond()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If cbxvar1.Text.Trim = "" Or cbxvar2.Text.Trim = "" Then
            MsgBox("Please select two variables!")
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

    Private Sub cond_compare_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close but OK leaves the target as it was.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then txtcond.Text = oldcond
    End Sub
End Class
