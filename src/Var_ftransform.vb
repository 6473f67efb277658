''' <summary>
''' Builds a new variable from an existing one by turning a single picked transformation into the
''' text of an assignment statement. Load names the new variable after the current one. The checkbox
''' handlers share curchk, so that checking one box unchecks the box checked before it, which makes
''' the boxes act like radio buttons. The save button reads the checked box's Name to choose the
''' formula, using the rounding combo and text boxes for its options. It then appends a
''' null-separated record to a0.vtxt and passes the new index to MainFrame.varvw.addNewVariable.
''' </summary>
Public Class var_ftransform
    ''' <summary>
    ''' Declared without a type, so it is Object and the .checked and .name calls on it are
    ''' late-bound. It still points at a box after the user unchecks that box, which is why save
    ''' tests curchk.checked as well as Nothing.
    ''' </summary>
    Dim curchk = Nothing
    Private Sub var_ftransform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Records in a0.vtxt are Chr(0)-separated fields, and the first field is the variable
        ' name.
        lbloldname.Text = Split(a0.vtxt(a0.vidx), Chr(0))(0)
        Dim vnn = lbloldname.Text.Trim + "_NEW"
        ' Appends "N" until the name is free, so with X_NEW and X_NEWN taken, X becomes X_NEWN N,
        ' giving X_NEWNN.
        While IsVNameExist(vnn) : vnn = vnn + "N" : End While
        lblnewname.Text = vnn
        ' Needs at least two items in the combo; index 1 is the default rounding choice.
        cbxround.Text = cbxround.Items(1).ToString
        Me.SetDesktopLocation(50, 50)
    End Sub

    Private Sub chklog_CheckedChanged(sender As Object, e As EventArgs) Handles chklog.CheckedChanged
        ' Unchecking the previous box raises that box's own handler, but with Checked False it
        ' leaves curchk alone, so curchk is reassigned only below, to this box. Every other chk
        ' handler repeats this same pattern.
        If Not (curchk Is chklog) And (Not curchk Is Nothing) Then
            If chklog.Checked Then curchk.checked = False
        End If
        ' Unchecking this box does not clear curchk.
        If chklog.Checked Then curchk = chklog
    End Sub
    Private Sub chkexp_CheckedChanged(sender As Object, e As EventArgs) Handles chkexp.CheckedChanged
        If Not (curchk Is chkexp) And (Not curchk Is Nothing) Then
            If chkexp.Checked Then curchk.checked = False
        End If
        If chkexp.Checked Then curchk = chkexp
    End Sub
    Private Sub chksin_CheckedChanged(sender As Object, e As EventArgs) Handles chksin.CheckedChanged
        If Not (curchk Is chksin) And (Not curchk Is Nothing) Then
            If chksin.Checked Then curchk.checked = False
        End If
        If chksin.Checked Then curchk = chksin
    End Sub
    Private Sub chkarcos_CheckedChanged(sender As Object, e As EventArgs) Handles chkarcos.CheckedChanged
        If Not (curchk Is chkarcos) And (Not curchk Is Nothing) Then
            If chkarcos.Checked Then curchk.checked = False
        End If
        If chkarcos.Checked Then curchk = chkarcos
    End Sub
    Private Sub chklog2_CheckedChanged(sender As Object, e As EventArgs) Handles chklog2.CheckedChanged
        If Not (curchk Is chklog2) And (Not curchk Is Nothing) Then
            If chklog2.Checked Then curchk.checked = False
        End If
        If chklog2.Checked Then curchk = chklog2
    End Sub
    Private Sub chkexp2_CheckedChanged(sender As Object, e As EventArgs) Handles chkexp2.CheckedChanged
        If Not (curchk Is chkexp2) And (Not curchk Is Nothing) Then
            If chkexp2.Checked Then curchk.checked = False
        End If
        If chkexp2.Checked Then curchk = chkexp2
    End Sub
    Private Sub chklog10_CheckedChanged(sender As Object, e As EventArgs) Handles chklog10.CheckedChanged
        If Not (curchk Is chklog10) And (Not curchk Is Nothing) Then
            If chklog10.Checked Then curchk.checked = False
        End If
        If chklog10.Checked Then curchk = chklog10
    End Sub
    Private Sub chkexp10_CheckedChanged(sender As Object, e As EventArgs) Handles chkexp10.CheckedChanged
        If Not (curchk Is chkexp10) And (Not curchk Is Nothing) Then
            If chkexp10.Checked Then curchk.checked = False
        End If
        If chkexp10.Checked Then curchk = chkexp10
    End Sub
    Private Sub chkcos_CheckedChanged(sender As Object, e As EventArgs) Handles chkcos.CheckedChanged
        If Not (curchk Is chkcos) And (Not curchk Is Nothing) Then
            If chkcos.Checked Then curchk.checked = False
        End If
        If chkcos.Checked Then curchk = chkcos
    End Sub

    Private Sub chkarsin_CheckedChanged(sender As Object, e As EventArgs) Handles chkarsin.CheckedChanged
        If Not (curchk Is chkarsin) And (Not curchk Is Nothing) Then
            If chkarsin.Checked Then curchk.checked = False
        End If
        If chkarsin.Checked Then curchk = chkarsin
    End Sub

    Private Sub chksqrt_CheckedChanged(sender As Object, e As EventArgs) Handles chksqrt.CheckedChanged
        If Not (curchk Is chksqrt) And (Not curchk Is Nothing) Then
            If chksqrt.Checked Then curchk.checked = False
        End If
        If chksqrt.Checked Then curchk = chksqrt
    End Sub

    Private Sub chkx2_CheckedChanged(sender As Object, e As EventArgs) Handles chkx2.CheckedChanged
        If Not (curchk Is chkx2) And (Not curchk Is Nothing) Then
            If chkx2.Checked Then curchk.checked = False
        End If
        If chkx2.Checked Then curchk = chkx2
    End Sub

    Private Sub chktan_CheckedChanged(sender As Object, e As EventArgs) Handles chktan.CheckedChanged
        If Not (curchk Is chktan) And (Not curchk Is Nothing) Then
            If chktan.Checked Then curchk.checked = False
        End If
        If chktan.Checked Then curchk = chktan
    End Sub

    Private Sub chkatan_CheckedChanged(sender As Object, e As EventArgs) Handles chkatan.CheckedChanged
        If Not (curchk Is chkatan) And (Not curchk Is Nothing) Then
            If chkatan.Checked Then curchk.checked = False
        End If
        If chkatan.Checked Then curchk = chkatan
    End Sub

    Private Sub chkinv_CheckedChanged(sender As Object, e As EventArgs) Handles chkinv.CheckedChanged
        If Not (curchk Is chkinv) And (Not curchk Is Nothing) Then
            If chkinv.Checked Then curchk.checked = False
        End If
        If chkinv.Checked Then curchk = chkinv
    End Sub

    Private Sub chkfloor_CheckedChanged(sender As Object, e As EventArgs) Handles chkfloor.CheckedChanged
        If Not (curchk Is chkfloor) And (Not curchk Is Nothing) Then
            If chkfloor.Checked Then curchk.checked = False
        End If
        If chkfloor.Checked Then curchk = chkfloor
    End Sub

    Private Sub chkceiling_CheckedChanged(sender As Object, e As EventArgs) Handles chkceiling.CheckedChanged
        If Not (curchk Is chkceiling) And (Not curchk Is Nothing) Then
            If chkceiling.Checked Then curchk.checked = False
        End If
        If chkceiling.Checked Then curchk = chkceiling
    End Sub
    Private Sub chkround_CheckedChanged(sender As Object, e As EventArgs) Handles chkround.CheckedChanged
        If Not (curchk Is chkround) And (Not curchk Is Nothing) Then
            If chkround.Checked Then curchk.checked = False
        End If
        If chkround.Checked Then curchk = chkround
    End Sub
    Private Sub chk2str_CheckedChanged(sender As Object, e As EventArgs) Handles chk2str.CheckedChanged
        If Not (curchk Is chk2str) And (Not curchk Is Nothing) Then
            If chk2str.Checked Then curchk.checked = False
        End If
        If chk2str.Checked Then curchk = chk2str
    End Sub
    Private Sub chk2num_CheckedChanged(sender As Object, e As EventArgs) Handles chk2num.CheckedChanged
        If Not (curchk Is chk2num) And (Not curchk Is Nothing) Then
            If chk2num.Checked Then curchk.checked = False
        End If
        If chk2num.Checked Then curchk = chk2num
    End Sub
    Private Sub chk2num2_CheckedChanged(sender As Object, e As EventArgs) Handles chk2num2.CheckedChanged
        If Not (curchk Is chk2num2) And (Not curchk Is Nothing) Then
            If chk2num2.Checked Then curchk.checked = False
        End If
        If chk2num2.Checked Then curchk = chk2num2
    End Sub
    Private Sub chkreplace_CheckedChanged(sender As Object, e As EventArgs) Handles chkreplace.CheckedChanged
        If Not (curchk Is chkreplace) And (Not curchk Is Nothing) Then
            If chkreplace.Checked Then curchk.checked = False
        End If
        If chkreplace.Checked Then curchk = chkreplace
    End Sub
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps the checked box's Name to a formula, because each Case string must match a designer
    ''' control name exactly. An unmatched name leaves fstm empty and creates nothing.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' With no transformation picked, the dialog closes without creating a variable.
        If curchk Is Nothing OrElse Not curchk.checked Then Me.Close() : Exit Sub
        Dim nname = curchk.name.ToString
        ' Both names are upper-cased here, so the stored statement uses upper case even if the
        ' labels do not.
        Dim newname = lblnewname.Text.ToUpper
        Dim oldname = lbloldname.Text.ToUpper
        Dim fstm = ""
        ' The digit count is the combo text length minus two, so a four-character entry gives 2
        ' and rounds to 1E-2. Anything of two characters or fewer gives 0.
        Dim dgt = Len(cbxround.Text.Trim) - 2 : If dgt < 0 Then dgt = 0
        Select Case nname
            Case "chklog"
                fstm = "log(" + oldname + ")"
            Case "chklog2"
                fstm = "log2(" + oldname + ")"
            Case "chklog10"
                fstm = "log10(" + oldname + ")"
            Case "chkexp"
                fstm = "exp(" + oldname + ")"
            Case "chkexp2"
                fstm = "2**" + oldname
            Case "chkexp10"
                fstm = "10**" + oldname
            Case "chksqrt"
                fstm = "sqrt(" + oldname + ")"
            Case "chkx2"
                fstm = oldname + "**2"
            Case "chkinv"
                fstm = "1/" + oldname
            Case "chkfloor"
                fstm = "floor(" + oldname + ")"
            Case "chkceiling"
                fstm = "ceil(" + oldname + ")"
            Case "chkround"
                ' For old name AGE and dgt 2, this yields round(AGE,1E-2).
                fstm = "round(" + oldname + ",1E-" + dgt.ToString + ")"
            Case "chksin"
                fstm = "sin(" + oldname + ")"
            Case "chkcos"
                fstm = "cos(" + oldname + ")"
            Case "chktan"
                fstm = "tan(" + oldname + ")"
            Case "chkarsin"
                fstm = "arsin(" + oldname + ")"
            Case "chkarcos"
                fstm = "arcos(" + oldname + ")"
            Case "chkatan"
                fstm = "atan(" + oldname + ")"
            Case "chkabs"
                fstm = "abs(" + oldname + ")"
            Case "chk2str"
                ' A length in txtstrl switches from compress to a macro call that is passed the
                ' old and new names, the length and the fill character from txtstrc.
                If txtstrl.Text > "" Then
                    fstm = "%vlchg(EvsaTratats," + oldname + "," + newname + ","
                    fstm = fstm + txtstrl.Text + ",char=" + txtstrc.Text.Trim + ")" + ";"
                Else
                    fstm = "compress(" + oldname + ")"
                End If
            Case "chk2num"
                ' The doubled quotes produce compress(OLD,", ") - 0, which strips commas and
                ' spaces and then subtracts zero so the result is arithmetic.
                fstm = "compress(" + oldname & ","", "") - 0"
            Case "chk2num2"
                ' Relies on the same subtract-zero conversion, without removing any characters
                ' first.
                fstm = oldname + "-0"
            Case "chkreplace"
                ' Quotes the two text boxes verbatim, so a double quote typed into either one ends
                ' up inside the generated string literal.
                fstm = "tranwrd(" + oldname & ",""" & txtchr1.Text & """,""" & txtchr2.Text & """)"

        End Select
        If fstm = "" Then Me.Close() : Exit Sub
        ' The counter is raised before writing, so it is the index of the newly added record.
        a0.nnv += 1
        ' The chk2str macro form builds a complete macro call that already ends in ";" and names the
        ' new variable itself, so only the other forms get the "NEW = ...;" wrapper.
        If nname <> "chk2str" Or txtstrl.Text = "" Then fstm = newname + " = " + fstm + ";"
        ' Six fields are written: the name, two "0" fields, the full statement, the name again,
        ' and a single space. Load reads field 0 of such records, so the name must stay first.
        a0.vtxt(a0.nnv) = newname & Chr(0) & "0" & Chr(0) & "0" & Chr(0) & fstm
        a0.vtxt(a0.nnv) &= Chr(0) & newname + Chr(0) + " "
        ' Registration happens only after the record is complete, because it receives just the
        ' index.
        MainFrame.varvw.addNewVariable(a0.nnv, True)
        Me.Close()
    End Sub

    Private Sub chkabs_CheckedChanged(sender As Object, e As EventArgs) Handles chkabs.CheckedChanged
        If Not (curchk Is chkabs) And (Not curchk Is Nothing) Then
            If chkabs.Checked Then curchk.checked = False
        End If
        If chkabs.Checked Then curchk = chkabs
    End Sub

    ''' <summary>
    ''' Clicking the new-name label lets the user rename the target, and the InputBox is placed at
    ''' the form's right edge, halfway down.
    ''' </summary>
    Private Sub lblnewname_Click(sender As Object, e As EventArgs) Handles lblnewname.Click
        Dim x1 = Me.Location.X + Me.Width
        Dim y1 = Me.Location.Y + Int(Me.Height / 2)
        Dim newname = InputBox("Enter new name ==>", , lblnewname.Text.ToString, x1, y1)
        newname = newname.ToUpper.Trim
        ' Cancel or a blank entry returns an empty string, and the current name is then kept.
        If newname = "" Then Exit Sub
        If Not IsVNameExist(newname) Then lblnewname.Text = newname : Exit Sub
        ' A duplicate name is accepted only on Yes; answering No keeps the previous name.
        If MsgBox("Variable name exist, do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then lblnewname.Text = newname : Exit Sub
    End Sub

    Private Sub txtstrl_TextChanged(sender As Object, e As EventArgs) Handles txtstrl.TextChanged
        If txtstrl.Text.Trim > "" Then
            ' A non-numeric length is replaced with "6". That assignment raises this handler
            ' again, and on that second pass it checks chk2str.
            If Not IsNumeric(txtstrl.Text) Then txtstrl.Text = "6"
            ' Typing a length selects the string conversion, so the macro form is used on save.
            chk2str.Checked = True : Exit Sub
        End If
        ' Text made only of spaces is cleared, so the save checks against "" treat it as no
        ' length.
        txtstrl.Text = ""
    End Sub

    Private Sub txtstrc_TextChanged(sender As Object, e As EventArgs) Handles txtstrc.TextChanged
        ' The fill character defaults to "0" only while a length is entered, so the generated
        ' char= argument is never empty.
        If txtstrc.Text.Trim = "" And txtstrl.Text.Trim > "" Then txtstrc.Text = "0"
    End Sub

    Private Sub txtchr1_TextChanged(sender As Object, e As EventArgs) Handles txtchr1.TextChanged
        ' Clearing the search text deselects replace, which stops tranwrd being built with nothing
        ' to search for.
        If txtchr1.Text = "" Then chkreplace.Checked = False
    End Sub
End Class
