''' <summary>
''' Lets the user choose variables, name a standardized copy of each, and append z-score variables
''' built by a %vzscore macro call to the shared variable table. The load step splits each a0.vtxt
''' record on vbNullChar: records whose second field is 0 fill lstall, and records whose second
''' field is above 0 fill lblstvar. lstslt holds the chosen source names and lstname holds their new
''' names at the same index, so add, delete and suffix changes must keep both lists the same length.
''' Save writes one new record per pair after slot a0.nnv and registers each with MainFrame.varvw.
''' </summary>
Public Class var_standardized


    Private Sub var_standardized_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A record that splits into fewer than two fields raises an error on both tests, so
        ' nothing is added for it and loading goes on to the next record.
        On Error Resume Next
        lstall.Items.Clear() : lstslt.Items.Clear() : lblstvar.Items.Clear()

        Dim x As String(), i As Integer, nv As Integer = a0.nnv
        ' Records are read from slots 1 through a0.nnv, the same range that btnsave_Click extends.
        For i = 1 To nv
            If a0.vtxt(i).Trim > "" Then
                x = Split(a0.vtxt(i), vbNullChar)
                If x(1) = 0 Then lstall.Items.Add(x(0))
                If x(1) > 0 Then lblstvar.Items.Add(x(0))
            End If
        Next
        chkreftype.Enabled = False
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If lstall.SelectedIndex < 0 Then Exit Sub
        Dim vname As String = lstall.SelectedItem.ToString.Trim
        ' Each source variable can be selected only once.
        If isInListBox(vname, lstslt) = True Then Exit Sub

        vname = lstall.SelectedItem.ToString.Trim + lblsuffix.Text.Trim
        ' The user is asked again for as long as IsVNameExist reports the name as taken.
        While IsVNameExist(vname) = True
            vname = InputBox(vname + " variable name exist, please input a new name ==>", , vname).Trim
        End While

        ' The new name is added before its source name, so a blank answer leaves both lists
        ' unchanged.
        If vname > "" Then lstname.Items.Add(vname) Else Exit Sub

        lstslt.Items.Add(lstall.SelectedItem.ToString.Trim)
    End Sub

    Private Sub btndel_Click(sender As Object, e As EventArgs) Handles btndel.Click
        If lstslt.SelectedIndex < 0 Then Exit Sub
        ' lstslt.SelectedIndex is used for both removals, so lstname must be cut first, while
        ' lstslt still holds the selected item.
        lstname.Items.RemoveAt(lstslt.SelectedIndex)
        lstslt.Items.RemoveAt(lstslt.SelectedIndex)
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        Dim command As String = "", orivar As String = "", newvar As String = ""
        ' The stratum is the selected lblstvar text before any colon, in upper case. If nothing is
        ' selected, it is empty.
        Dim byvar As String = Split(lblstvar.Text.ToString.ToUpper, ":")(0)

        For i = 0 To lstslt.Items.Count - 1
            ' The counter is raised before writing, so each new record takes the slot just after
            ' the last one in use.
            a0.nnv = a0.nnv + 1
            orivar = lstslt.Items(i).ToString.Trim.ToUpper
            newvar = lstname.Items(i).ToString.Trim.ToUpper
            Dim reffile As Object = fname2path(txtrefdata.Text.Trim)
            Dim refdata As Object = fname2name(txtrefdata.Text.Trim)
            Dim reftype As Integer = 0
            If chkreftype.Checked Then reftype = 1 Else reftype = 0
            ' Example: SBP with suffix _Z and no stratum gives
            ' "%vzscore(EvsaTratats,var=SBP,newvar=SBP_Z,byvar=,outdata=,refpath=...".
            command = "%vzscore(EvsaTratats,var=" + orivar + ",newvar=" + newvar + ",byvar=" + byvar + ",outdata=" _
                      + ",refpath=" & reffile & ",refdata=" & refdata & ",reftype=" & reftype & ");"

            ' The record fields are the new name, "0", "0", the macro call, the label "<source>
            ' z-score" and a blank. Because the second field is "0", the new variable appears in
            ' lstall the next time this form loads.
            a0.vtxt(a0.nnv) = newvar + vbNullChar + "0" + vbNullChar + "0" + vbNullChar + command
            a0.vtxt(a0.nnv) = a0.vtxt(a0.nnv) + vbNullChar + orivar + " z-score" + vbNullChar + " "
            MainFrame.varvw.addNewVariable(a0.nnv, True)
        Next

        Me.Close()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub lblsuffix_Click(sender As Object, e As EventArgs) Handles lblsuffix.Click
        ' Cancelling or entering a blank keeps the current suffix and the current names.
        Dim x As String = Trim(InputBox("Enter new suffix ==>", "Standardize variables", "_Z").ToUpper)
        If x = "" Then Exit Sub Else lblsuffix.Text = x
        lstname.Items.Clear()

        ' The walk runs backwards, so RemoveAt(i) never shifts items not yet visited and Insert(0)
        ' rebuilds the order. For example, SBP and DBP with suffix _Z give DBP_Z first, then SBP_Z
        ' in front of it.
        For i = lstslt.Items.Count - 1 To 0 Step -1
            Dim vname As String = lstslt.Items(i).ToString.Trim + lblsuffix.Text.Trim
            While vname > "" AndAlso IsVNameExist(vname) = True
                vname = InputBox(vname + " variable name exist, please input a new name ==>", , vname).Trim
            End While

            ' A cancelled or blank name drops that variable, as btnadd_Click does; the lists stay aligned.
            If vname > "" Then lstname.Items.Insert(0, vname) Else lstslt.Items.RemoveAt(i)
        Next
    End Sub

    Private Sub btnbrowse_Click(sender As Object, e As EventArgs) Handles btnbrowse.Click
        ' The open-file dialog belongs to a1_newproject and starts in the working path.
        a1_newproject.OpenFileDialog1.FileName = "" : a1_newproject.OpenFileDialog1.InitialDirectory = a0.wkpath
        a1_newproject.OpenFileDialog1.Filter = "SAS dataset(*.sas7bdat)|*.sas7bdat"
        a1_newproject.OpenFileDialog1.ShowDialog()
        Dim x As String = a1_newproject.OpenFileDialog1.FileName.ToString
        ' A cancelled dialog returns an empty name, so the previous path is kept.
        If x > "" Then txtrefdata.Text = x
    End Sub

    Private Sub Chkreftype_CheckedChanged(sender As Object, e As EventArgs) Handles chkreftype.CheckedChanged
        ' The format help appears only when the box becomes checked.
        If chkreftype.Checked = False Then Exit Sub
        Dim ss As String = "_TYPE_ variable, stratified variable (if any), and each variable to be z-scored"
        ss += vbCrLf + "At least 2 observations for each stratum:"
        ss += vbCrLf + "1: _TYPE_=""LOCATION"", and each variable's value was its MEAN;"
        ss += vbCrLf + "2: _TYPE_=""SCALE   "", and each variable's value was its STD"
        ss += vbCrLf + "Example:"
        ss += vbCrLf + "  SEX    _TYPE_  " + vbTab + "SBP  " + vbTab + "DBP"
        ss += vbCrLf + "    1     LOCATION" + vbTab + "129.3" + vbTab + "67.3"
        ss += vbCrLf + "    1     SCALE   " + vbTab + vbTab + "  9.5" + vbTab + " 5.7"
        ss += vbCrLf + "    2     LOCATION" + vbTab + "126.4" + vbTab + "67.5"
        ss += vbCrLf + "    2     SCALE   " + vbTab + vbTab + "  8.9" + vbTab + " 6.1"
        MsgBox(ss, vbOKOnly, "Requirement for the input data format:")
    End Sub

    Private Sub txtrefdata_TextChanged(sender As Object, e As EventArgs) Handles txtrefdata.TextChanged
        ' The reference-type option can be used only while a reference dataset path is filled in.
        If txtrefdata.Text.Trim > "" Then chkreftype.Enabled = True Else chkreftype.Enabled = False
    End Sub

    Private Sub btnaboutme_mouseEnter(sender As Object, e As EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub
    Private Sub btnaboutme_mouseLeave(sender As Object, e As EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub
    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub
End Class
