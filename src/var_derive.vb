''' <summary>
''' Defines a continuous variable by a formula. Load lists every variable name, and a double-click
''' on one inserts it into the formula. Save checks the name and the formula, then appends the
''' record to a0.vtxt and registers it with MainFrame.varvw.
''' </summary>
Public Class var_derive
    Private Sub var_derive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstall.Items.Clear()
        For i = 1 To a0.nnv
            If a0.vtxt(i).Trim > "" Then lstall.Items.Add(Split(a0.vtxt(i), vbNullChar)(0))
        Next
        Me.SetDesktopLocation(50, 50)
    End Sub

    Private Sub lstall_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstall.DoubleClick
        ' The chosen name goes into the formula at the cursor.
        If lstall.SelectedIndex < 0 Then Exit Sub
        ' SelectedText replaces any selected text or inserts at the cursor; the spaces keep the
        ' name apart from its neighbours.
        txtformula.SelectedText = " " & lstall.SelectedItem.ToString & " "
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim newname As String = txtnewname.Text.Trim.ToUpper
        Dim fml As String = txtformula.Text.Trim
        If newname = "" Then MsgBox("Please enter the new variable name!") : Exit Sub
        If IsVNameExist(newname) Then MsgBox("Variable name exist, please rename it!") : Exit Sub
        If fml = "" Then MsgBox("Please enter the formula!") : Exit Sub
        Dim lbl As String = txtlabel.Text.Trim
        If lbl = "" Then lbl = newname
        ' A data step statement NEW=formula; field 1 "0" lists it as continuous.
        a0.nnv += 1
        ' For example, BMI with WT/HT**2 gives the record BMI, 0, 0, "BMI=WT/HT**2;", its label
        ' and " ".
        a0.vtxt(a0.nnv) = newname & vbNullChar & "0" & vbNullChar & "0" & vbNullChar & newname & "=" & fml & ";"
        a0.vtxt(a0.nnv) &= vbNullChar & lbl & vbNullChar & " "
        MainFrame.varvw.addNewVariable(a0.nnv, True)
        Me.Close()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
