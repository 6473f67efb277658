''' <summary>
''' A form that defines a descriptive characteristics table: row variables in a list view grouped
''' under "Mean ± SD" and "N (%)" headers, an optional stratifying column variable, a print option,
''' decimals, a population selection and a title. loadform prepares the controls and then fills them
''' from the current variable selections (InitialInput, table number 0) or from stored settings
''' (import, positive number). getStrTbVset turns the controls into two matching Chr(0)-joined
''' strings kept in public fields; save and run call it only after chkVariablesEntry passes. Focus
''' handlers bold one label and record the active control in MainFrame.curLstObj, which the main
''' frame shares.
''' </summary>
Public Class t1_desp

#Region "Variable declaration"

    ''' <summary>
    ''' Set by loadform: 0 means a new table built from the current selections, a positive value
    ''' means stored settings at that number.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Eight Chr(0)-joined values built by getStrTbVset, in the order rowvar1, rowvar2, colvar,
    ''' colprn, dec, where, title, outfile.
    ''' </summary>
    Public strtbvset As String
    ''' <summary>
    ''' The eight parameter names in the same order, so element k here names element k of strtbvset.
    ''' </summary>
    Public strtbparm As String
    Public sasmacLsbName As String

#End Region

#Region "Form load "

    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrame.curFormObj = Me

        ' When not running locally the button is labelled "Run"; it is disabled only if the server
        ' settings were also not read.
        If Not (a0.runpcsas) Then
            Me.btnrun.Text = "Run"
        End If
        If ((Not (a0.runpcsas)) And (Not (a0.readServerSettingPassed))) Then Me.btnrun.Enabled = False

        Me.MdiParent = MainFrame
    End Sub

    'load form from sasmacro library 
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        ' Index and name are stored before the -1 check, so they are kept even when the rest of
        ' setup is skipped.
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' -1 only registers the form; no control is filled and no defaults are applied.
        If importTableNumber = -1 Then Exit Sub

        Call unboldlabel()
        Call addPopsltCbxItems(cbxpopslt)
        Call addVar2Cbx(cbxcolvar, 1, True)
        Me.lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
        thisTableNumber = importTableNumber

        ' A negative number other than -1 runs neither branch and only gets the defaults below.
        If importTableNumber = 0 Then InitialInput()

        If importTableNumber > 0 Then
            Call import(importTableNumber)
        End If
        If cbxcolprn.SelectedIndex < 0 Then Me.cbxcolprn.SelectedIndex = 0
        If txttitle.Text.Trim() = "" Then txttitle.Text = "Characteristics of study population"

        ' Each combo box must hold at least one item, since an empty text is replaced with item 0.
        If cbxpopslt.Text.Trim() = "" Then cbxpopslt.Text = cbxpopslt.Items.Item(0).ToString()
        If cbxcolprn.Text.Trim() = "" Then cbxcolprn.Text = cbxcolprn.Items.Item(0).ToString()
        If cbxdec.Text.Trim() = "" Then cbxdec.Text = cbxdec.Items.Item(0).ToString()

    End Sub
    'load form from a saved tbsetting.txt file
    Public Sub import(ByVal n As Integer)
        ' On Error Resume Next
        Dim spstr() As String

        ' Blanking first keeps entries from an earlier table from mixing with the stored ones.
        Call refreshForm(Me)  'Refresh the screen to initial (blank) setup.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        ' Fields follow getStrTbVset's order: 0 and 1 row variables, 2 column variable, 3 print
        ' option, 4 decimals, 5 selection.
        spstr = Split(a0.strtbvset(n), Chr(0))

        lstxvar.Items.Clear()
        ' Both row groups are joined with a space and added as one name list.
        Call varname2ListviewItem(spstr(0) & " " & spstr(1), lstxvar)
        Call varname2cbxtext(spstr(2), cbxcolvar)
        ' The print option is stored 1-based (SelectedIndex + 1), so a stored "2" selects item 1.
        cbxcolprn.Text = cbxcolprn.Items.Item(spstr(3) - 1).ToString()
        cbxdec.Text = spstr(4)

        Call parmset2CbxPopslt(spstr(5), cbxpopslt)

    End Sub


    Public Sub InitialInput()
        ' On Error Resume Next
        Dim spstr() As String, spvar() As String, spsum() As String, cls() As String
        Dim spstrx() As String
        Dim nxvar As Integer, nxsum As Integer, i As Integer, j As Integer, itm As ListViewItem

        Call refreshForm(Me)
        If a0.colvar > "" Then cbxcolvar.Text = a0.colvar
        If a0.dec > "" Then cbxdec.Text = a0.dec
        ' With no x or y variables only the column variable and decimals are restored.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub  ' no var select form t1defmeans

        ' Each group holds at most 100 entries, filled from index 1 so the counts double as the
        ' last index.
        ReDim spvar(100), spsum(100), cls(500)
        nxvar = 0 : nxsum = 0
        ' Each non-empty entry is tab-separated as varid, varname, variable, type; the four
        ' sources are merged into one list.
        spstr = Split(a0.covf & Chr(0) & a0.covp & Chr(0) & a0.xvar & Chr(0) & a0.yvar, Chr(0))
        For i = 0 To UBound(spstr)
            If Trim(spstr(i)) > "" Then
                ' Type "0" goes under the "Mean ± SD" header; any other type goes under "N (%)".
                If Split(spstr(i), Chr(9))(3) = "0" Then
                    nxvar = nxvar + 1 : spvar(nxvar) = spstr(i)
                Else
                    nxsum = nxsum + 1 : spsum(nxsum) = spstr(i)
                End If
            End If
        Next

        If nxvar > 0 Then
            ' Header rows leave columns 0 to 3 empty, so their blank type column makes
            ' getStrTbVset skip them.
            itm = New ListViewItem("") : itm.SubItems.Add("") : itm.SubItems.Add("") : itm.SubItems.Add("")
            itm.SubItems.Add("Mean " + Chr(177) + " SD")
            lstxvar.Items.Add(itm)
        End If
        For i = 1 To nxvar
            spstrx = Split(spvar(i), Chr(9)) 'varid Chr(9) Varname Chr(9) Variable Chr(9) type
            itm = New ListViewItem(spstrx(0))
            itm.SubItems.Add(spstrx(1))
            itm.SubItems.Add(spstrx(2))
            itm.SubItems.Add(spstrx(3))
            lstxvar.Items.Add(itm)
        Next

        If nxsum > 0 Then
            itm = New ListViewItem("") : itm.SubItems.Add("") : itm.SubItems.Add("") : itm.SubItems.Add("")
            itm.SubItems.Add("N (%)")
            lstxvar.Items.Add(itm)
        End If
        For i = 1 To nxsum
            spstrx = Split(spsum(i), Chr(9))
            itm = New ListViewItem(spstrx(0))
            itm.SubItems.Add(spstrx(1))
            itm.SubItems.Add(spstrx(2))
            itm.SubItems.Add(spstrx(3))
            lstxvar.Items.Add(itm)
            ' Field 5 of the variable's a0.vtxt record holds its level labels, tab-separated.
            Erase cls : cls = Split(Split(a0.vtxt(spstrx(0)), Chr(0))(5), Chr(9))
            For j = 0 To UBound(cls)
                itm = New ListViewItem(spstrx(0))
                ' Level rows keep the varid but have a blank type, so only the variable row itself
                ' is serialized.
                itm.SubItems.Add("") : itm.SubItems.Add("    " + cls(j)) : itm.SubItems.Add("")
                lstxvar.Items.Add(itm)
            Next
        Next

    End Sub

    Public Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Regular)
        lbldec.Font = New Font(lbldec.Font, FontStyle.Regular)
    End Sub

    Public Sub getStrTbVset()
        Dim strtbpa(7) As String, tbvset(7) As String
        Dim i As Integer

        strtbpa(0) = "rowvar1" : tbvset(0) = ""
        strtbpa(1) = "rowvar2" : tbvset(1) = ""
        For i = 0 To lstxvar.Items.Count - 1
            ' Example: rows age (type 0), sex (type 1) and a level row give rowvar1 "age" and
            ' rowvar2 "sex"; rows with a blank type are skipped.
            If lstxvar.Items(i).SubItems.Item(3).Text.Trim() = "0" Then
                tbvset(0) = tbvset(0) + " " + lstxvar.Items(i).SubItems.Item(1).Text.Trim()
            ElseIf lstxvar.Items(i).SubItems.Item(3).Text.Trim() > "" Then
                tbvset(1) = tbvset(1) + " " + lstxvar.Items(i).SubItems.Item(1).Text.Trim()
            End If
        Next
        tbvset(0) = Trim(tbvset(0)) : tbvset(1) = Trim(tbvset(1))

        ' Only the name before the colon is kept, so "sex: Gender" is stored as "sex".
        strtbpa(2) = "colvar" : tbvset(2) = Trim(Split(cbxcolvar.Text, ":")(0))
        If cbxcolprn.SelectedIndex < 0 Then Me.cbxcolprn.SelectedIndex = 0
        strtbpa(3) = "colprn" : tbvset(3) = CStr(cbxcolprn.SelectedIndex + 1)
        strtbpa(4) = "dec" : tbvset(4) = cbxdec.Text.Trim()
        ' The selection keeps only the text before the first colon, untrimmed.
        strtbpa(5) = "where" : tbvset(5) = Split(cbxpopslt.Text, ":")(0)

        strtbpa(6) = "title" : tbvset(6) = txttitle.Text.Trim()
        strtbpa(7) = "outfile" : tbvset(7) = ""

        strtbparm = Join(strtbpa, Chr(0))
        strtbvset = Join(tbvset, Chr(0))
    End Sub

#End Region

#Region " Table title "

    ''' <summary>
    ''' Each focus handler clears all bold labels, bolds its own, and records its control in
    ''' MainFrame.curLstObj for main frame actions.
    ''' </summary>
    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        Call unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub

#End Region

#Region " Population selection "

    Private Sub cbxpopslt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        Call unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

#End Region

#Region " Row variables "

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = Me.lstxvar

        ' Fonts are rebuilt only when the label is not already bold.
        If Not (Me.lblxvar.Font.Bold) Then
            Call unboldlabel()
            Me.lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(Me.lstxvar)
    End Sub
    Private Sub lstxvar_dClick(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseDoubleClick
        Call showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' -1 marks a drag that starts in this list, so cbxcolvar_DragDrop ignores it.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim pt As Point, si As ListViewItem

        MainFrame.curLstObj = Me.lstxvar
        ' Drop coordinates are screen-based; si is Nothing when dropped below the last item.
        pt = Me.lstxvar.PointToClient(New Point(e.X, e.Y))
        si = Me.lstxvar.GetItemAt(pt.X, pt.Y)
        Call dragDropTableListView(Me.lstxvar, si)

        If Not (Me.lblxvar.Font.Bold) Then
            Call unboldlabel()
            Me.lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        Call unboldlabel()
        Me.lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstxvar
    End Sub

#End Region

#Region " Column variables"


    Private Sub cbxcolvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        Dim tvaritm As String, varlevel As String, ctrtyp As String

        ' Only drops from the main variable view, with an index of 0 or more, are accepted.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        tvaritm = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim()
        varlevel = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim()
        ctrtyp = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim()

        ' A variable with a blank type or type "0" is rejected as the column variable.
        If ctrtyp = "" Or ctrtyp = "0" Then Exit Sub
        ' Example: item "sex" with level "Gender" becomes "sex: Gender"; if they match ignoring
        ' case, only "sex" is shown.
        If varlevel > "" And StrComp(tvaritm, varlevel, CompareMethod.Text) <> 0 Then tvaritm = tvaritm + ": " + varlevel

        Me.cbxcolvar.Text = tvaritm
        If Not (Me.lblcolvar.Font.Bold) Then
            Call unboldlabel()
            Me.lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxcolvar
        End If
    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        Call unboldlabel()
        Me.lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxcolvar
        ' The variable list is refilled on every focus, so it follows the current variables.
        Call addVar2Cbx(cbxcolvar, 1, True)
    End Sub
    Private Sub cbxcolvar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.SelectedIndexChanged
        Dim tvar As String

        If cbxcolvar.Text.Trim() = "" Then Exit Sub
        ' The name before the colon heads the column, together with a "P-value" column.
        tvar = Split(cbxcolvar.Text.Trim(), ":")(0)
        Call showCbx2ColumnTitle(Me.lstxvar, tvar, "P-value")
    End Sub

    Private Sub cbxcolprn_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        Call unboldlabel()
        Me.lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxcolprn
    End Sub
    Private Sub cbxdec_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        Call unboldlabel()
        Me.lbldec.Font = New Font(lbldec.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lbldec
    End Sub

#End Region

#Region " Save and RUN"

#Region " Save "
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Serialize only after validation, since saving uses the fields built by getStrTbVset.
        If chkVariablesEntry() = False Then Return
        getStrTbVset()
        EvsaTra.allsubs.saveTable(Me.txttitle.Text.Trim())
    End Sub
#End Region

#Region " Refresh "
    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        Call refreshForm(Me)
    End Sub

#End Region

    Public Function chkVariablesEntry() As Boolean
        Dim tvar As String, pstr As String, vstr As String

        ' An empty title gets the default before the other checks, even when validation fails.
        If Me.txttitle.Text = "" Then Me.txttitle.Text = "Characteristics of study population"
        If Me.lstxvar.Items.Count < 1 Then
            MsgBox("Missing Characteristic Variable!")
            Return False
        End If

        ' Star delimiters make the test match whole names: with "*age*sex*", "*sex*" is found but
        ' "*se*" is not.
        tvar = "*" & joinListViewVarName(Me.lstxvar, 1, "*") & "*"
        pstr = ""
        If Me.cbxcolvar.Text.Trim() > "" Then
            pstr = "*" & Trim(Split(Me.cbxcolvar.Text, ":")(0)) & "*"
            If InStr(1, tvar, pstr, CompareMethod.Text) > 0 Then MsgBox(pstr & " could not be both Characteristics and Stratified variable!") : Return False
        End If
        vstr = ""

        Return True
    End Function

#End Region

#Region " Run "
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If Not chkVariablesEntry() Then Exit Sub
        getStrTbVset()

        ' Code is written and run only when the save reports success.
        If saveTable(txttitle.Text.Trim()) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If

    End Sub

#End Region

#Region " About Me - popup help "
    Private Sub btnaboutme_mouseEnter(sender As Object, e As EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub
    Private Sub btnaboutme_mouseLeave(sender As Object, e As EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub
    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        ' Help is looked up by this form's name.
        showHelp(Me.Name.ToString().Trim())
    End Sub
#End Region

    Private Sub cbxpopslt_mouseRclick(sender As Object, e As MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right mouse release on the selection box opens the condition picker.
        If e.Button = Windows.Forms.MouseButtons.Right Then sltcondition(cbxpopslt)
    End Sub
    ''' <summary>
    ''' Double-clicking the label opens the same condition picker for the selection box.
    ''' </summary>
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
