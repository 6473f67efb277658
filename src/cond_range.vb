Public Class cond_range
    ''' <summary>
    ''' Builds a condition that keeps a variable within a range, e.g. "(AGE>=30 & AGE<=60)". An empty
    ''' bound is left out; without a lower bound, missing values (below every number in SAS) are
    ''' left out. allsubs.sltcond_range copies txtcond to MainFrame.curPopSltObj after the dialog
    ''' closes, also after Cancel, so txtcond starts with the target's present text.
    ''' </summary>
    Dim oldcond As String

    Private Sub cond_range_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        oldcond = MainFrame.curPopSltObj.Text
        txtcond.Text = oldcond
        txtmin.Text = ""
        txtmax.Text = ""
        lblcodes.Text = ""
        ' Items are "NAME: label"; the name is the text before the first ":".
        cbxvar.Items.Clear()
        For i = 1 To a0.nnv
            If Trim(a0.vtxt(i)) <> "" Then
                Dim itmx() As String = Split(a0.vtxt(i), vbNullChar)
                cbxvar.Items.Add(itmx(0) & ": " & itmx(4))
            End If
        Next
    End Sub

    Private Sub cbxvar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxvar.SelectedIndexChanged
        ' A categorical variable shows its codes and their labels, e.g. "Codes: 1=A 2=B".
        lblcodes.Text = ""
        Dim vid As Integer = varname2varid(Split(cbxvar.Text, ":")(0).Trim)
        If vid > 0 Then
            Dim itmx() As String = Split(a0.vtxt(vid), vbNullChar)
            If Val(itmx(1)) > 0 Then
                Dim vc() As String = Split(itmx(2), vbTab), vb() As String = Split(itmx(5), vbTab)
                lblcodes.Text = "Codes:"
                For j = 0 To UBound(vc)
                    lblcodes.Text = lblcodes.Text & " " & vc(j) & "=" & IIf(j <= UBound(vb), vb(j), "")
                Next
            End If
        End If
        buildcond()
    End Sub

    Private Sub txtmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmin.TextChanged, txtmax.TextChanged
        buildcond()
    End Sub

    Private Function bound(ByVal s As String) As String
        ' A bound that is not a number is a text value and is quoted.
        If IsNumeric(s) Then Return s
        Return "'" & Replace(Replace(s, "'", ""), ":", "") & "'"
    End Function

    Private Sub buildcond()
        Dim vname As String = Split(cbxvar.Text, ":")(0).Trim
        If vname = "" Or (txtmin.Text.Trim = "" And txtmax.Text.Trim = "") Then Exit Sub
        Dim cond As String
        If txtmin.Text.Trim > "" Then
            cond = vname & ">=" & bound(txtmin.Text.Trim)
        Else
            cond = "NOT MISSING(" & vname & ")"
        End If
        If txtmax.Text.Trim > "" Then cond = cond & " & " & vname & "<=" & bound(txtmax.Text.Trim)
        txtcond.Text = "(" & cond & ")"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If cbxvar.Text.Trim = "" Or (txtmin.Text.Trim = "" And txtmax.Text.Trim = "") Then
            MsgBox("Please select a variable and enter its range!")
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

    Private Sub cond_range_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close but OK leaves the target as it was.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then txtcond.Text = oldcond
    End Sub
End Class
