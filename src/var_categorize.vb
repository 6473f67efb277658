''' <summary>
''' Makes a grouped copy of the current variable a0.vidx. Load reads its name and label and lists
''' the categorical variables as optional strata, and the checked radio button proposes a free name
''' and a label. Save builds the record with d2var, t3var, q4var or q5var, appends it to a0.vtxt and
''' registers it with MainFrame.varvw. The four public builders only return the record and change no
''' project state.
''' </summary>
Public Class var_categorize
    ''' <summary>
    ''' Cuts a continuous variable into k groups of about equal size with %ranks, the macro p1_plot
    ''' uses for quintiles (aa_macros.7.vb). The groups are coded 1..k. varc, when given, is a
    ''' categorical variable within whose strata the groups are formed (byvar=).
    ''' </summary>
    Private Function catgvar(ByVal varname As String, ByVal varc As String, ByVal newname As String, ByVal varlbl As String, ByVal k As Integer, ByVal codelbl As String) As String
        ' For k=4 the codes are 1, 2, 3 and 4 joined by tabs, the same count as the code labels
        ' passed in.
        Dim codes As String = "1"
        For i = 2 To k
            codes = codes & vbTab & i
        Next
        ' For example, AGE in quartiles without strata gives
        ' "%ranks(EvsaTratats,var=AGE,num=4,byvar=,newvar=AGE_Q4);".
        Dim fstm As String = "%ranks(EvsaTratats,var=" & varname & ",num=" & k & ",byvar=" & varc & ",newvar=" & newname & ");"
        ' The six fields are name, code count k, codes, program, label and code labels.
        Return newname & vbNullChar & k & vbNullChar & codes & vbNullChar & fstm & vbNullChar & varlbl & vbNullChar & codelbl
    End Function
    Public Function d2var(ByVal varname As String, ByVal varc As String, ByVal newname As String, ByVal varlbl As String) As String
        Return catgvar(varname, varc, newname, varlbl, 2, "Low" & vbTab & "High")
    End Function
    Public Function t3var(ByVal varname As String, ByVal varc As String, ByVal newname As String, ByVal varlbl As String) As String
        Return catgvar(varname, varc, newname, varlbl, 3, "T1" & vbTab & "T2" & vbTab & "T3")
    End Function
    Public Function q4var(ByVal varname As String, ByVal varc As String, ByVal newname As String, ByVal varlbl As String) As String
        Return catgvar(varname, varc, newname, varlbl, 4, "Q1" & vbTab & "Q2" & vbTab & "Q3" & vbTab & "Q4")
    End Function
    Public Function q5var(ByVal varname As String, ByVal varc As String, ByVal newname As String, ByVal varlbl As String) As String
        Return catgvar(varname, varc, newname, varlbl, 5, "Q1" & vbTab & "Q2" & vbTab & "Q3" & vbTab & "Q4" & vbTab & "Q5")
    End Function

    Private Sub var_categorize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ss() As String = Split(a0.vtxt(a0.vidx), vbNullChar)
        lbloldname.Text = ss(0)
        ' A variable without a label is labelled by its name; Tag keeps this base, so switching
        ' buttons rebuilds the label rather than extending it.
        If ss(4).Trim = "" Then ss(4) = ss(0)
        txtlabel.Tag = ss(4)
        cbxbyvar.Items.Clear()
        ' The blank first item means no strata, which gives an empty byvar=.
        cbxbyvar.Items.Add("")
        For i = 1 To a0.nnv
            If a0.vtxt(i).Trim > "" Then
                ss = Split(a0.vtxt(i), vbNullChar)
                ' Only categorical variables (code count above 0) can form strata.
                If ss(1) > 0 Then cbxbyvar.Items.Add(ss(0))
            End If
        Next
        ' Quartiles by default; checking the button names the new variable.
        rbnq4.Checked = True
        Me.SetDesktopLocation(50, 50)
    End Sub

    Private Sub rbn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbnd2.CheckedChanged, rbnt3.CheckedChanged, rbnq4.CheckedChanged, rbnq5.CheckedChanged
        ' The event also fires for the button being unchecked; only the newly checked one acts.
        If Not sender.Checked Then Exit Sub
        ' The suffix is the radio button's tag, e.g. "_Q4" gives AGE_Q4 labelled "Age in years quartiles".
        Dim sfx() As String = Split(sender.Tag, ":")
        Dim vnn As String = lbloldname.Text.Trim.ToUpper & sfx(0)
        ' If AGE_Q4 exists the name becomes AGE_Q4N, then AGE_Q4NN, until it is free.
        While IsVNameExist(vnn) : vnn = vnn + "N" : End While
        txtnewname.Text = vnn
        txtlabel.Text = txtlabel.Tag & " " & sfx(1)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim newname As String = txtnewname.Text.Trim.ToUpper
        If newname = "" Then MsgBox("Please enter the new variable name!") : Exit Sub
        If IsVNameExist(newname) Then MsgBox("Variable name exist, please rename it!") : Exit Sub
        Dim oldname As String = lbloldname.Text.Trim.ToUpper
        Dim byvar As String = cbxbyvar.Text.Trim.ToUpper
        Dim vnew As String
        If rbnd2.Checked Then
            vnew = d2var(oldname, byvar, newname, txtlabel.Text.Trim)
        ElseIf rbnt3.Checked Then
            vnew = t3var(oldname, byvar, newname, txtlabel.Text.Trim)
        ElseIf rbnq5.Checked Then
            vnew = q5var(oldname, byvar, newname, txtlabel.Text.Trim)
        Else
            ' Quartiles are also the fallback when no other button is checked.
            vnew = q4var(oldname, byvar, newname, txtlabel.Text.Trim)
        End If
        a0.nnv += 1
        a0.vtxt(a0.nnv) = vnew
        MainFrame.varvw.addNewVariable(a0.nnv, True)
        Me.Close()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
