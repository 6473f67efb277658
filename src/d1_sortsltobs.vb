''' <summary>
''' Edits a sort order and an observation range, then reports the choice back to the d0_sltobsvar
''' form held in MainFrame.curFormObj. import fills the dialog from a vbNullChar-separated string:
''' field 0 is the condition, field 1 alternating direction/name pairs, fields 2 and 3 the first and
''' last observation. Variables come from a0.vtxt(1..a0.nnv) and sit in lstvar (available) or
''' lstsortvar (chosen), with the buttons moving items between them. The two check boxes, the range
''' boxes and the condition text are kept consistent by the TextChanged and CheckedChanged handlers.
''' </summary>
Public Class d1_sortsltobs
    Public Sub import(ByVal str4d1 As String)
        ' Errors are skipped statement by statement, so a string with fewer than four fields still
        ' loads what it can instead of stopping.
        On Error Resume Next
        If Trim(str4d1) = "" Then Exit Sub
        Dim str4sort As String = ""
        Dim str As String() = Split(str4d1, vbNullChar)
        parmset2CbxPopslt(str(0), cbxpopslt)
        ' A blank range means the whole dataset is selected, which the check boxes mirror.
        If Trim(str(2) & str(3)) = "" Then
            chksltall.Checked = True : chksltpart.Checked = False
        Else
            chksltall.Checked = False : chksltpart.Checked = True
        End If
        lstsortvar.Items.Clear()
        lstvar.Items.Clear()
        str(1) = Trim(str(1))
        Dim str4insert As String = ""
        ' The trailing space lets the last name match the " name " pattern below; the leading
        ' direction word already puts a space before the first name.
        If str(1) > "" Then str4insert = str(1) & " "
        Dim Li As Integer
        For Li = 1 To a0.nnv
            If Trim(a0.vtxt(Li)) > "" Then
                Dim str4i As String() = Split(a0.vtxt(Li), vbNullChar)
                ' Every non-blank variable record starts out ascending, showing its fields 0 and
                ' 4.
                Dim itemx As New ListViewItem("ascending")
                itemx.SubItems.Add(str4i(0))
                itemx.SubItems.Add(str4i(4))
                If InStr(str4insert, " " & str4i(0) & " ") > 0 Then
                    ' Each known name becomes its variable index, e.g. "descending age ascending
                    ' id" with age at 3 and id at 1 gives "descending 3 ascending 1". The other
                    ' variables stay available for sorting.
                    str4insert = str4insert.Replace(" " & str4i(0) & " ", " " & Li & " ")
                Else
                    lstvar.Items.Add(itemx)
                End If
            End If
        Next
        If str(1) > "" Then
            ' Even positions hold directions and odd positions hold the substituted indices, so
            ' "ascending 2 descending zz" yields one sort row for variable 2, and zz is collected
            ' as unknown.
            Dim stri As String() = Split(Trim(str4insert), " ")
            Dim j As Integer = UBound(stri)
            For Li = 1 To j Step 2
                ' A name that matched no variable stays non-numeric and is reported after loading
                ' rather than added.
                If IsNumeric(stri(Li)) Then
                    Dim str4i As String() = Split(a0.vtxt(CInt(stri(Li))), vbNullChar)
                    Dim itemx As New ListViewItem(stri(Li - 1))
                    itemx.SubItems.Add(str4i(0))
                    itemx.SubItems.Add(str4i(4))
                    lstsortvar.Items.Add(itemx)
                Else
                    str4sort = str4sort & " " & stri(Li)
                End If
            Next
        End If
        ' Set after the sort list is filled, so a first N naming a sort variable is kept.
        txt1stobs.Text = str(2).Trim
        txtlastobs.Text = str(3).Trim
        If Trim(str4sort) > "" Then MsgBox("Following variables in sort list were not exist: " & Trim(str4sort))
    End Sub
    Private Sub d1_sortsltobs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Docks the dialog at the top-right corner of the primary screen's working area.
        Me.SetDesktopLocation(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, 0)
    End Sub
    Private Sub btn2sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2sort.Click
        If lstvar.SelectedItems.Count = 0 Then Exit Sub
        ' Items are moved rather than copied, so a variable is never in both lists at once.
        For Each aitem In lstvar.SelectedItems
            lstvar.Items.Remove(aitem)
            lstsortvar.Items.Add(aitem)
        Next
    End Sub
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        If lstsortvar.SelectedItems.Count = 0 Then Exit Sub
        For Each aitem In lstsortvar.SelectedItems
            lstsortvar.Items.Remove(aitem)
            lstvar.Items.Add(aitem)
        Next
    End Sub
    ''' <summary>
    ''' Each box sets the other to the opposite state. The chain stops because setting Checked to
    ''' its current value raises no CheckedChanged.
    ''' </summary>
    Private Sub chksltall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksltall.CheckedChanged
        If chksltall.Checked Then
            chksltpart.Checked = False
        Else
            chksltpart.Checked = True
        End If
    End Sub
    Private Sub chksltpart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksltpart.CheckedChanged
        If chksltpart.Checked Then
            chksltall.Checked = False
            ' Switching to a partial selection fills empty range boxes with 20. The last box is
            ' filled only when the first is numeric, because a named first entry uses no numeric
            ' end.
            If txt1stobs.Text.Trim = "" Then txt1stobs.Text = 20
            If txtlastobs.Text.Trim = "" And IsNumeric(txt1stobs.Text.Trim) Then txtlastobs.Text = 20
        Else
            chksltall.Checked = True
            ' Leaving partial mode clears the range so that "all" is unambiguous.
            If txt1stobs.Text.Trim > "" Then txt1stobs.Text = ""
            If txtlastobs.Text.Trim > "" Then txtlastobs.Text = ""
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only the part of the condition before the first colon decides whether a condition
        ' exists.
        If Split(cbxpopslt.Text, ":")(0).Trim() = "" And chksltall.Checked = True Then
            CType(MainFrame.curFormObj, d0_sltobsvar).chkallobs.Checked = True
            CType(MainFrame.curFormObj, d0_sltobsvar).chksltobs.Checked = False
        Else
            CType(MainFrame.curFormObj, d0_sltobsvar).chkallobs.Checked = False
            CType(MainFrame.curFormObj, d0_sltobsvar).chksltobs.Checked = True
        End If
        ' Ending the dialog keeps the controls and their values; Hide would leave the main window
        ' disabled under Mono.
        Me.DialogResult = DialogResult.OK
        MainFrame.Show() : MainFrame.Focus()
    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Confirmation is asked only when a condition or range has been entered.
        If Trim(Split(cbxpopslt.Text, ":")(0)) > "" Or txt1stobs.Text.Trim > "" Or txtlastobs.Text.Trim > "" Then
            If MsgBox("Do you want to cancel the selection?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        ' Cancelling always resets the caller to all observations.
        CType(MainFrame.curFormObj, d0_sltobsvar).chkallobs.Checked = True
        CType(MainFrame.curFormObj, d0_sltobsvar).chksltobs.Checked = False
        Me.Close()
        MainFrame.Show() : MainFrame.Focus()
    End Sub
    Private Sub lstsortvar_dclick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstsortvar.DoubleClick
        If lstsortvar.SelectedItems.Count <> 1 Then Exit Sub
        ' Any text other than ascending, blank included, becomes ascending, so a double-click
        ' always yields a valid direction.
        Select Case lstsortvar.SelectedItems(0).SubItems(0).Text.Trim.ToUpper()
            Case "ASCENDING"
                lstsortvar.SelectedItems(0).SubItems(0).Text = "descending"
            Case Else
                lstsortvar.SelectedItems(0).SubItems(0).Text = "ascending"
        End Select
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub
    ''' <summary>
    ''' Offers the chosen sort variable names, so the first entry can name a sort variable instead
    ''' of a number.
    ''' </summary>
    Private Sub txt1stobs_dropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt1stobs.DropDown
        txt1stobs.Items.Clear()
        Dim i As Integer = 0
        Dim j As Integer = lstsortvar.Items.Count
        For i = 1 To j
            txt1stobs.Items.Add(lstsortvar.Items(i - 1).SubItems(1).Text.Trim)
        Next
    End Sub
    Private Sub txtlastobs_dropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlastobs.DropDown
        txtlastobs.Items.Clear()
        ' When the first box has text, the last box gets no name list.
        If txt1stobs.Text.Trim > "" Then Exit Sub
        Dim i As Integer = 0
        Dim j As Integer = lstsortvar.Items.Count
        For i = 1 To j
            txtlastobs.Items.Add(lstsortvar.Items(i - 1).SubItems(1).Text.Trim)
        Next
    End Sub
    Private Sub txt1stobs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt1stobs.TextChanged
        ' With no sort variables, only numbers are accepted. A non-numeric first entry also clears
        ' the last, which is numeric-only in that case.
        If lstsortvar.Items.Count <= 0 And txt1stobs.Text.Trim > "" Then
            If Not IsNumeric(txt1stobs.Text.Trim) Then txt1stobs.Text = ""
        End If
        If Not IsNumeric(txt1stobs.Text.Trim) Then txtlastobs.Text = ""
        ' The check boxes follow the content: all observations only when condition and both range
        ' boxes are blank.
        If Split(cbxpopslt.Text, ":")(0).Trim() = "" And txt1stobs.Text.Trim = "" And txtlastobs.Text.Trim = "" Then
            Me.chksltall.Checked = True : Me.chksltpart.Checked = False
        Else
            Me.chksltall.Checked = False : Me.chksltpart.Checked = True
        End If
    End Sub
    Private Sub txtlastobs_textChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlastobs.TextChanged
        If lstsortvar.Items.Count <= 0 And txtlastobs.Text.Trim > "" Then
            If Not IsNumeric(txtlastobs.Text.Trim) Then txtlastobs.Text = ""
        End If
        ' The last box is cleared whenever the first is not numeric, so a named first entry never
        ' carries an end value.
        If Not IsNumeric(txt1stobs.Text.Trim) Then txtlastobs.Text = ""
        If Split(cbxpopslt.Text, ":")(0).Trim() = "" And txt1stobs.Text.Trim = "" And txtlastobs.Text.Trim = "" Then
            Me.chksltall.Checked = True : Me.chksltpart.Checked = False
        Else
            Me.chksltall.Checked = False : Me.chksltpart.Checked = True
        End If
    End Sub
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the condition editor; the label double-click below opens it
        ' too.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(Me.cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(Me.cbxpopslt)
    End Sub
End Class
