''' <summary>
''' Drives a configurable analysis-table input form that runs inside the main MDI window. setForm
''' reads a layout string from MainFrame.frmSet and decides which optional inputs appear and where:
''' outcome, risk-factor and adjusting lists; stratifier, GEE, Cox-time, parameter, decimal and
''' output combos; and a check box. loadform fills that layout from a saved table through import, or
''' from the main form's defaults through InitialInput. getStrTbVset turns the visible controls back
''' into two null-joined strings of parameter names and values, in the fixed order that import
''' reads. The event handlers track the focused input in MainFrame.curLstObj and bold its label,
''' accept variables dragged from MainFrame.varvw, and keep the Cox and GEE controls consistent.
''' </summary>
Public Class winput
    ''' <summary>
    ''' Number of the saved table being edited. loadform sets it, and 0 means a new table that
    ''' InitialInput fills from defaults instead of import.
    ''' </summary>
    Public thisTableNumber As Integer
    ''' <summary>
    ''' Set by loadform to tbidx + addid, even when loadform exits early on a negative argument.
    ''' </summary>
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Output of getStrTbVset: 18 values joined with vbNullChar, in the positional order that
    ''' import splits back apart.
    ''' </summary>
    Public strtbvset As String
    ''' <summary>
    ''' Names for the values in strtbvset, in the same order and joined with the same null
    ''' separator.
    ''' </summary>
    Public strtbparm As String
    ''' <summary>
    ''' Starts as "winput" in form_Load and is replaced by the tbname passed to loadform.
    ''' </summary>
    Public sasmacLsbName As String
    ''' <summary>
    ''' Mode of the outcome list. setForm can set it from the fourth "@" field of the layout, the
    ''' Cox mouse-up sets it to 1, and getStrTbVset drops the link function when it is 2. It is also
    ''' passed to the outcome context menu.
    ''' </summary>
    Private ylstidx As Integer
    ''' <summary>
    ''' Copy of chkcox.Checked, refreshed each time the check box changes.
    ''' </summary>
    Public cox As Boolean
    ''' <summary>
    ''' Registers the form with the main frame as its current form and MDI child, then hides and
    ''' disables every optional control. Only the controls that setForm switches back on appear for
    ''' a given table type.
    ''' </summary>
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        MdiParent = MainFrame
        sasmacLsbName = "winput"
        ' Fills the GEE type list before any layout or import runs, so import and the GEE subject
        ' handler can select from its items.
        allsubs.setGEEtype(cbxgeetype)
        ' Hiding matters beyond looks: getStrTbVset, chkVariablesEntry and most event handlers
        ' test Visible to decide whether a control takes part at all.
        lblyvar.Visible = False
        lstyvar.Visible = False
        lstyvar.Enabled = False
        chkcox.Visible = False
        lbltimevar.Visible = False
        cbxtimevar.Visible = False
        lblstart.Visible = False
        cbxstart.Visible = False
        lblstop.Visible = False
        cbxstop.Visible = False
        chkcox.Enabled = False
        cbxtimevar.Enabled = False
        cbxstart.Enabled = False
        cbxstop.Enabled = False
        lblxvar.Visible = False
        lstxvar.Visible = False
        lstxvar.Enabled = False
        lblcovf.Visible = False
        lstcovf.Visible = False
        lstcovf.Enabled = False
        lblbyvar.Visible = False
        cbxbyvar.Visible = False
        cbxbyvar.Enabled = False
        lblgee.Visible = False
        lblgeesubj.Visible = False
        cbxgeesubj.Visible = False
        lblgeetype.Visible = False
        cbxgeetype.Visible = False
        cbxgeesubj.Enabled = False
        cbxgeetype.Enabled = False
        lbldec.Visible = False
        cbxdec.Visible = False
        cbxdec.Enabled = False
        lblpar1.Visible = False
        cbxpar1.Visible = False
        ' Cleared here because setForm only appends par1 and par2 items and never clears them
        ' itself.
        cbxpar1.Items.Clear()
        cbxpar1.Enabled = False
        lblpar2.Visible = False
        cbxpar2.Visible = False
        cbxpar2.Items.Clear()
        cbxpar2.Enabled = False
        lblcolprn.Visible = False
        cbxcolprn.Visible = False
        cbxcolprn.Enabled = False
        chkpar1.Visible = False
        chkpar1.Enabled = False
        lblcolprn.Visible = False
        cbxcolvar.Visible = False
    End Sub
#Region "Enter the information from the existing table"
    Public Sub setForm(ByVal addid As Integer)
        Call allsubs.refreshForm(Me)
        ' An addid beyond the last layout entry leaves the form as refreshForm left it.
        If UBound(MainFrame.frmSet) < addid Then Exit Sub
        Dim tbst As String
        tbst = MainFrame.frmSet(addid)
        ' tbset(0) is used as both the heading label and the initial title text; import or
        ' loadform may overwrite the title later.
        Dim tbset() As String = Split(tbst, ",")
        lbltable.Text = tbset(0)
        txttitle.Text = tbset(0)
        Dim i, j As Integer
        For i = 1 To UBound(tbset)
            ' stra holds code, position, optional label and optional extra; strb holds x, y and
            ' any further "*" values. Every field needs at least one "@", or stra(1) does not
            ' exist.
            Dim stra() As String = Split(tbset(i), "@")
            Dim strb() As String = Split(stra(1), "*")
            ' The trimmed text is compared with integer cases, so a code such as " 3" still
            ' selects case 3 through implicit conversion.
            Select Case Trim(stra(0))
                Case 1 'yvar
                    lblyvar.Visible = True
                    lstyvar.Visible = True
                    lstyvar.Enabled = True
                    ' Each group puts its label at (x, y) and its control 5 right and 20 down. For
                    ' example, "1@10*40*120@Outcome@2" gives the label at (10,40), the list at
                    ' (15,60), height 120, label text Outcome and ylstidx 2.
                    lblyvar.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    lstyvar.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    If UBound(strb) > 1 Then lstyvar.Height = CInt(strb(2))
                    If UBound(stra) > 1 Then lblyvar.Text = stra(2)
                    ' The extra value becomes ylstidx only when it is numeric; otherwise the 0 set
                    ' by loadform stays.
                    If UBound(stra) > 2 AndAlso allsubs.isNumeric1(stra(3)) Then ylstidx = CInt(stra(3))
                Case 2 'Cox Tstart* Tstop model
                    chkcox.Visible = True
                    lbltimevar.Visible = True
                    cbxtimevar.Visible = True
                    lblstart.Visible = True
                    cbxstart.Visible = True
                    lblstop.Visible = True
                    cbxstop.Visible = True
                    chkcox.Enabled = True
                    cbxstart.Enabled = True
                    cbxstop.Enabled = True
                    ' The Cox block stacks three rows under the check box at offsets +30, +60 and
                    ' +85, with combos 100 px to the right and 3 px higher than their labels.
                    ' cbxtimevar is not enabled here; chkcoxph and import decide that.
                    chkcox.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    lbltimevar.Location = New System.Drawing.Point(CInt(strb(0)), CDbl(strb(1)) + 30)
                    cbxtimevar.Location = New System.Drawing.Point(CDbl(strb(0)) + 100, CDbl(strb(1)) + 27)
                    lblstart.Location = New System.Drawing.Point(CInt(strb(0)), CDbl(strb(1)) + 60)
                    cbxstart.Location = New System.Drawing.Point(CDbl(strb(0)) + 100, CDbl(strb(1)) + 57)
                    lblstop.Location = New System.Drawing.Point(CInt(strb(0)), CDbl(strb(1)) + 85)
                    cbxstop.Location = New System.Drawing.Point(CDbl(strb(0)) + 100, CDbl(strb(1)) + 82)
                Case 3 'xvar
                    lblxvar.Visible = True
                    lstxvar.Visible = True
                    lstxvar.Enabled = True
                    lblxvar.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    lstxvar.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    If UBound(strb) > 1 Then lstxvar.Height = CInt(strb(2))
                    If UBound(stra) > 1 Then lblxvar.Text = stra(2)
                Case 4 'covf
                    lblcovf.Visible = True
                    lstcovf.Visible = True
                    lstcovf.Enabled = True
                    lblcovf.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    lstcovf.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    If UBound(strb) > 1 Then lstcovf.Height = CInt(strb(2))
                    If UBound(stra) > 1 Then lblcovf.Text = stra(2)
                Case 5 'byvar
                    lblbyvar.Visible = True
                    cbxbyvar.Visible = True
                    cbxbyvar.Enabled = True
                    lblbyvar.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    cbxbyvar.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    If UBound(stra) > 1 Then lblbyvar.Text = stra(2)
                Case 6 'gee
                    lblgee.Visible = True
                    lblgeesubj.Visible = True
                    cbxgeesubj.Visible = True
                    lblgeetype.Visible = True
                    cbxgeetype.Visible = True
                    cbxgeesubj.Enabled = True
                    cbxgeetype.Enabled = True
                    ' The GEE heading sits at (x, y), and the subject and type rows sit at +20 and
                    ' +50 with their combos 120 px to the right.
                    lblgee.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    lblgeesubj.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    cbxgeesubj.Location = New System.Drawing.Point(CDbl(strb(0)) + 120, CDbl(strb(1)) + 17)
                    lblgeetype.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 50)
                    cbxgeetype.Location = New System.Drawing.Point(CDbl(strb(0)) + 120, CDbl(strb(1)) + 47)
                Case 7 'dec & p
                    lbldec.Visible = True
                    cbxdec.Visible = True
                    cbxdec.Enabled = True
                    lbldec.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    cbxdec.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                Case 8 'par1
                    lblpar1.Visible = True
                    cbxpar1.Visible = True
                    cbxpar1.Enabled = True
                    lblpar1.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    cbxpar1.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    ' Items come from the third "*" value onward, so "8@20*200*1: yes*2: no" adds
                    ' two items. import later matches the text before ":".
                    For j = 2 To UBound(strb)
                        cbxpar1.Items.Add(strb(j))
                    Next
                    If UBound(stra) > 1 Then lblpar1.Text = stra(2)
                Case 9 'par2
                    lblpar2.Visible = True
                    cbxpar2.Visible = True
                    cbxpar2.Enabled = True
                    lblpar2.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    cbxpar2.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    For j = 2 To UBound(strb)
                        cbxpar2.Items.Add(strb(j))
                    Next
                    If UBound(stra) > 1 Then lblpar2.Text = stra(2)
                Case 10 ' display options colprn
                    lblcolprn.Visible = True
                    cbxcolprn.Visible = True
                    cbxcolprn.Enabled = True
                    lblcolprn.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    cbxcolprn.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    ' Exactly four "*" values means the fourth is a count to trim to. With 5 items
                    ' and "3", j runs 5,4,3 and removes indices 4,3,2, which leaves the first 2
                    ' items.
                    If UBound(strb) = 3 Then
                        If IsNumeric(strb(3)) Then
                            If cbxcolprn.Items.Count > CDbl(strb(3)) Then
                                For j = cbxcolprn.Items.Count To CInt(strb(3)) Step -1
                                    cbxcolprn.Items.RemoveAt(j - 1)
                                Next
                            End If
                        End If
                    ElseIf UBound(strb) > 3 Then
                        ' More than four values replace the designer's items with the supplied
                        ' list. Only in this branch is the label text taken from the layout.
                        cbxcolprn.Items.Clear()
                        For j = 2 To UBound(strb)
                            cbxcolprn.Items.Add(strb(j))
                        Next
                        If UBound(stra) > 1 Then lblcolprn.Text = stra(2)
                    End If
                Case 11 'checkbox
                    chkpar1.Visible = True
                    chkpar1.Enabled = True
                    chkpar1.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    ' The check box text is read unconditionally, so a code-11 field needs a label
                    ' part.
                    chkpar1.Text = stra(2)
                Case 12
                    lblcolvar.Visible = True
                    cbxcolvar.Visible = True
                    cbxcolvar.Enabled = True
                    lblcolvar.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    cbxcolvar.Location = New System.Drawing.Point(CDbl(strb(0)) + 5, CDbl(strb(1)) + 20)
                    If UBound(stra) > 1 Then lblcolvar.Text = stra(2)
                Case 13 ' buttons
                    ' The refresh, save and run buttons are placed in one row at x, x+70 and
                    ' x+140.
                    btnrefresh.Location = New System.Drawing.Point(CInt(strb(0)), CInt(strb(1)))
                    btnsave.Location = New System.Drawing.Point(CDbl(strb(0)) + 70, CInt(strb(1)))
                    btnrun.Location = New System.Drawing.Point(CDbl(strb(0)) + 140, CInt(strb(1)))
            End Select
        Next
    End Sub
#End Region
#Region "get the input, Import a previously saved table, Or initialize the table"
    ''' <summary>
    ''' Entry point for showing a table. It builds the layout, fills the combos that need variable
    ''' lists, loads saved or default values, then fills any blank essentials. setForm must run
    ''' first, because every later step depends on which controls it made visible.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal addid As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx + addid
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' A negative table number or layout index leaves the form bare; only the index, name and
        ' current-form registration have been set by then.
        If importTableNumber < 0 Or addid < 0 Then
            Exit Sub
        End If
        ' Reset before setForm so that a layout without a mode value leaves ylstidx at 0 rather
        ' than carrying it over from a previous load.
        ylstidx = 0
        Call setForm(addid)
        ' The population selection combo is filled for every layout, while the stratifier and
        ' GEE-subject combos are filled only if the layout showed them.
        allsubs.addPopsltCbxItems(cbxpopslt)
        If cbxbyvar.Visible Then allsubs.addVar2Cbx(cbxbyvar, 1, True)
        If cbxgeesubj.Visible Then allsubs.addVar2Cbx(cbxgeesubj, 0, True)
        Call unboldlabel()
        MainFrame.curLstObj = txttitle
        thisTableNumber = importTableNumber
        ' Table number 0 takes defaults from the main form; any other number restores the saved
        ' table of that number.
        If importTableNumber = 0 Then
            Call InitialInput()
        Else
            Call import(importTableNumber)
        End If
        ' The population combo needs at least one item, because an empty selection falls back to
        ' Items(0).
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        If cbxcolprn.Visible Then
            ' The output-format default is the second item, so the list must keep at least two
            ' items after any trimming in setForm.
            If cbxcolprn.Text.Trim = "" Then cbxcolprn.Text = cbxcolprn.Items(1).ToString
        End If
        If cbxdec.Visible Then
            If cbxdec.Text.Trim = "" Then cbxdec.Text = cbxdec.Items(0).ToString
        End If
        ' The title is never left blank; this default differs from the one chkVariablesEntry uses.
        If txttitle.Text.Trim = "" Then txttitle.Text = "分析"
        ' Runs last so the Cox and GEE controls match the check box state that import may have
        ' just set.
        If chkcox.Visible Then allsubs.chkcoxph(chkcox, lbltimevar, cbxtimevar, lblstart, cbxstart, lblstop, cbxstop, lblgee, lblgeesubj, cbxgeesubj, lblgeetype, cbxgeetype, lstyvar)
    End Sub

    ''' <summary>
    ''' Restores saved table n from a0.strtbvset(n), a null-separated string with the field layout
    ''' written by getStrTbVset. Each non-empty field is pushed into its control through the shared
    ''' allsubs converters.
    ''' </summary>
    Public Sub import(ByVal n As Integer)
        ' With Resume Next, a missing field or a failing conversion skips only that statement, so
        ' the remaining fields still load.
        On Error Resume Next
        Dim starTime As Date = TimeOfDay
        Call allsubs.refreshForm(Me)
        ' Only the text before the first null character is used as the title.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        Dim tbset() As String
        ' Fields are positional and match getStrTbVset: 0-2 outcome, distribution, link; 3 risk
        ' factors; 4 adjusting; 5 stratifier; 6-8 par1, par2, output format; 9-10 GEE; 11
        ' decimals; 12 population; 15 time; 16 check box; 17 column variable. Field 8 is read
        ' as a 1-based item position, so "3" selects Items(2). The test > "0" is a string
        ' comparison, so "" and "0" leave the combo alone.
        tbset = Split(a0.strtbvset(n), vbNullChar)
        ' The outcome list is rebuilt from three parallel fields: variable names, distributions
        ' and link functions.
        If tbset(0) > "" Then
            'yvar
            Dim yvar As String = tbset(0)
            Dim dist As String = tbset(1)
            Dim linkfn As String = tbset(2)
            allsubs.varname2ListviewYvar(yvar, dist, linkfn, lstyvar)
        End If
        If tbset(3) > "" Then 'xvar
            Dim xvar As String = tbset(3)
            allsubs.varname2ListviewItem(xvar, lstxvar)
        End If
        If tbset(4) > "" Then 'covf
            Dim cvar As String = tbset(4)
            allsubs.varname2ListviewItem(cvar, lstcovf)
        End If
        If tbset(5) > "" Then 'byvar
            Dim bvar As String = tbset(5)
            allsubs.varname2cbxtext(bvar, cbxbyvar)
        End If
        '' tbset(6) par1, tbset(7) par2: saved as the item text before ":", so the item is found by it
        For Each itm As String In cbxpar1.Items
            If Trim(Split(itm, ":")(0)) = tbset(6) Then cbxpar1.Text = itm
        Next
        For Each itm As String In cbxpar2.Items
            If Trim(Split(itm, ":")(0)) = tbset(7) Then cbxpar2.Text = itm
        Next
        '' tbset(8) colprn
        If tbset(8) > "0" Then cbxcolprn.Text = cbxcolprn.Items(CDbl(tbset(8)) - 1).ToString
        ' Fields 9 and 10 restore the GEE subject and correlation type. The type is set as plain
        ' text, not matched against the list.
        If tbset(9) > "" Then
            Dim gsubj As String = tbset(9)
            allsubs.varname2cbxtext(gsubj, cbxgeesubj)
        End If
        If tbset(10) > "" Then cbxgeetype.Text = tbset(10)
        If tbset(11) > "" Then cbxdec.Text = tbset(11)
        If tbset(12) > "" Then
            Dim pset As String = tbset(12)
            allsubs.parmset2CbxPopslt(pset, cbxpopslt)
        End If
        ' A saved time field switches the Cox inputs on only when the layout shows the Cox block.
        ' The trim makes the single space saved for empty start and stop count as no Cox setting.
        If Trim(tbset(15)) > "" And chkcox.Visible Then 'Cox timevar
            chkcox.Checked = True
            lbltimevar.Enabled = True
            cbxtimevar.Enabled = True
            lblstart.Enabled = True
            cbxstart.Enabled = True
            lblstop.Enabled = True
            cbxstop.Enabled = True
            ' Runs of spaces collapse first, so "t1   t2" yields two names: t1 goes to start and
            ' t2 to stop. A single name is a plain time variable, and the unused inputs are
            ' cleared.
            Dim cox() As String = Split(allsubs.StrmultipleSpace2oneSpace(Trim(tbset(15))), " ")
            If UBound(cox) = 0 Then
                Dim tvar As String = cox(0)
                allsubs.varname2cbxtext(tvar, cbxtimevar)
                cbxstart.Text = ""
                cbxstop.Text = ""
            Else
                Dim tvar As String = cox(0)
                allsubs.varname2cbxtext(tvar, cbxstart)
                tvar = cox(1)
                allsubs.varname2cbxtext(tvar, cbxstop)
                cbxtimevar.Text = ""
            End If
        Else
            ' Without a saved time field, the start and stop inputs are emptied and the Cox inputs
            ' disabled, while the check box is unticked.
            chkcox.Checked = False
            lbltimevar.Enabled = False
            cbxtimevar.Enabled = False
            lblstart.Enabled = False
            cbxstart.Text = ""
            cbxstart.Enabled = False
            lblstop.Enabled = False
            cbxstop.Text = ""
            cbxstop.Enabled = False
        End If
        ' Only the exact value "1" ticks the check box, matching what getStrTbVset writes.
        If tbset(16) = "1" Then
            chkpar1.Checked = True
        Else
            chkpar1.Checked = False
        End If
        If tbset(17) > "" Then
            Dim rvar As String = tbset(17)
            allsubs.varname2cbxtext(rvar, cbxcolvar)
        End If
    End Sub

    ''' <summary>
    ''' Fills a new table from the main form's current defaults held in a0.
    ''' </summary>
    Public Sub InitialInput()
        On Error Resume Next
        ''initial values from mainform default
        If a0.byvar > "" Then cbxbyvar.Text = a0.byvar
        If a0.geesubj > "" Then cbxgeesubj.Text = a0.geesubj
        If a0.geetype > "" Then cbxgeetype.Text = a0.geetype
        If a0.dec > "" Then cbxdec.Text = a0.dec
        ' The combo defaults above are kept even when there is neither an outcome nor a risk
        ' factor, but the adjusting list is then left empty too.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then
            Exit Sub
        End If
        Dim yvarstr As String = a0.yvar
        Call allsubs.inputvarStr2Listview(yvarstr, lstyvar, True, 2)
        Dim xvar As String = a0.xvar
        Call allsubs.inputvarStr2Listview(xvar, lstxvar, False, 2)
        Dim cvar As String = a0.covf
        Call allsubs.inputvarStr2Listview(cvar, lstcovf, False, 2)
    End Sub

    ''' <summary>
    ''' Serializes the form into strtbparm and strtbvset. Every slot has a fixed position, and a
    ''' control the layout hid contributes "", so import can rely on index positions for every table
    ''' type.
    ''' </summary>
    Public Sub getStrTbVset()
        ' These locals shadow the fields of the same names; the fields are written only at the end
        ' through Me.
        Dim strtbparm(17) As String
        Dim strtbvset(17) As String
        strtbparm(0) = "yvar"
        strtbparm(1) = "dist"
        strtbparm(2) = "link"
        If lstyvar.Visible Then
            strtbvset(0) = allsubs.joinListViewVarName(lstyvar, 1, " ")
            strtbvset(1) = allsubs.joinListViewVarName(lstyvar, 4, " ")
            strtbvset(2) = allsubs.joinListViewVarName(lstyvar, 5, " ")
            ' The link function is dropped for a Cox model or when the outcome list is in mode 2.
            If chkcox.Checked Or ylstidx = 2 Then strtbvset(2) = ""
        Else
            strtbvset(0) = ""
            strtbvset(1) = ""
            strtbvset(2) = ""
        End If
        strtbparm(3) = "xvar"
        If lstxvar.Visible Then
            strtbvset(3) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        Else
            strtbvset(3) = ""
        End If
        strtbparm(4) = "adjvar"
        If lstcovf.Visible Then
            strtbvset(4) = allsubs.joinListViewVarName(lstcovf, 1, " ")
        Else
            strtbvset(4) = ""
        End If
        strtbparm(5) = "byvar"
        If cbxbyvar.Visible Then
            strtbvset(5) = Trim(Split(cbxbyvar.Text, ":")(0))
        Else
            strtbvset(5) = ""
        End If
        strtbparm(6) = "par1"
        If cbxpar1.Visible Then
            strtbvset(6) = Trim(Split(cbxpar1.Text, ":")(0))
        Else
            strtbvset(6) = ""
        End If
        strtbparm(7) = "par2"
        If cbxpar2.Visible Then
            strtbvset(7) = Trim(Split(cbxpar2.Text, ":")(0))
        Else
            strtbvset(7) = ""
        End If
        strtbparm(8) = "colprn"
        If cbxcolprn.Visible Then
            ' With nothing selected, the first format is selected on the control itself and saved
            ' as 1. The value is 1-based, so import subtracts 1.
            If cbxcolprn.SelectedIndex < 0 Then cbxcolprn.SelectedIndex = 0
            strtbvset(8) = cbxcolprn.SelectedIndex + 1
        Else
            strtbvset(8) = ""
        End If
        strtbparm(9) = "subject"
        If cbxgeesubj.Visible Then
            strtbvset(9) = Trim(Split(cbxgeesubj.Text, ":")(0))
        Else
            strtbvset(9) = ""
        End If
        strtbparm(10) = "type"
        If cbxgeetype.Visible Then
            strtbvset(10) = Trim(cbxgeetype.Text.ToString)
        Else
            strtbvset(10) = ""
        End If
        ' The leading space makes " nb" match any distribution token that starts with nb,
        ' case-insensitively. For example, "poisson NB" becomes " poisson NB", which matches, so
        ' the GEE subject and type are blanked and a message is shown.
        If InStr(" " & strtbvset(1), " nb", CompareMethod.Text) > 0 Then
            strtbvset(9) = ""
            strtbvset(10) = ""
            MsgBox("GEE disabled for Negative Binomial")
        End If
        strtbparm(11) = "dec"
        If cbxdec.Visible Then
            strtbvset(11) = cbxdec.Text.Trim
        Else
            strtbvset(11) = ""
        End If
        strtbparm(12) = "where"
        ' Only the text before the first ":" of the population selection is saved.
        strtbvset(12) = Split(cbxpopslt.Text, ":")(0)
        strtbparm(13) = "title"
        strtbvset(13) = txttitle.Text.ToString
        strtbparm(14) = "outfile"
        ' The output file slot is always empty here, but it keeps the positions of later fields
        ' fixed.
        strtbvset(14) = ""
        strtbparm(15) = "timevar="
        If cbxtimevar.Visible Then
            strtbvset(15) = Trim(Split(cbxtimevar.Text.ToString, ":")(0))
            ' With no time variable, start and stop are saved joined by one space, for example "t1
            ' t2". With both blank the result is a single space, which import treats as empty
            ' after trimming.
            If strtbvset(15) = "" Then strtbvset(15) = Trim(Split(cbxstart.Text.ToString, ":")(0)) & " " & Trim(Split(cbxstop.Text.ToString, ":")(0))
        Else
            strtbvset(15) = ""
        End If
        strtbparm(16) = "chk1"
        If chkpar1.Visible And chkpar1.Checked Then
            strtbvset(16) = "1"
        Else
            strtbvset(16) = ""
        End If
        strtbparm(17) = "colvar"
        If cbxcolvar.Visible Then
            strtbvset(17) = Trim(Split(cbxcolvar.Text, ":")(0))
        Else
            strtbvset(17) = ""
        End If
        ' Null characters join the values, so import can split the title and values apart without
        ' clashing with spaces or colons inside them.
        Me.strtbparm = Join(strtbparm, vbNullChar)
        Me.strtbvset = Join(strtbvset, vbNullChar)
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' Resets the field labels to regular weight. Each focus and drop handler calls it before
    ''' bolding its own label, so at most one of these labels is bold at a time.
    ''' </summary>
    Public Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
        lblpar1.Font = New Font(lblpar1.Font, FontStyle.Regular)
        lblpar2.Font = New Font(lblpar2.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Regular)
        lbldec.Font = New Font(lbldec.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Regular)
        lbltimevar.Font = New Font(lbltimevar.Font, FontStyle.Regular)
        lblstart.Font = New Font(lblstart.Font, FontStyle.Regular)
        lblstop.Font = New Font(lblstop.Font, FontStyle.Regular)

    End Sub
#End Region

#Region "events"
    ''' <summary>
    ''' Focus handlers share one pattern: bold their own label and record their control in
    ''' MainFrame.curLstObj so the main frame knows where to send input.
    ''' </summary>
    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        Call unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        Call unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

    ''' <summary>
    ''' Right-click opens the outcome context menu for the current ylstidx. Resume Next keeps a
    ''' failure there from raising an error.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        On Error Resume Next
        If Not lstyvar.Visible Then Exit Sub
        MainFrame.curLstObj = lstyvar
        If lblyvar.Font.Bold = False Then
            Call unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        ' With Cox checked, the mode becomes 1 before the menu is built, so the menu is opened for
        ' mode 1.
        If chkcox.Checked Then 'Cox model
            ylstidx = 1
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showlstYvarContextMenu(lstyvar, 1, ylstidx)
        End If
    End Sub

    ''' <summary>
    ''' Starts a move of the selected rows inside the list.
    ''' </summary>
    Private Sub lstyvar_drag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        If Not lstyvar.Visible Then Exit Sub
        ' Setting -1 marks the drag as coming from a table list rather than the variable view, so
        ' the combo drop handlers, which need an index of 0 or more, ignore it.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        If Not lstyvar.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Converts the screen drop point to a row and lets dragDropTableListViewYvar insert the
    ''' dragged variables there. The row is Nothing when dropped below the last item.
    ''' </summary>
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        If Not lstyvar.Visible Then Exit Sub
        On Error Resume Next
        MainFrame.curLstObj = lstyvar
        Dim p As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim lstItem As ListViewItem = lstyvar.GetItemAt(p.X, p.Y)
        If chkcox.Checked Then 'Cox model
            ' For a Cox model the extra argument is "Breslow"; otherwise it is an empty string.
            allsubs.dragDropTableListViewYvar(lstyvar, lstItem, "Breslow")
        Else
            allsubs.dragDropTableListViewYvar(lstyvar, lstItem, "")
        End If
        If lblyvar.Font.Bold = False Then
            Call unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        If Not lstyvar.Visible Then Exit Sub
        Call unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        On Error Resume Next
        MainFrame.curLstObj = lstyvar
    End Sub


    ''' <summary>
    ''' Risk-factor list: right-click opens the shared list menu, and double-click shows the coding
    ''' of the chosen variable.
    ''' </summary>
    Private Sub lstxvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        If Not lstxvar.Visible Then Exit Sub
        MainFrame.curLstObj = lstxvar
        If lblxvar.Font.Bold = False Then
            Call unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstxvar)
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        If Not lstxvar.Visible Then Exit Sub
        Call allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        If Not lstxvar.Visible Then Exit Sub
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        If Not lstxvar.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Dropping on the risk-factor list inserts at the row under the pointer through the shared
    ''' table-list routine, then marks this list as current.
    ''' </summary>
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        If Not lstxvar.Visible Then Exit Sub
        MainFrame.curLstObj = lstxvar
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim lstItem As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstxvar, lstItem)
        If lblxvar.Font.Bold = False Then
            Call unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        If Not lstxvar.Visible Then Exit Sub
        Call unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    ''' <summary>
    ''' The adjusting-variable list repeats the risk-factor handlers exactly, with its own label and
    ''' control.
    ''' </summary>
    Private Sub lstcovf_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        If Not lstcovf.Visible Then Exit Sub
        MainFrame.curLstObj = lstcovf
        If lblcovf.Font.Bold = False Then
            Call unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstcovf)
    End Sub
    Private Sub lstcovf_dClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        If Not lstcovf.Visible Then Exit Sub
        Call allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstcovf_drag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        If Not lstcovf.Visible Then Exit Sub
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        If Not lstcovf.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        If Not lstcovf.Visible Then Exit Sub
        MainFrame.curLstObj = lstcovf
        Dim p As Point = lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim lstItem As ListViewItem = lstcovf.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstcovf, lstItem)
        If lblcovf.Font.Bold = False Then
            Call unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        If Not lstcovf.Visible Then Exit Sub
        Call unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Fills the column variable from the row of MainFrame.varvw being dragged: subitem 2 is the
    ''' name, 3 its label, and 4 a value that must be non-empty and not "0".
    ''' </summary>
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim n As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim avn As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If avn = "" Or avn = "0" Then Exit Sub
        ' The label is appended only when it differs from the name ignoring case. For example,
        ' "age" with label "Age in years" gives "age: Age in years", which getStrTbVset later cuts
        ' back to "age". "age" with label "AGE" stays "age".
        If n > "" And StrComp(t, n, CompareMethod.Text) <> 0 Then t = t & ": " & n
        cbxcolvar.Text = t
        If lblcolvar.Font.Bold = False Then
            Call unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            ' The current-object update sits inside the bold check, so it is skipped when the
            ' label is already bold.
            MainFrame.curLstObj = cbxcolvar
        End If
    End Sub

    ''' <summary>
    ''' Refills the choices on each focus, so the list reflects variables added since the table was
    ''' loaded.
    ''' </summary>
    Private Sub cbxcolvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        Call unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
        allsubs.addVar2Cbx(cbxcolvar, 2, True)
    End Sub
    Private Sub cbxtimevar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxtimevar.DragEnter
        If Not cbxtimevar.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Time-variable drops reject only an empty value in subitem 4, unlike the stratifier and
    ''' column drops, which also reject "0".
    ''' </summary>
    Private Sub cbxtimevar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxtimevar.DragDrop
        If Not cbxtimevar.Visible Then Exit Sub
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim n As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim avn As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If avn = "" Then Exit Sub
        If n > "" And StrComp(t, n, CompareMethod.Text) <> 0 Then t = t & ": " & n
        cbxtimevar.Text = t
        If lbltimevar.Font.Bold = False Then
            Call unboldlabel()
            lbltimevar.Font = New Font(lbltimevar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxtimevar
        End If
    End Sub

    Private Sub cbxtimevar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxtimevar.GotFocus
        If Not cbxtimevar.Visible Then Exit Sub
        Call unboldlabel()
        lbltimevar.Font = New Font(lbltimevar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxtimevar
        allsubs.addVar2Cbx(cbxtimevar, 2, True)
    End Sub

    ''' <summary>
    ''' A time variable and a start/stop pair exclude each other: typing a time variable clears and
    ''' disables start and stop, and clearing it enables them again.
    ''' </summary>
    Private Sub cbxtimevar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxtimevar.TextChanged
        If Not cbxtimevar.Visible Then Exit Sub
        If cbxtimevar.Text.Trim > "" Then
            cbxstart.Text = ""
            cbxstop.Text = ""
            cbxstart.Enabled = False
            cbxstop.Enabled = False
            lblstart.Enabled = False
            lblstop.Enabled = False
        Else
            cbxstart.Enabled = True
            cbxstop.Enabled = True
            lblstart.Enabled = True
            lblstop.Enabled = True
        End If
    End Sub

    Private Sub cbxstart_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxstart.DragEnter
        If Not cbxstart.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Start and stop drops set their own text and current object but do not change the label
    ''' weights.
    ''' </summary>
    Private Sub cbxstart_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxstart.DragDrop
        If Not cbxstart.Visible Then Exit Sub
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim n As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim avn As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If avn = "" Then Exit Sub
        If n > "" And StrComp(t, n, CompareMethod.Text) <> 0 Then t = t & ": " & n
        cbxstart.Text = t
        MainFrame.curLstObj = cbxstart
    End Sub

    Private Sub cbxstart_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxstart.GotFocus
        If Not cbxstart.Visible Then Exit Sub
        Call unboldlabel()
        MainFrame.curLstObj = cbxstart
        lblstart.Font = New Font(lblstart.Font, FontStyle.Bold)
        allsubs.addVar2Cbx(cbxstart, 2, True)
    End Sub
    Private Sub cbxstop_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxstop.DragEnter
        If Not cbxstop.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxstop_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxstop.DragDrop
        If Not cbxstop.Visible Then Exit Sub
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim n As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim avn As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If avn = "" Then Exit Sub
        If n > "" And StrComp(t, n, CompareMethod.Text) <> 0 Then t = t & ": " & n
        cbxstop.Text = t
        MainFrame.curLstObj = cbxstop
    End Sub

    Private Sub cbxstop_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxstop.GotFocus
        If Not cbxstop.Visible Then Exit Sub
        Call unboldlabel()
        MainFrame.curLstObj = cbxstop
        lblstop.Font = New Font(lblstop.Font, FontStyle.Bold)
        allsubs.addVar2Cbx(cbxstop, 2, True)
    End Sub


    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        If Not cbxbyvar.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' The stratifier drop follows the column-variable rules, including rejecting "0" in subitem 4.
    ''' </summary>
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If Not cbxbyvar.Visible Then Exit Sub
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim n As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim avn As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If avn = "" Or avn = "0" Then Exit Sub
        If n > "" And StrComp(t, n, CompareMethod.Text) <> 0 Then t = t & ": " & n
        cbxbyvar.Text = t
        If lblbyvar.Font.Bold = False Then
            Call unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        If Not cbxbyvar.Visible Then Exit Sub
        Call unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    Private Sub cbxcolprn_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        Call unboldlabel()
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolprn
    End Sub

    Private Sub cbxdec_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        Call unboldlabel()
        lbldec.Font = New Font(lbldec.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbldec
    End Sub

    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        If Not cbxgeesubj.Visible Then Exit Sub
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' The GEE subject drop does not read subitem 4, so any variable view row can be dropped here.
    ''' </summary>
    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        If Not cbxgeesubj.Visible Then Exit Sub
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim n As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If n > "" And StrComp(t, n, CompareMethod.Text) <> 0 Then t = t & ": " & n
        cbxgeesubj.Text = t
        If lblgeesubj.Font.Bold = False Then
            Call unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub

    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        If Not cbxgeesubj.Visible Then Exit Sub
        Call unboldlabel()
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
        allsubs.addVar2Cbx(cbxgeesubj, 2, True)
    End Sub
    ''' <summary>
    ''' Choosing a subject selects the first GEE type, and clearing the subject clears the type, so
    ''' a type is never saved without a subject. Setting a subject from import or a drop also
    ''' triggers this.
    ''' </summary>
    Private Sub cbxgeesubj_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.TextChanged
        If Not cbxgeesubj.Visible Then Exit Sub
        If cbxgeesubj.Text.Trim > "" Then cbxgeetype.Text = cbxgeetype.Items(0).ToString Else cbxgeetype.Text = ""
    End Sub
    Private Sub cbxgeetype_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        If Not cbxgeetype.Visible Then Exit Sub
        Call unboldlabel()
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub


    ''' <summary>
    ''' Validates first, so strtbvset is rebuilt only from a consistent set of variables before
    ''' saveTable stores it under the trimmed title.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Not chkVariablesEntry() Then Exit Sub
        getStrTbVset()
        Call allsubs.saveTable(txttitle.Text.Trim)
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        Call allsubs.refreshForm(Me)
    End Sub
    ''' <summary>
    ''' Rejects a table that uses one variable in two roles and reports the first clash found. Each
    ''' role is packed as "*a*b*", so "*age*" does not match inside "*agegroup*". Only visible,
    ''' non-empty controls take part.
    ''' </summary>
    Public Function chkVariablesEntry() As Boolean
        ' Only an exactly empty title is replaced; a title of spaces passes unchanged here.
        If txttitle.Text = "" Then txttitle.Text = "Analysis"
        Dim yvarstr As String = ""
        If lstyvar.Visible And lstyvar.Items.Count > 0 Then
            yvarstr = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*"
        End If
        Dim xvarstr As String = ""
        If lstxvar.Visible And lstxvar.Items.Count > 0 Then
            xvarstr = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        End If
        Dim cvarstr As String = ""
        If lstcovf.Visible And lstcovf.Items.Count > 0 Then
            cvarstr = cvarstr & "*" & allsubs.joinListViewVarName(lstcovf, 1, "*") & "*"
        End If
        Dim byvarstr As String = ""
        ' The stratifier is checked against the adjusting, risk-factor and outcome lists, in that
        ' order.
        If cbxbyvar.Visible And cbxbyvar.Text.Trim > "" Then
            byvarstr = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            If InStr(1, cvarstr, byvarstr, CompareMethod.Text) > 0 Then
                MsgBox(byvarstr & " repeated use!")
                Return False
            ElseIf InStr(1, xvarstr, byvarstr, CompareMethod.Text) > 0 Then
                MsgBox(byvarstr & " repeated use!")
                Return False
            ElseIf InStr(1, yvarstr, byvarstr, CompareMethod.Text) > 0 Then
                MsgBox(byvarstr & " repeated use!")
                Return False
            End If
        End If
        Dim oneCvar As String = ""
        If lstyvar.Visible Then
            ' Each outcome is checked against the risk factors and adjusting variables, using the
            ' name in column 1 of each row.
            For i = 0 To lstyvar.Items.Count - 1
                oneCvar = "*" & lstyvar.Items(i).SubItems(1).Text.Trim & "*"
                If InStr(1, xvarstr, oneCvar, CompareMethod.Text) > 0 Then
                    MsgBox(oneCvar & " repeated use!")
                    Return False
                ElseIf InStr(1, cvarstr, oneCvar, CompareMethod.Text) > 0 Then
                    MsgBox(oneCvar & " repeated use!")
                    Return False
                End If
            Next
        End If
        If lstxvar.Visible Then
            ' Finally, each risk factor is checked against the adjusting variables, which covers
            ' every pair of roles.
            For i = 0 To lstxvar.Items.Count - 1
                oneCvar = "*" & lstxvar.Items(i).SubItems(1).Text.Trim & "*"
                If InStr(1, cvarstr, oneCvar, CompareMethod.Text) > 0 Then
                    MsgBox(oneCvar & " repeated use!")
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs the same steps as save and generates code only if saveTable returns True, so a failed
    ''' save never starts a run.
    ''' </summary>
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ''apply and then create the table
        If Not chkVariablesEntry() Then Exit Sub
        getStrTbVset()
        If allsubs.saveTable(txttitle.Text.Trim) Then
            ' The flag is set before wrtCode4theTable is called, which then runs on a0 with
            ' RwrtNrun at 1.
            a0.RwrtNrun = 1
            MainFrame.wrtCode4theTable()
        End If
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Right-click on the population combo and double-click on its label both open the
    ''' selection-condition editor for that combo.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub
    ''' <summary>
    ''' Keeps the public cox field in step, then lets chkcoxph enable or disable the time, start and
    ''' stop inputs and the GEE inputs to match the box.
    ''' </summary>
    Private Sub chkcox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcox.CheckedChanged
        cox = chkcox.Checked
        allsubs.chkcoxph(chkcox, lbltimevar, cbxtimevar, lblstart, cbxstart, lblstop, cbxstop, lblgee, lblgeesubj, cbxgeesubj, lblgeetype, cbxgeetype, lstyvar)
    End Sub
#End Region
End Class
