''' <summary>
''' A form for mapping each code of the current variable to a new code and saving the result as a
''' new variable. On load it fills two index-aligned lists, old codes and editable new codes, from
''' the record at a0.vtxt(a0.vidx). It also builds a right-click menu of choices. The user changes
''' new codes through that menu or by double-clicking. Saving builds a "%rcdvar(...)" text plus a
''' sorted list of distinct numeric new codes, stores both as a new null-separated record at
''' a0.vtxt(a0.nnv) and passes that index to MainFrame.varvw.addNewVariable.
''' </summary>
Public Class var_recode
    ''' <summary>
    ''' Holds the first character of field 3 of the source record, set on load; "X" makes the old
    ''' codes stand as positions 1, 2, 3 and so on.
    ''' </summary>
    Dim oldtype = "N"
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim rcdto As String = lblnewname.Text.Trim.ToUpper
        Dim rcdfrom As String = lbloldname.Text.Trim.ToUpper
        Dim nn As Integer = lstoldcode.Items.Count
        Dim tnn As String = ""
        Dim n1 As String = ""
        Dim n2 As String = ""
        Dim n As Integer
        Dim var_rcd1, var_rcd, varmin As String
        ' Seeds the running minimum with the first new code, which may be non-numeric.
        varmin = lstnewcode.Items(0).ToString
        If chkgrpstat.Checked And lstall.SelectedIndex < 0 Then MsgBox("Please select a variable for the group statistic!") : Exit Sub
        ' The counter is advanced before building, and the new record is written at the advanced
        ' index.
        a0.nnv += 1
        ' Both lists are read by the same index i, so they must keep equal length and order.
        For i = 0 To nn - 1
            If oldtype <> "X" Then
                n1 = n1 + " " + lstoldcode.Items(i).ToString.Trim
            Else
                n1 = n1 + " " + CStr(i + 1)
            End If
            Dim vcode As String = Trim(lstnewcode.Items(i).ToString)
            n2 = n2 + " " + vcode
            If IsNumeric(vcode) Then
                n = CInt(vcode)
                ' Space-padding both strings matches whole codes only, so "1" is not found inside
                ' "11" and tnn keeps each distinct numeric code once.
                If Not InStr(1, " " + tnn + " ", " " + vcode + " ", CompareMethod.Text) > 0 Then
                    tnn = tnn + " " + vcode
                End If
            End If
            ' Only numeric codes count; varmin is replaced while it still holds a non-numeric
            ' first code such as ".".
            If IsNumeric(vcode) AndAlso (Not IsNumeric(varmin) OrElse n < CDbl(varmin)) Then
                varmin = n
            End If

        Next
        Dim grpstat As String = ""
        If chkgrpstat.Checked Then
            grpstat = ",statvar=" + lstall.SelectedItem.ToString.ToUpper.Trim
            grpstat = grpstat + ",stat=" + cbxstat.Text.Trim.ToUpper
        End If
        ' For example, old codes A B C with new codes 2 . 1 give old=A B C,new=2 . 1.
        var_rcd1 = "%rcdvar(EvsaTratats," + rcdfrom + ",old=" + Trim(n1) + ",new=" + Trim(n2) + ",newvar=" + rcdto + grpstat + ");"
        var_rcd = varmin
        ' Removing the minimum from the distinct list leaves the rest for the loop below.
        tnn = Trim(Replace(" " + Trim(tnn) + " ", " " + varmin + " ", " "))
        ' Selection sort of the distinct codes; for example, tnn " 3 1 2" yields var_rcd "1", then
        ' "1\t2", then "1\t2\t3".
        Do While Trim(tnn) > ""
            Dim sn = Split(Trim(tnn))
            varmin = sn(0)
            For j = 1 To UBound(sn)
                If CDbl(sn(j)) < CDbl(varmin) Then varmin = sn(j)
            Next
            var_rcd = var_rcd + vbTab + varmin
            tnn = Trim(Replace(" " + Trim(tnn) + " ", " " + varmin + " ", " "))
        Loop
        ' The count of sorted distinct codes, 3 in that example, becomes field 1 of the record.
        n = UBound(Split(var_rcd, vbTab)) + 1
        a0.vtxt(a0.nnv) = rcdto + vbNullChar & n & vbNullChar & var_rcd & vbNullChar & var_rcd1
        ' The name and the sorted code list are appended again after the recode text.
        a0.vtxt(a0.nnv) = a0.vtxt(a0.nnv) + vbNullChar + rcdto + vbNullChar & var_rcd
        MainFrame.varvw.addNewVariable(a0.nnv, True)

        Me.Close()
    End Sub
    Private Sub lblnewname_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblnewname.Click
        Dim xx As String, x, y As Integer
        x = Me.Width + Me.Location.X
        y = Me.Location.Y
        ' The prompt box opens just right of this form.
        xx = InputBox("Enter new name ==> ", , lblnewname.Text.ToString, x, y).ToUpper.Trim
        If xx = "" Then
            Exit Sub
        End If
        ' Keeping the old name is ignored instead of reported as a clash.
        If xx = lbloldname.Text.ToString.Trim Then
            Exit Sub
        End If
        If Not IsVNameExist(xx) Then
            lblnewname.Text = xx
        Else
            MsgBox("Variable name exist, please rename it!")
        End If
    End Sub

    Private Sub lstnewcode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstnewcode.SelectedIndexChanged
        ' Keeps the matching old code highlighted beside the selected new code.
        If lstnewcode.SelectedIndex >= 0 Then lstoldcode.SetSelected(lstnewcode.SelectedIndex, True)
    End Sub
    Private Sub changecode(ByVal sender As Object, ByVal e As EventArgs)
        Dim menu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        ' Writes the chosen menu item's text into the selected slot; the menu only opens when a
        ' slot is selected.
        lstnewcode.Items(lstnewcode.SelectedIndex) = menu.Text
    End Sub
    Private Sub lstnewcode_rClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstnewcode.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Or lstnewcode.SelectedIndex < 0 Then
            Exit Sub
        End If
        cms.Show(Cursor.Position, ToolStripDropDownDirection.AboveRight)

    End Sub
    Private Sub lstnewcode_dClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstnewcode.MouseDoubleClick
        Dim k As Integer, y As String, x, yy As Integer
        If lstnewcode.SelectedIndex < 0 Then
            Exit Sub
        End If
        k = lstnewcode.SelectedIndex
        lstoldcode.SetSelected(k, True)

        x = Me.Width + Me.Location.X
        yy = Me.Location.Y
        ' The selected index is offered as the default answer.
        y = Trim(InputBox("Please enter new code (must be numeric or " + Chr(34) + "." + Chr(34) + ") ==> ", , k, x, yy))
        y = Replace(y, vbTab, "")
        ' A blank or "." answer leaves the code unchanged, and a non-numeric answer is dropped
        ' silently.
        If y = "" Then y = "."
        If y = "." Then
            Exit Sub
        End If
        If IsNumeric(y) Then
            lstnewcode.Items(k) = y
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub var_recode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ss() As String
        lbloldname.Text = Split(a0.vtxt(a0.vidx), vbNullChar)(0)
        Dim newvname = lbloldname.Text.Trim + "_NEW"
        ' Appends "N" until the name is free; for example, AGE_NEW then AGE_NEWN.
        Do While IsVNameExist(newvname)
            newvname = newvname + "N"
        Loop
        lblnewname.Text = newvname

        ss = Split(LTrim(a0.vtxt(a0.vidx)), vbNullChar)
        lstnewcode.Items.Clear()
        lstoldcode.Items.Clear()
        Dim vl() As String = Split(ss(2), vbTab)
        oldtype = Mid(Trim(ss(3)), 1, 1)
        For i = 0 To UBound(vl)
            lstoldcode.Items.Add(vl(i))
            If oldtype <> "X" Then
                lstnewcode.Items.Add(vl(i))
            Else
                lstnewcode.Items.Add(i + 1)
            End If
        Next
        txtmsg.Text = "Two ways to change code:" + vbCrLf + "1.Select the code, click mouse right button, select a code" + vbCrLf + "2.Double Click the code, type in new code"
        Dim bb As Boolean
        bb = False
        For i = 0 To lstoldcode.Items.Count - 1 ' creating cms
            ' Tracks whether "0" is already among the codes so the menu holds it once.
            If lstnewcode.Items(i).ToString = "0" Then bb = True
            cms.Items.Add(lstnewcode.Items(i).ToString, Nothing, AddressOf Me.changecode)
        Next
        If bb = False Then cms.Items.Add("0", Nothing, AddressOf Me.changecode)
        ' Chr(46) adds the "." choice.
        cms.Items.Add(Chr(46), Nothing, AddressOf Me.changecode)

        chkgrpstat.Checked = False
        cbxstat.SelectedIndex = 0
        For i = 1 To a0.nnv
            If a0.vtxt(i).Trim > "" Then
                ss = Split(a0.vtxt(i), vbNullChar)
                ' Only records whose field 1 is 0 are offered for the group statistic.
                If ss(1) = 0 Then lstall.Items.Add(ss(0))
            End If
        Next
        Me.SetDesktopLocation(50, 50)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub chkgrpstat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgrpstat.CheckedChanged
        If chkgrpstat.Checked Then
            ' Group-statistic mode locks the code list and enables its own controls.
            lstnewcode.Enabled = False
            cbxstat.Enabled = True
            lstall.Enabled = True
        Else
            lstnewcode.Enabled = True
            cbxstat.Enabled = False
            lstall.Enabled = False
        End If
    End Sub
End Class
