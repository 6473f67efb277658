' Builds a new derived variable from the record at a0.vtxt(a0.vidx), whose fields are split on
' Chr(0) and whose field 0 is the original variable name. On load it proposes a name that does not
' clash, and the user may rename it. The user then fills up to three rows, each with a condition,
' a numeric value and a missing-value checkbox. saveDerived turns the usable rows into a SAS-style
' expression and stores a six-field record at the next a0.nnv index. It then calls
' MainFrame.varvw.addNewVariable and closes the form.
Option Strict Off
Option Explicit On
Public Class var_edit

    Private Sub var_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' saveDerived later reads fields 1, 2, 4 and 5 of this same record, so the record must
        ' hold at least six fields.
        Dim arrV() As String = Split(a0.vtxt(a0.vidx), Chr(0))
        lbloldname.Text = arrV(0)

        Dim basename As String = lbloldname.Text.Trim + "_NEW"

        Dim i As Integer = 0

        ' Each clash appends the counter to the current name. If AGE_NEW and AGE_NEW_1 both exist,
        ' the result is AGE_NEW_1_2.
        Do While IsVNameExist(basename) = True
            i = i + 1
            basename = basename + "_" + CStr(i)
        Loop
        lblnewname.Text = basename

        ' The three missing-value boxes start unchecked on every load.
        chkna1.Checked = False
        chkna2.Checked = False
        chkna3.Checked = False
    End Sub

    Private Sub lblnewname_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblnewname.Click

        ' The input box opens at the form's right edge, halfway down. A form at X=100 with
        ' Width=400 gives x=500.
        Dim x = Me.Location.X + Me.Width
        Dim y = Me.Location.Y + Int(Me.Height / 2)

        Dim newname As String = InputBox("Enter new name ==>", , lblnewname.Text.ToString, x, y)
        ' A cancelled InputBox returns an empty string, so cancelling leaves the current name
        ' unchanged.
        newname = newname.ToUpper.Trim
        If newname = "" Then Exit Sub
        ' Dots are turned into underscores before the name is checked: a SAS name has no dot.
        newname = Replace(newname, ".", "_")
        ' A name that clashes is rejected and the label keeps its previous name.
        If IsVNameExist(newname) = False Then
            lblnewname.Text = newname
        Else
            MsgBox("Variable name exist, please rename it!")
        End If
    End Sub

    Private Sub txtcond1_mouseRclick( _
ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcond1.MouseUp

        ' Only a right-button release opens sltcondition for this box; other buttons do nothing.
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        sltcondition(txtcond1)
    End Sub

    Private Sub txtcond2_mouseRclick( _
ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcond2.MouseUp

        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        sltcondition(txtcond2)
    End Sub

    Private Sub txtcond3_mouseRclick( _
ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtcond3.MouseUp

        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        sltcondition(txtcond3)
    End Sub


    Private Sub txtnv1_keyEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnv1.KeyUp
        If e.KeyData = Keys.Enter Then
            ' Pressing Enter in a value box saves only when that box is not blank.
            If txtnv1.Text.Trim > "" And txtnv1.Text.Trim > "" Then
                saveDerived()
            End If
        End If
    End Sub

    Private Sub txtnv2_keyEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnv2.KeyUp
        If e.KeyData = Keys.Enter Then
            If txtnv2.Text.Trim > "" And txtnv2.Text.Trim > "" Then
                saveDerived()
            End If
        End If
    End Sub

    Private Sub txtnv3_keyEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnv3.KeyUp
        If e.KeyData = Keys.Enter Then
            If txtnv3.Text.Trim > "" And txtnv3.Text.Trim > "" Then
                saveDerived()
            End If
        End If
    End Sub

    Private Sub txtcond1_keyEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcond1.KeyUp
        If e.KeyData = Keys.Enter Then
            ' Pressing Enter in a condition box moves focus to the value box of the same row, so
            ' the row flows from condition to value to save.
            If txtcond1.Text.Trim > "" Then
                Me.txtnv1.Focus()
            End If
        End If
    End Sub


    Private Sub txtcond2_keyEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcond2.KeyUp
        If e.KeyData = Keys.Enter Then
            If txtcond2.Text.Trim > "" Then
                Me.txtnv2.Focus()
            End If
        End If
    End Sub
    Private Sub txtcond3_keyEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcond3.KeyUp
        If e.KeyData = Keys.Enter Then
            If txtcond3.Text.Trim > "" Then
                Me.txtnv3.Focus()
            End If
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        saveDerived()
    End Sub

    Public Sub saveDerived()
        Dim newname As String = lblnewname.Text.ToString.ToUpper
        ' The name is checked again at save time. On a clash nothing is stored and the form stays
        ' open.
        If IsVNameExist(newname) = True Then
            MsgBox("Variable name exist, please rename it!")
            Exit Sub
        End If

        Dim arrV() As String = Split(a0.vtxt(a0.vidx), Chr(0))
        Dim cond1 As String = txtcond1.Text.Trim
        ' With the box unchecked, "AGE>100" becomes "AGE>100 & (AGE^=.)", so missing values are
        ' excluded. With the box checked and the condition blank, the row becomes "(AGE=.)" and
        ' targets missing values. A checked box with a typed condition keeps that condition as
        ' typed.
        If chkna1.Checked = False Then
            If cond1 > "" Then cond1 = cond1 & " & (" & arrV(0) & "^=.)"
        Else
            If cond1 = "" Then cond1 = "(" & arrV(0) & "=.)"
        End If

        Dim cond2 As String = txtcond2.Text.Trim
        If chkna2.Checked = False Then
            If cond2 > "" Then cond2 = cond2 & " & (" & arrV(0) & "^=.)"
        Else
            If cond2 = "" Then cond2 = "(" & arrV(0) & "=.)"
        End If

        Dim cond3 As String = txtcond3.Text.Trim
        If chkna3.Checked = False Then
            If cond3 > "" Then cond3 = cond3 & " & (" & arrV(0) & "^=.)"
        Else
            If cond3 = "" Then cond3 = "(" & arrV(0) & "=.)"
        End If

        Dim nv1 As String = txtnv1.Text.Trim
        Dim nv2 As String = txtnv2.Text.Trim
        Dim nv3 As String = txtnv3.Text.Trim
        ' A value that is not numeric is blanked, so a value of "abc" drops its row at the next
        ' step.
        If IsNumeric(nv1) = False And nv1 > "" Then nv1 = ""
        If IsNumeric(nv2) = False And nv2 > "" Then nv2 = ""
        If IsNumeric(nv3) = False And nv3 > "" Then nv3 = ""

        ' A row is kept only if it has both a condition and a value.
        If cond1 > "" And nv1 = "" Then cond1 = ""
        If cond2 > "" And nv2 = "" Then cond2 = ""
        If cond3 > "" And nv3 = "" Then cond3 = ""

        ' If no row survives, the method returns with no message and the form stays open.
        If cond1 = "" And cond2 = "" And cond3 = "" Then Exit Sub

        ' The new variable starts as a copy of the original. Each kept condition then overwrites
        ' it with its value. Example: "AGE_NEW= AGE; if (AGE>100 & (AGE^=.)) then AGE_NEW=99;"
        Dim expr As String = newname & "= " & arrV(0)
        If cond1 > "" Then expr = expr & "; if (" & cond1 & ") then " & newname & "=" & nv1 & ";"
        If cond2 > "" Then expr = expr & "; if (" & cond2 & ") then " & newname & "=" & nv2 & ";"
        If cond3 > "" Then expr = expr & "; if (" & cond3 & ") then " & newname & "=" & nv3 & ";"

        ' The counter is raised first, so the new record lands at the next index. The record keeps
        ' fields 1, 2, 4 and 5 of the original, replaces field 0 with the new name and replaces
        ' field 3 with expr.
        a0.nnv = a0.nnv + 1
        a0.vtxt(a0.nnv) = newname & Chr(0) & arrV(1) & Chr(0) & arrV(2) & Chr(0) & expr & Chr(0) & arrV(4) & Chr(0) & arrV(5)
        ' The call is made after the record is stored at a0.nnv.
        MainFrame.varvw.addNewVariable(a0.nnv, True)

        ' The form closes only after a successful save.
        Me.Close()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Cancel closes the form without changing a0.vtxt or a0.nnv.
        Me.Close()
    End Sub
End Class
