''' <summary>
''' Edits two covariate sets stored in a0.bindcov1 and a0.bindcov2. Load lists every variable in
''' both lists and preselects the stored names; Save replaces both sets with the current selections,
''' and Exit closes without changing them.
''' </summary>
Public Class var_bindcovar
    Private Sub var_bindcovar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vn As String
        lstcov1.Items.Clear() : lstcov2.Items.Clear()
        For i = 1 To a0.nnv
            If a0.vtxt(i).Trim > "" Then
                vn = Split(a0.vtxt(i), vbNullChar)(0)
                lstcov1.Items.Add(vn) : lstcov2.Items.Add(vn)
                ' The bound sets are kept as space-separated names; they are shown selected.
                If IsInListStr(vn, " " & a0.bindcov1 & " ", " ") Then lstcov1.SetSelected(lstcov1.Items.Count - 1, True)
                If IsInListStr(vn, " " & a0.bindcov2 & " ", " ") Then lstcov2.SetSelected(lstcov2.Items.Count - 1, True)
            End If
        Next
        Me.SetDesktopLocation(50, 50)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Every later SAS program gets them as %let _covname1= / _covname2=; none selected unbinds.
        Dim s1 As String = "", s2 As String = ""
        ' Selections come out in list order, which is the order of a0.vtxt, not the order of
        ' clicking.
        For Each x In lstcov1.SelectedItems : s1 = s1 & " " & x : Next
        For Each x In lstcov2.SelectedItems : s2 = s2 & " " & x : Next
        ' Each selected name is added with a leading space, e.g. " AGE SEX", so Trim leaves "AGE
        ' SEX"; an empty selection stores an empty set.
        a0.bindcov1 = Trim(s1)
        a0.bindcov2 = Trim(s2)
        Me.Close()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
