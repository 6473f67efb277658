' Collects the settings for a piece-wise linear threshold analysis: outcome, exposure, adjusting,
' stratifying and GEE settings, plus output options. It validates them and packs them into two
' parallel Chr(0)-delimited strings. loadform is the entry point. It fills the combo boxes, then
' either starts blank through InitialInput (table number 0) or restores a saved table through
' import (positive number), and then applies defaults. Save and Run both call chkVariablesEntry,
' getStrTbvset and saveTable in that order; Run then has MainFrame write and run code. Focus,
' mouse and drag handlers bold the matching label through unboldlabel and record the active
' control in MainFrame.curLstObj.
Imports System.Web

Public Class t8_pwreg
    ''' <summary>
    ''' Set by loadform. 0 means a new table and a positive value is the saved table passed to
    ''' import.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Values joined by Chr(0), filled by getStrTbvset. import reads them back by the same slot
    ''' positions, so the slot order must not change.
    ''' </summary>
    Public strtbvset As String
    ''' <summary>
    ''' Slot names joined by Chr(0) in the same order as strtbvset, so slot k here names slot k
    ''' there.
    ''' </summary>
    Public strtbparm As String
    Public sasmacLsbName As String

    ''' <summary>
    ''' When a0.runpcsas is False the button caption becomes "Run", and the button is disabled if
    ''' a0.readServerSettingPassed is also False.
    ''' </summary>
    Private Sub form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        If a0.runpcsas = False Then btnrun.Text = "Run"

        If a0.runpcsas = False And a0.readServerSettingPassed = False Then Me.btnrun.Enabled = False
        Me.MdiParent = MainFrame

        setGEEtype(cbxgeetype)
    End Sub
    ''' <summary>
    ''' An importTableNumber of -1 only records the index and name, then returns before any combo
    ''' box is filled and before the defaults below are applied.
    ''' </summary>
    Public Sub loadform(importTableNumber As Integer, tbidx As Integer, tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub
        Call addPopsltCbxItems(cbxpopslt)


        addVar2Cbx(cbxcolvar, 1, True)
        addVar2Cbx(cbxgeesubj, 0, True)

        ' Makes the outcome list the active control and its label the only bold one when the form
        ' opens.
        Call unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
        thisTableNumber = importTableNumber
        If importTableNumber = 0 Then
            InitialInput()
        End If
        txttitle.Text = "Threshold effect analysis using piece-wise linear regression"

        ' These defaults are set after InitialInput, which clears the form, and before import, so
        ' a saved value overrides them.
        cbxpopslt.Text = cbxpopslt.Items(0).ToString
        ' Second item of the column-print box, index 1. import overwrites it from the saved
        ' 1-based slot.
        cbxcolprn.SelectedIndex = 1
        cbxdec.SelectedIndex = 0

        If importTableNumber > 0 Then
            import(importTableNumber)
        End If
        ' import skips failing statements, so a field can still be blank here. These lines refill
        ' it with the same defaults.
        If cbxcolprn.Text.Trim = "" Then cbxcolprn.Text = cbxcolprn.Items(1)
        If cbxtp.Text.Trim = "" Then cbxtp.Text = cbxtp.Items.Item(0)

    End Sub

    ''' <summary>
    ''' Clears the form, then prefills it from the a0 fields. When both yvar and xvar are blank it
    ''' stops before filling the lists.
    ''' </summary>
    Sub InitialInput()
        refreshForm(Me)

        If a0.colvar > "" Then cbxcolvar.Text = a0.colvar
        ' The subject is set before the type because a non-blank subject triggers
        ' cbxgeesubj_textchanged, which resets the type to the first item.
        If a0.geesubj > "" Then cbxgeesubj.Text = a0.geesubj
        If a0.geetype > "" Then cbxgeetype.Text = a0.geetype

        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub
        'exposure variable was already input, so fill out the listview with input itemz
        inputvarStr2Listview(a0.yvar, lstyvar, True, 2)
        inputvarStr2Listview(a0.xvar, lstxvar, False, 0)
        ' The two covariate strings are joined by Chr(0) into one string for the adjusting list.
        inputvarStr2Listview(a0.covf + Chr(0) + a0.covp, lstcovf, False, 2)

        cbxtp.SelectedIndex = 0
        cbxcolprn.SelectedIndex = 1
        cbxdec.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Rebuilds the form from saved table n. Slots are read by position: 0 to 2 outcome, 3
    ''' exposure, 4 adjusting, 5 stratifier, 7 subject, 8 type, 9 decimals, 10 tp, 11 column print,
    ''' 12 population condition. Slots 6, 13 and 14 are not read. Under On Error Resume Next, a
    ''' short string makes each out-of-range slot skip its statement, leaving that control as
    ''' refreshForm left it.
    ''' </summary>
    Sub import(n As Integer)
        On Error Resume Next

        Dim tempstr0() As String = Nothing

        refreshForm(Me)
        ' The title comes from the separate title store, first Chr(0) field, not from slot 13.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        tempstr0 = Split(a0.strtbvset(n), Chr(0))
        varname2ListviewYvar(tempstr0(0), tempstr0(1), tempstr0(2), lstyvar)

        lstxvar.Items.Clear()
        varname2ListviewItem(tempstr0(3), lstxvar)

        lstcovf.Items.Clear()
        varname2ListviewItem(tempstr0(4), lstcovf)

        varname2cbxtext(tempstr0(5), cbxcolvar)

        varname2cbxtext(tempstr0(7), cbxgeesubj)
        ' Set after the subject, because setting the subject resets the type through
        ' cbxgeesubj_textchanged.
        cbxgeetype.Text = tempstr0(8)

        cbxdec.Text = tempstr0(9)
        ' A blank saved tp falls back to the first list item.
        If Trim(tempstr0(10)) = "" Then cbxtp.Text = CStr(cbxtp.Items(0).ToString) Else cbxtp.Text = tempstr0(10)

        ' The slot holds a 1-based position. For example, "2" becomes Items(1).
        cbxcolprn.Text = cbxcolprn.Items(CDbl(tempstr0(11)) - 1).ToString

        parmset2CbxPopslt(tempstr0(12), cbxpopslt)

    End Sub

    ''' <summary>
    ''' Resets all eleven labels to regular. Every focus handler calls this before bolding its own
    ''' label, so only one label is bold at a time.
    ''' </summary>
    Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
        lbldec.Font = New Font(lbldec.Font, FontStyle.Regular)
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Regular)
        lbltp.Font = New Font(lbltp.Font, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Builds 15 name and value slots from the controls. The value positions must match those read
    ''' by import.
    ''' </summary>
    Sub getStrTbvset()
        Dim idx As Integer = 15
        Dim strtemp(idx - 1) As String
        Dim strtbvsettemp(idx - 1) As String
        strtemp(0) = "yvar"
        ' Column 1 of each list holds the variable name. Columns 4 and 5 of the outcome list are
        ' saved under the names dist and link.
        strtbvsettemp(0) = joinListViewVarName(lstyvar, 1, " ")
        strtemp(1) = "dist"
        strtbvsettemp(1) = joinListViewVarName(lstyvar, 4, " ")
        strtemp(2) = "link"
        strtbvsettemp(2) = joinListViewVarName(lstyvar, 5, " ")
        strtemp(3) = "xvar"
        strtbvsettemp(3) = joinListViewVarName(lstxvar, 1, " ")
        strtemp(4) = "adjvar"
        strtbvsettemp(4) = joinListViewVarName(lstcovf, 1, " ")

        strtemp(5) = "colvar"
        ' Keeps the text before the first colon, so "age: Age in years" becomes "age". An empty
        ' box gives "".
        strtbvsettemp(5) = Trim(Split(cbxcolvar.Text, ":")(0))
        strtemp(6) = "class"
        ' The class slot comes from column 3 of the adjusting list.
        strtbvsettemp(6) = joinListViewVarClassName(lstcovf, 3)

        strtemp(7) = "subject"
        strtbvsettemp(7) = Trim(Split(cbxgeesubj.Text, ":")(0))
        strtemp(8) = "type"
        strtbvsettemp(8) = Trim(Split(cbxgeetype.Text, ":")(0))

        strtemp(9) = "dec"
        strtbvsettemp(9) = cbxdec.Text.Trim()
        strtemp(10) = "tp"
        ' A non-numeric tp is saved blank, and import then restores the first list item.
        If IsNumeric(cbxtp.Text) Then
            strtbvsettemp(10) = cbxtp.Text
        Else
            strtbvsettemp(10) = ""
        End If
        strtemp(11) = "colprn"
        ' Stored 1-based: index 1 becomes "2". With no selection, 0 is stored.
        strtbvsettemp(11) = cbxcolprn.SelectedIndex + 1
        strtemp(12) = "where"
        ' The part before the first colon of the population condition, not trimmed.
        strtbvsettemp(12) = Split(cbxpopslt.Text, ":")(0)
        strtemp(13) = "title"
        strtbvsettemp(13) = txttitle.Text.ToString
        strtemp(14) = "outfile"
        strtbvsettemp(14) = ""


        ' Both arrays are joined the same way so names and values stay aligned by position.
        strtbparm = Join(strtemp, Chr(0))
        strtbvset = Join(strtbvsettemp, Chr(0))

    End Sub

    ''' <summary>
    ''' Like every focus handler below, unbolds all labels, bolds this control's label and records
    ''' the current object for MainFrame.
    ''' </summary>
    Private Sub txttitle_gotfocus(sender As Object, e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(sender As Object, e As EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

    ''' <summary>
    ''' A right click on the outcome list opens its own context menu. The exposure and adjusting
    ''' lists use showListviewContextMenu instead.
    ''' </summary>
    Private Sub lstyvar_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If lblyvar.Font.Bold = False Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showlstYvarContextMenu(lstyvar, 1, 0)
        End If
    End Sub 'lstyvar_mouseup
    ''' <summary>
    ''' -1 marks a drag started inside this form. The combo box drop handlers exit on a negative
    ''' value, so items dragged from these lists are ignored there.
    ''' </summary>
    Private Sub lstyvar_drag(sender As Object, e As EventArgs) Handles lstyvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' The drop point arrives in screen coordinates and is converted to client coordinates to find
    ''' the item under the cursor. item is Nothing when the drop lands on empty space.
    ''' </summary>
    Private Sub lstyvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        Dim pt As Point
        Dim item As ListViewItem
        MainFrame.curLstObj = lstyvar
        pt = lstyvar.PointToClient(New Point(e.X, e.Y))
        item = lstyvar.GetItemAt(pt.X, pt.Y)
        dragDropTableListViewYvar(lstyvar, item, "")
        If lblyvar.Font.Bold = False Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstyvar_gotfocus(sender As Object, e As EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub

    Private Sub lstxvar_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If
    End Sub 'lstxvar_mouseup 

    ''' <summary>
    ''' A double click on an exposure row calls showTableListViewTheVarCode, as does the adjusting
    ''' list.
    ''' </summary>
    Private Sub lstxvar_dClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(sender As Object, e As EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim pt As Point
        Dim item As ListViewItem
        MainFrame.curLstObj = lstxvar
        pt = lstxvar.PointToClient(New Point(e.X, e.Y))
        item = lstxvar.GetItemAt(pt.X, pt.Y)
        dragDropTableListView(lstxvar, item)
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(sender As Object, e As EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub
    '------------------------------lstcovf-------------------------------
    Private Sub lstcovf_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
        If lblcovf.Font.Bold = False Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstcovf)
        End If
    End Sub 'lstcovf_mouseup 

    Private Sub lstcovf_dClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstcovf_drag(sender As Object, e As EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstcovf_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstcovf_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        Dim pt As Point
        Dim item As ListViewItem
        MainFrame.curLstObj = lstcovf
        pt = lstcovf.PointToClient(New Point(e.X, e.Y))
        item = lstcovf.GetItemAt(pt.X, pt.Y)
        dragDropTableListView(lstcovf, item)
        If lblcovf.Font.Bold = False Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(sender As Object, e As EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub
    '-------------------------------------------------------------------------
    Private Sub cbxcolvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub     'cbxcbxcolvar_dragenter

    ''' <summary>
    ''' Fills the stratifier from row dragVarToTable of MainFrame.varvw, reading column 2 as the
    ''' name, 3 as the label and 4 as a count. Rows whose column 4 is blank or "0" are not accepted.
    ''' </summary>
    Private Sub cbxcolvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        Dim vartxt As String
        Dim varlvaltxt As String
        Dim varlvaltot As String
        ' A negative index means the drag came from one of this form's lists, not from varvw.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        vartxt = (MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim())
        varlvaltxt = (MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim())
        varlvaltot = (MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim())
        If varlvaltot = "" Or varlvaltot = "0" Then
        Else
            ' The label is appended only when it is non-empty and differs from the name ignoring
            ' case. Name "sex" with label "Gender" gives "sex: Gender", while label "SEX" leaves
            ' "sex". getStrTbvset later cuts this back at the colon.
            If varlvaltxt > "" And StrComp(vartxt, varlvaltxt, CompareMethod.Text) <> 0 Then
                vartxt = vartxt + ": " + varlvaltxt
            End If
            cbxcolvar.Text = vartxt
            If lblcolvar.Font.Bold = False Then
                unboldlabel()
                lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
                MainFrame.curLstObj = cbxcolvar
            End If
        End If
    End Sub    'cbxcbxcolvar_DragDrop
    Private Sub cbxcolvar_gotfocus(sender As Object, e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()

        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
    End Sub

    Private Sub cbxgeesubj_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Same as the stratifier drop, but without the column 4 check.
    ''' </summary>
    Private Sub cbxgeesubj_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        Dim vartxt As String
        Dim varlvaltxt As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        vartxt = (MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim())
        varlvaltxt = (MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim())
        If varlvaltxt > "" And StrComp(vartxt, varlvaltxt, CompareMethod.Text) <> 0 Then
            vartxt = vartxt + ": " + varlvaltxt
        End If

        cbxgeesubj.Text = vartxt


        If lblgeesubj.Font.Bold = False Then
            unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub
    Private Sub cbxgeesubj_gotfocus(sender As Object, e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()

        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
    End Sub

    ''' <summary>
    ''' Any non-blank subject resets the GEE type to the first item, including when import or
    ''' InitialInput sets the subject. This is why those set the type afterwards.
    ''' </summary>
    Private Sub cbxgeesubj_textchanged(sender As Object, e As System.EventArgs) Handles cbxgeesubj.TextChanged
        If cbxgeesubj.Text.Trim > "" Then cbxgeetype.Text = CStr(cbxgeetype.Items(0).ToString)
    End Sub

    Private Sub cbxgeetype_gotfocus(sender As Object, e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()

        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub

    Private Sub cbxcolprn_gotfocus(sender As Object, e As System.EventArgs) Handles cbxcolprn.GotFocus
        unboldlabel()

        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolprn
    End Sub


    Private Sub cbxdec_gotfocus(sender As Object, e As System.EventArgs) Handles cbxdec.GotFocus
        unboldlabel()
        lbldec.Font = New Font(lbldec.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbldec
    End Sub


    Private Sub cbxtp_gotfocus(sender As Object, e As System.EventArgs) Handles cbxtp.GotFocus
        unboldlabel()
        lbltp.Font = New Font(lbltp.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbltp
    End Sub

    ''' <summary>
    ''' Validates, serializes and saves. The result of saveTable is not checked here, unlike in
    ''' btnrun_Click.
    ''' </summary>
    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click
        If chkVariablesEntry() = False Then Exit Sub

        getStrTbvset()
        saveTable(txttitle.Text.Trim)

    End Sub

    Private Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        refreshForm(Me)
    End Sub

    ''' <summary>
    ''' Returns False after one message box for the first problem found. As a side effect, an empty
    ''' title is replaced with a default.
    ''' </summary>
    Function chkVariablesEntry() As Boolean
        Dim strDalou As String
        Dim strDaCF As String
        Dim strdx As String
        Dim strdxcf As String

        Dim strdy As String

        If txttitle.Text = "" Then txttitle.Text = "Threshold effect analysis"

        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If

        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing Exposure Variable!")
            Return False
        End If

        ' Every exposure must be of type 0 as reported by getVarsType.
        If getVarsType(lstxvar) <> 0 Then
            MsgBox("Exposure should be continuous variables only")
            Return False
        End If

        strDaCF = ""
        ' Names are wrapped in asterisks so InStr matches whole names only. With exposures
        ' "*bmi*age*", stratifier "age" gives "*age*", which matches, while "ag" gives "*ag*",
        ' which does not. The comparison ignores case. An empty adjusting list stays "", which
        ' never matches.
        If lstcovf.Items.Count > 0 Then strDaCF = "*" + joinListViewVarName(lstcovf, 1, "*") + "*"
        strDalou = "*" + joinListViewVarName(lstxvar, 1, "*") + "*"
        strdy = "*" + joinListViewVarName(lstyvar, 1, "*") + "*"
        strdxcf = ""
        If cbxcolvar.Text.Trim > "" Then
            strdxcf = "*" + Trim(Split(cbxcolvar.Text, ":")(0)) + "*"
            If InStr(1, strDaCF, strdxcf, CompareMethod.Text) > 0 Then
                MsgBox(strdxcf + " could not be both Adjusting and Stratified variable!")
                Return False
            End If
            If InStr(1, strDalou, strdxcf, CompareMethod.Text) > 0 Then
                MsgBox(strdxcf + " could not be both Exposure and Stratified variable!")
                Return False
            End If
            If InStr(1, strdy, strdxcf, CompareMethod.Text) > 0 Then
                MsgBox(strdxcf + " could not be both Outcome and Stratified variable!")
                Return False
            End If
        End If
        strdx = ""
        ' Each outcome is checked against the exposures and adjusting variables. The match uses
        ' column 1, while the message shows column 2.
        For ix As Integer = 0 To lstyvar.Items.Count - 1
            strdx = "*" + lstyvar.Items(ix).SubItems(1).Text.Trim + "*"
            If InStr(1, strDalou, strdx, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(ix).SubItems(2).Text + " could not be both Outcome and Exposure!")
                Return False
            End If
            If InStr(1, strDaCF, strdx, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(ix).SubItems(2).Text + " could not be both Outcome and Adjusting variable!")
                Return False
            End If
        Next
        ' Each exposure is checked against the adjusting variables. Outcome and stratifier
        ' conflicts were already covered above.
        For ix As Integer = 0 To lstxvar.Items.Count - 1
            strdx = "*" + lstxvar.Items(ix).SubItems(1).Text.Trim + "*"

            If InStr(1, strDaCF, strdx, CompareMethod.Text) > 0 Then
                MsgBox(lstxvar.Items(ix).SubItems(2).Text + " could not be both Exposure and Adjusting variable!")
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same order as Save, but stops if saveTable returns False. Only then does MainFrame write the
    ''' code for the table and run it.
    ''' </summary>
    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub


        getStrTbvset()
        If saveTable(txttitle.Text.Trim) = False Then Exit Sub
        MainFrame.wrtCode4theTable()
        MainFrame.runCode()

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

    ''' <summary>
    ''' Bound to MouseUp, so other buttons return at once and only a right click opens the condition
    ''' picker.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Return
        sltcondition(cbxpopslt)
    End Sub

    ''' <summary>
    ''' Double-clicking the label opens the same condition picker as a right click on the box.
    ''' </summary>
    Private Sub lblpopslt_dClick(sender As Object, e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub

End Class
