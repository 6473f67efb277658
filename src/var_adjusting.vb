''' <summary>
''' Adds a residual and/or a predicted-value variable for a continuous variable regressed on chosen
''' covariates. Load lists the continuous variables as candidates to adjust and every variable as a
''' covariate, and the chosen name proposes both output names. Save checks the choices, builds one
''' PROC GLM program and appends one record per output to a0.vtxt, registering each with
''' MainFrame.varvw. Nothing is written unless every check passes.
''' </summary>
Public Class var_adjusting
    Private Sub var_adjusting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ss() As String
        cbxyvar.Items.Clear() : lstxvar.Items.Clear()
        For i = 1 To a0.nnv
            If a0.vtxt(i).Trim > "" Then
                ss = Split(a0.vtxt(i), vbNullChar)
                ' Only a continuous variable (code count 0) is adjusted; any variable can adjust it.
                If ss(1) = 0 Then cbxyvar.Items.Add(ss(0))
                lstxvar.Items.Add(ss(0))
            End If
        Next
        ' The current variable is the default when it is continuous.
        cbxyvar.Text = Split(a0.vtxt(a0.vidx), vbNullChar)(0)
        chkresid.Checked = True
        Me.SetDesktopLocation(50, 50)
    End Sub

    Private Sub cbxyvar_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxyvar.TextChanged
        ' For example SBP gives SBP_RES and SBP_PRED; each change of the text resets both names.
        txtresid.Text = cbxyvar.Text.Trim.ToUpper & "_RES"
        txtpred.Text = cbxyvar.Text.Trim.ToUpper & "_PRED"
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim yvar As String = cbxyvar.Text.Trim.ToUpper
        If Not isInListBox(yvar, cbxyvar) Then MsgBox("Please select a continuous variable to adjust!") : Exit Sub
        Dim xvar As String = "", cvar As String = ""
        For Each x In lstxvar.SelectedItems
            ' The adjusted variable is skipped if it is also selected, so it never appears on the
            ' right of its own model.
            If StrComp(x, yvar, CompareMethod.Text) <> 0 Then
                xvar = xvar & " " & x
                ' Categorical covariates (code count above 0) go into the CLASS statement.
                If Split(a0.vtxt(varname2varid(x)), vbNullChar)(1) > 0 Then cvar = cvar & " " & x
            End If
        Next
        If xvar = "" Then MsgBox("Please select the variables to adjust for!") : Exit Sub
        If Not chkresid.Checked And Not chkpred.Checked Then MsgBox("Please select residual and/or predicted value!") : Exit Sub
        Dim names As New List(Of String), lbls As New List(Of String), outs As String = ""
        ' The r= and p= pairs feed the OUTPUT statement; xvar begins with a space, so a label
        ' reads e.g. "SBP residual adjusted for AGE SEX".
        If chkresid.Checked Then names.Add(txtresid.Text.Trim.ToUpper) : lbls.Add(yvar & " residual adjusted for" & xvar) : outs &= " r=" & txtresid.Text.Trim.ToUpper
        If chkpred.Checked Then names.Add(txtpred.Text.Trim.ToUpper) : lbls.Add(yvar & " predicted by" & xvar) : outs &= " p=" & txtpred.Text.Trim.ToUpper
        For Each vn In names
            If vn = "" Then MsgBox("Please enter the new variable name!") : Exit Sub
            If IsVNameExist(vn) Then MsgBox(vn & ": variable name exist, please rename it!") : Exit Sub
        Next
        ' As d8_varstat does: a comment header (tag, time, variable) on every new variable, and the
        ' program on the first only, so hideTheVar deletes them together.
        Dim commt As String = "*adjust;*" & Now() & ";*" & yvar & ";"
        Dim pgm As String = "proc glm data=EvsaTratats noprint;"
        If cvar > "" Then pgm &= "class" & cvar & ";"
        ' With SBP on AGE and a categorical SEX this gives "proc glm data=EvsaTratats
        ' noprint;class SEX;model SBP=AGE SEX;output out=EvsaTratats r=SBP_RES
        ' p=SBP_PRED;run;quit;", writing the new columns back into the same data set.
        pgm &= "model " & yvar & "=" & Trim(xvar) & ";output out=EvsaTratats" & outs & ";run;quit;"
        For i = 0 To names.Count - 1
            a0.nnv += 1
            ' The fields are name, code count 0, codes 0, header plus program, label and " "; nnv
            ' is raised first so the record goes into the next slot.
            a0.vtxt(a0.nnv) = names(i) & vbNullChar & "0" & vbNullChar & "0" & vbNullChar & commt & IIf(i = 0, pgm, "")
            a0.vtxt(a0.nnv) &= vbNullChar & lbls(i) & vbNullChar & " "
            MainFrame.varvw.addNewVariable(a0.nnv, True)
        Next
        Me.Close()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
