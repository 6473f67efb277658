Public Class d8_varoutput
    ''' <summary>
    ''' The variables that d8_varstat will create, one row each: keep (Yes/No), the name the macro
    ''' writes (prefix_statistic), the new name and the label. The rows follow d8_varstat's
    ''' choices; for ANOVA the first ngrp*3+3 rows are the group and overall results and the rows
    ''' after them the multiple tests (d8_varstat.wrtSASvarstat sets mtest=1 when one is kept).
    ''' Rows are rebuilt only when the choices change, so edits made on "Select output variables"
    ''' stay for Save.
    ''' </summary>
    Private Sub d8_varoutput_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Dim nv As New List(Of String()) ' statistic, label, keep
        Dim pref As String = d8_varstat.txtvpref.Text.Trim
        If d8_varstat.chkslope.Checked Then
            nv.Add({"nobs", "Observations used", "Yes"})
            nv.Add({"slope", "Slope", "Yes"})
            nv.Add({"stderr", "Standard error of slope", "Yes"})
            nv.Add({"pvalue", "P value of the slope", "Yes"})
            nv.Add({"r2", "R square of the regression", "Yes"})
        ElseIf d8_varstat.chkicc.Checked Then
            ' The groups are the distinct numbers in column 1 of the X list, e.g. 1 and 3.
            Dim grp As New List(Of Integer)
            For Each itm As ListViewItem In d8_varstat.lstxvar.Items
                If Not grp.Contains(CInt(itm.SubItems(1).Text)) Then grp.Add(CInt(itm.SubItems(1).Text))
            Next
            grp.Sort()
            For Each g In grp
                nv.Add({"n" & g, "N of group " & g, "Yes"})
                nv.Add({"mean" & g, "Mean of group " & g, "Yes"})
                nv.Add({"std" & g, "Std of group " & g, "Yes"})
            Next
            nv.Add({"nobs", "Observations used", "Yes"})
            nv.Add({"f", "F value", "Yes"})
            nv.Add({"pvalue", "P value", "Yes"})
            For i = 0 To grp.Count - 2
                For j = i + 1 To grp.Count - 1
                    nv.Add({"p" & grp(i) & "_" & grp(j), "P value of group " & grp(i) & " vs " & grp(j), "No"})
                Next
            Next
        ElseIf d8_varstat.chkprofile.Checked Then
            nv.Add({"pgroup", "P value of group 1 vs group 2", "Yes"})
            nv.Add({"ptime", "P value of " & d8_varstat.cbxtime.Text, "Yes"})
            nv.Add({"pinter", "P value of group by " & d8_varstat.cbxtime.Text, "Yes"})
        Else
            ' The basic statistics in the order of wrtSASvarstat's flags.
            For Each chk As CheckBox In {d8_varstat.chkn, d8_varstat.chkmean, d8_varstat.chkstd, d8_varstat.chksum, d8_varstat.chkmin, d8_varstat.chkp5, d8_varstat.chkp10, d8_varstat.chkp25, d8_varstat.chkp50, d8_varstat.chkp75, d8_varstat.chkp90, d8_varstat.chkp95, d8_varstat.chkmax}
                If chk.Checked Then nv.Add({chk.Text.ToLower, chk.Text & " of " & allsubs.joinListViewVarName(d8_varstat.lstyvar, 1, " "), "Yes"})
            Next
        End If

        Dim samerows As Boolean = (nv.Count = lstnv.Items.Count)
        For i = 0 To nv.Count - 1
            If Not samerows Then Exit For
            samerows = (StrComp(lstnv.Items(i).SubItems(1).Text, pref & "_" & nv(i)(0), CompareMethod.Text) = 0)
        Next
        If samerows Then Exit Sub
        lstnv.Items.Clear()
        For i = 0 To nv.Count - 1
            Dim itm As New ListViewItem(nv(i)(2))
            itm.SubItems.Add(pref & "_" & nv(i)(0))
            itm.SubItems.Add(UCase(pref & "_" & nv(i)(0)))
            itm.SubItems.Add(nv(i)(1))
            lstnv.Items.Add(itm)
        Next
    End Sub

    Private Sub lstnv_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstnv.MouseDoubleClick
        ' Keep toggles; the new name and the label are edited in place of the clicked column.
        Dim hit As ListViewHitTestInfo = lstnv.HitTest(e.Location)
        If hit.Item Is Nothing Then Exit Sub
        Dim col As Integer = hit.Item.SubItems.IndexOf(hit.SubItem)
        If col = 2 Then
            Dim newname As String = InputBox("Enter new name ==>", , hit.Item.SubItems(2).Text).ToUpper.Trim
            If newname > "" Then hit.Item.SubItems(2).Text = newname
        ElseIf col = 3 Then
            Dim newlabel As String = InputBox("Enter label ==>", , hit.Item.SubItems(3).Text).Trim
            newlabel = Replace(Replace(Replace(newlabel, """", " "), "'", " "), ":", " ")
            If newlabel > "" Then hit.Item.SubItems(3).Text = newlabel
        Else
            hit.Item.SubItems(0).Text = IIf(hit.Item.SubItems(0).Text = "Yes", "No", "Yes")
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each kept new name must be new to the project and to the list.
        Dim names As String = vbNullChar
        For Each itm As ListViewItem In lstnv.Items
            If itm.SubItems(0).Text = "Yes" Then
                If IsVNameExist(itm.SubItems(2).Text) Or InStr(names, vbNullChar & itm.SubItems(2).Text.ToUpper & vbNullChar) > 0 Then
                    MsgBox("Variable name " & itm.SubItems(2).Text & " exist, please rename it!")
                    Exit Sub
                End If
                names = names & itm.SubItems(2).Text.ToUpper & vbNullChar
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
