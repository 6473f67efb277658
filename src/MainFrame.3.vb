' Routes the main window's menu commands and tree navigation to actions, forms and file views.
' act2menuItemName decodes a menu item name either into a prefix-selected action or into a table
' index plus a form name. Selecting a node in trvw rebuilds the right-hand pane. Root 0 shows the
' project group, root 1's children show variable lists or data-management forms, later roots
' recall table forms, and other children show files from the work path. A right click builds a
' context menu keyed on the same node positions and on whether SAS runs locally or remotely. The
' fields curNode, curNodeChild, varshow and openBlank carry the current position, the
' variable-view mode and the loaded state between these handlers, and formload switches between
' the blank start page and the project layout.
Imports System.IO
Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Names need at least two underscore-separated parts. When the second part is not a number,
    ''' the first two characters choose a handler group and the text from the fourth character on is
    ''' the action, so "U1_updateData" gives prefix U1 and action updateData. When the second part
    ''' is a number, it is a table index followed by a form name.
    ''' </summary>
    Public Sub act2menuItemName(ByVal itemName As String)
        Dim nameParts() As String = Split(itemName, "_")
        If UBound(nameParts) < 1 Then
            Exit Sub
        End If
        ' From here on, any runtime error skips to the next statement, so an action name that
        ' CallByName cannot resolve, or a form that fails to create, gives no message.
        On Error Resume Next
        Dim theName As String = "" : Dim theform As Object = Nothing
        If Not IsNumeric(nameParts(1)) Then
            Dim prefix As String = Mid(itemName.ToUpper.Trim, 1, 2)
            theName = Mid(itemName.Trim, 4)
            Select Case prefix
                Case "U0"
                    ' U0 actions are public methods of this form invoked by name, so renaming such
                    ' a method silently breaks every menu item that names it.
                    Call CallByName(Me, theName, CallType.Method)
                Case "U1"
                    Select Case theName
                        Case "updateData"
                            ' Unsaved project changes are saved first, before the dialog is shown
                            ' and told to update data only.
                            If iniChanged() Then
                                saveProject(0)
                            End If
                            a1_newproject.Show()
                            a1_newproject.Focus()
                            a1_newproject.updatedataonly()
                        Case Else
                            ' Every other U1 action, and every U2 action, is a method of varvw
                            ' called by name.
                            Call CallByName(varvw, theName, CallType.Method)
                    End Select
                Case "U2"
                    Call CallByName(varvw, theName, CallType.Method)
                Case "U5"
                    ' For U5 the action text is a form class name; ObjectFinder builds the
                    ' instance, which is then shown late-bound through Object.
                    theform = ObjectFinder.CreateForm(theName)
                    theform.show()
                    theform.focus()
                Case "U6"
                    Select Case theName
                        Case "tutorial"
                            webshow.Show()
                            webshow.Focus()
                            webshow.WebBrowser1.Navigate(a0.tutorialPath)
                        Case "manual"
                            webshow.Show()
                            webshow.Focus()
                            webshow.WebBrowser1.Navigate(a0.manualPath)
                        Case "website"
                            Process.Start(a0.website)
                    End Select

                Case "U7"
                    Select Case theName
                        Case "update"
                            a0.updateEmpower()
                        Case "about"
                            aboutme.ShowDialog()
                    End Select

                Case "UX"
                    Select Case theName

                        Case "winscp425"
                            ' Both tools start from a fixed subfolder of the user's
                            ' application-data folder, minimized with focus; Shell returns without
                            ' waiting for them.
                            Call Shell(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\winscp425.exe", AppWinStyle.MinimizedFocus)
                        Case "putty"
                            Call Shell(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\putty.exe", AppWinStyle.MinimizedFocus)
                        Case "setcon"
                            Call a2_serverSetting.Show()
                            a2_serverSetting.Focus()
                        Case "uploadsas"
                            uploadsas()
                        Case "downloadrst"
                            downloadrst()
                    End Select

            End Select
        Else
            ' Items whose first part is X are ignored even though they carry an index.
            If nameParts(0).ToUpper.Trim = "X" Then Exit Sub
            Dim theIndex As Integer = CInt(nameParts(1))
            ' InStr finds the underscore before the third part and +1 skips it, so the form name
            ' is everything from the third part on; "T_3_Form_A" gives index 3 and name Form_A.
            theName = Trim(Mid(itemName, InStr(itemName, "_" + nameParts(2)) + 1))
            theform = ObjectFinder.CreateForm(theName)
            Call openTableByIndex(theIndex, theform)
        End If
    End Sub
    ''' <summary>
    ''' Uploads and runs the .sas file named by the selected node's text up to its first dot. Under
    ''' root 1, only children from index 2 on qualify, and they go to the datastep folder. Under
    ''' later roots, only the first child qualifies, and it goes to a folder named after the file.
    ''' </summary>
    Public Sub uploadsas()
        If trvw.SelectedNode.Parent Is Nothing Then Exit Sub
        Dim sasnm As String = Split(trvw.SelectedNode.Text.Trim, ".")(0)
        Dim targetfolder As String = ""
        If trvw.SelectedNode.Parent.Index = 1 Then
            If trvw.SelectedNode.Index > 1 Then
                targetfolder = a0.wkpath + "\datastep"
            Else : Exit Sub
            End If
        ElseIf trvw.SelectedNode.Parent.Index > 1 Then
            If trvw.SelectedNode.Index = 0 Then
                targetfolder = a0.wkpath + "\" + sasnm
            Else : Exit Sub
            End If
        End If
        Call sftpupload_N_run(sasnm + ".sas", targetfolder, "")
    End Sub
    ''' <summary>
    ''' Fetches every remote file starting with the node's base name, so node "model1.sas" fetches
    ''' "model1*.*". The second child of root 1 fetches only the project's _datadst.htm page, and it
    ''' and the first child of root 1 store into the work path itself.
    ''' </summary>
    Public Sub downloadrst()
        If trvw.SelectedNode.Parent Is Nothing Then Exit Sub
        Dim pindex As Integer = trvw.SelectedNode.Parent.Index
        Dim sasnm As String = Split(trvw.SelectedNode.Text.Trim, ".")(0)
        Dim targetfn As String = sasnm + "*.*"
        If pindex = 1 And trvw.SelectedNode.Index = 1 Then targetfn = a0.projname + "_datadst.htm"
        Dim localfolder As String = ""
        If trvw.SelectedNode.Parent.Index = 1 Then
            If trvw.SelectedNode.Index > 1 Then
                localfolder = a0.wkpath + "\datastep"
            Else : localfolder = a0.wkpath
            End If
        ElseIf trvw.SelectedNode.Parent.Index > 1 Then
            If trvw.SelectedNode.Index = 0 Then
                localfolder = a0.wkpath + "\" + sasnm
            Else : Exit Sub
            End If
        End If
        ' The parent root index is passed along with the file pattern and the local destination
        ' chosen above.
        Call sftpdownload(targetfn, pindex, localfolder, "")
    End Sub


    ''' <summary>
    ''' The close is always cancelled here and handed to a0.Close, so the window goes away only
    ''' through that call. A loaded project with changes prompts Yes/No/Cancel: Cancel returns
    ''' before a0.Close, and No closes without saving.
    ''' </summary>
    Private Sub MainFrame_closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        If Not openBlank And iniChanged() Then
            Dim sv As MsgBoxResult = MsgBox("Do you want to save the project?", MsgBoxStyle.YesNoCancel)
            If sv = MsgBoxResult.Yes Then saveProject(0)
            If sv = MsgBoxResult.Cancel Then Exit Sub
        End If
        a0.Close()
    End Sub

    ''' <summary>
    ''' curNode gets the root index and curNodeChild the child index, or -1 on a root; menuVariable
    ''' is enabled only within root 1.
    ''' </summary>
    Private Sub trvw_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvw.AfterSelect
        If e.Node Is Nothing Then Exit Sub
        If e.Node.Parent Is Nothing Then
            curNode = e.Node.Index
            curNodeChild = -1
        Else
            curNode = e.Node.Parent.Index
            curNodeChild = e.Node.Index
        End If
        If curNode = 1 Then
            menuVariable.Enabled = True
        Else : menuVariable.Enabled = False
        End If
        On Error Resume Next
        Dim nd As TreeNode = e.Node
        If nd Is Nothing Then Exit Sub
        If nd.Parent Is Nothing Then
            Select Case nd.Index
                Case 0 : nodeProjectSelected() : varshow = 0
                ' Root 1 has no view of its own; selection moves to its second child (all
                ' variables), which raises AfterSelect again.
                Case 1 : trvw.SelectedNode = trvw.Nodes(1).Nodes(1)
                Case Else
                    ' Roots from index 2 hold tables numbered from 1, so root 2 recalls table 1.
                    Dim tbnumber As Integer = nd.Index - 1
                    Call recallTableForm(tbnumber)
                    varshow = 0
            End Select
        Else
            Dim pnd As TreeNode = nd.Parent
            Select Case pnd.Index
                Case 1
                    ' Child 0 shows selected variables only and child 1 shows all variables; the
                    ' integer arguments convert to True and False.
                    If nd.Index = 0 Then
                        nodeVariablesSelected(1)
                    End If
                    If nd.Index = 1 Then
                        nodeVariablesSelected(0)
                    End If
                    If nd.Index >= 2 Then
                        ' Children from index 2 are data-management outputs, numbered from 1 like
                        ' tables.
                        Dim tbnumber As Integer = nd.Index - 1
                        Call recallDtmgForm(tbnumber)
                        varshow = 0
                    End If
                Case Else
                    ' Any other child is a file in the work-path folder named by fname2name of its
                    ' text. The first child is read as plain text into txtview, and later children
                    ' are navigated in the wb browser.
                    Me.SplitContainer1.Panel2.Controls.Clear()
                    Dim f0 As Object = fname2name(nd.Text).trim
                    Dim filetoview As String = a0.wkpath + "\" & f0 & "\" & nd.Text
                    If nd.Index = 0 Then
                        Me.SplitContainer1.Panel2.Controls.Add(Me.txtview)
                        Me.txtview.Dock = DockStyle.Fill
                        If File.Exists(filetoview) Then
                            Dim srdr As StreamReader = New StreamReader(filetoview)
                            Me.txtview.Text = srdr.ReadToEnd()
                            srdr.Close()
                        Else : Me.txtview.Text = "File not found"
                        End If
                    Else
                        Me.SplitContainer1.Panel2.Controls.Add(Me.wb)
                        Me.wb.Dock = DockStyle.Fill
                        If File.Exists(filetoview) Then
                            Me.wb.Navigate(filetoview)
                        Else : MsgBox("File not found")
                        End If
                    End If
                    statusMessage.Text = filetoview
                    varshow = 0
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Holds the last context menu built, so it can be disposed when the next right click builds a
    ''' new one.
    ''' </summary>
    Private trvwMenu As ContextMenuStrip = Nothing

    ''' <summary>
    ''' Every click, left or right, selects the node and updates curNode; on a root, curNodeChild
    ''' keeps its previous value. Only a right click goes on to build a menu.
    ''' </summary>
    Private Sub trvw_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvw.NodeMouseClick
        trvw.SelectedNode = e.Node
        If e.Node.Parent Is Nothing Then
            curNode = e.Node.Index
        Else
            curNode = e.Node.Parent.Index
            curNodeChild = e.Node.Index
        End If

        If Not e.Button = System.Windows.Forms.MouseButtons.Right Then Exit Sub
        If trvwMenu IsNot Nothing Then trvwMenu.Dispose()
        Dim s As New ContextMenuStrip : Dim sufix As String = ""
        trvwMenu = s
        If e.Node.Parent Is Nothing Then
            If e.Node.Index = 0 Then
                s.Items.Add("View " + a0.projname + ".htm", Nothing, AddressOf viewProjectHTM)
                s.Items.Add("Clean project directory", Nothing, AddressOf cleanProject)
                s.Items.Add("Pack project to: " + a0.projname + ".zip", Nothing, AddressOf zipProject)
            ElseIf e.Node.Index > 1 Then
                sufix = " Table/Graph"
                Dim tnum As Integer = e.Node.Index - 1
                ' Field 2 of the table's Chr(0)-separated title record is its type code. Codes 8,
                ' 10 and 11 label the entries Graph, others Table/Graph, and the string is
                ' compared with numbers through VB's implicit conversion.
                Dim ttype As String = Split(a0.strtbtitle(tnum), Chr(0))(2)
                If (ttype = 8 Or _
                    ttype = 10 Or _
                    ttype = 11) Then sufix = " Graph"
                s.Items.Add("Write SAS code for the" + sufix, Nothing, AddressOf wrtCode4theTable0)
                s.Items.Add("Delete the" + sufix, Nothing, AddressOf deleteSelectedTable)
                s.Items.Add("Move up the" + sufix, Nothing, AddressOf moveUpSelectedTable)
            End If
        ElseIf e.Node.Parent.Index = 1 Then
            If e.Node.Index = 1 Then
                Dim rfn As String = a0.wkpath + "\" + a0.projname + "_datadst.htm"
                Dim tsasfn As String = a0.wkpath + "\" + a0.projname + "_datadst.sas"
                If File.Exists(rfn) Then
                    s.Items.Add("View " + a0.projname + "_datadst.htm", Nothing, AddressOf viewDataDstHTM)
                    s.Items.Add("Update " + a0.projname + "_datadst.htm", Nothing, AddressOf createDatadstHTM)
                Else : s.Items.Add("Create " + a0.projname + "_datadst.htm", Nothing, AddressOf createDatadstHTM)
                End If
                ' For remote runs, a download is offered when the page is missing or was written
                ' before the current .sas file.
                If a0.rununixsas Then
                    If Not File.Exists(rfn) Then
                        If File.Exists(a0.wkpath + "\" + a0.projname + "_datadst.sas") Then
                            s.Items.Add("Download " + a0.projname + "_datadst.htm", Nothing, AddressOf downloadrst)
                        End If
                    Else
                        If File.Exists(a0.wkpath + "\" + a0.projname + "_datadst.sas") Then
                            If File.GetLastWriteTime(rfn) < File.GetLastWriteTime(tsasfn) Then
                                s.Items.Add("Download " + a0.projname + "_datadst.htm", Nothing, AddressOf downloadrst)
                            End If
                        End If
                    End If
                End If
            ElseIf e.Node.Index >= 2 Then
                Dim prj As String = e.Node.Text.ToString.Trim, sasnm As String = ""
                ' Each file in the datastep folder named as the node text plus an extension
                ' becomes an entry that opens that output.
                For Each fn As String In Directory.GetFiles(a0.wkpath + "\" + "datastep", prj + ".*")
                    sasnm = fname2fname(fn)
                    s.Items.Add(sasnm, Nothing, AddressOf viewdatastepOutputFile)
                Next
                s.Items.Add(New System.Windows.Forms.ToolStripSeparator)
                ' Local SAS runs offer Run and Check output; otherwise upload and download entries
                ' appear without the rununixsas test used for code files below.
                If a0.runpcsas Then
                    s.Items.Add("Run SAS", Nothing, AddressOf runDtmgCode)
                    s.Items.Add("Check output", Nothing, AddressOf chkSASoutput)
                Else
                    s.Items.Add("Upload and Run SAS", Nothing, AddressOf uploadsas)
                    s.Items.Add("Download SAS output", Nothing, AddressOf downloadrst)
                End If
                s.Items.Add("Delete this output", Nothing, AddressOf deleteSelectedDtmg)
            End If
        ElseIf e.Node.Parent.Index > 1 Then
            Dim sasfp As String = e.Node.Text.ToString.Trim
            Dim fpsub As String = fname2name(sasfp)
            Dim fp As String = a0.wkpath + "\" + fpsub + "\" + e.Node.Text.ToString.Trim
            If e.Node.Index = 0 Then
                If a0.runpcsas Then
                    ' A code file with no sibling after it has no outputs listed yet, so Run and
                    ' Check output are offered; otherwise only Re-run is.
                    If e.Node.NextNode Is Nothing Then
                        s.Items.Add("Run SAS", Nothing, AddressOf runCode)
                        s.Items.Add("Check output", Nothing, AddressOf chkSASoutput)
                    Else
                        s.Items.Add("Re-run SAS", Nothing, AddressOf runCode)
                    End If
                    ' The log path is fname2pname of the code file path plus .log, and View Log
                    ' appears only if that file exists.
                    Dim logfn As Object = fname2pname(fp) & ".log"
                    If File.Exists(logfn) Then s.Items.Add("View Log", Nothing, AddressOf viewCodeLog)
                ElseIf a0.rununixsas Then
                    s.Items.Add("Upload and Run SAS", Nothing, AddressOf uploadsas)
                    s.Items.Add("Download SAS output", Nothing, AddressOf downloadrst)
                End If
                s.Items.Add("Delete", Nothing, AddressOf deleteCode)
            Else
                Dim outputFile As String = "", fnameext As String = "", vfn As String = ""
                ' Lists each file in the node's folder whose name starts with the folder name,
                ' skipping .sas and .R sources and the file this node itself shows; the path
                ' comparison with fp ignores case.
                For Each fn As String In Directory.GetFiles(a0.wkpath + "\" + fpsub, fpsub + "*.*")
                    outputFile = fname2name(fn)
                    fnameext = fname2extension(fn).ToString.ToUpper
                    vfn = outputFile + "." + fnameext.ToLower
                    If fnameext = "SAS" Or fnameext = "R" Or StrComp(fn, fp, CompareMethod.Text) = 0 Then
                    Else
                        s.Items.Add(vfn, Nothing, AddressOf viewOutputFile)
                    End If
                Next
            End If
        End If
        ' The menu opens at the mouse position, not at the node.
        s.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub

    Private Sub expandAll_trvw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles expandAll_trvw.Click
        ' The button caption records the state, so the toggle relies on the text reading Expand
        ' All, with case ignored.
        If (StrComp(expandAll_trvw.Text, "Expand All", CompareMethod.Text) = 0) Then
            trvw.ExpandAll()
            expandAll_trvw.Text = "Collapse All"
        Else : trvw.CollapseAll()
            expandAll_trvw.Text = "Expand All"
        End If
    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Keeps the toggle button as wide as the tree pane.
        expandAll_trvw.Width = SplitContainer1.SplitterDistance
    End Sub

    Public Sub recallTableForm(ByVal theTableNumber As Integer)
        On Error Resume Next
        ' Field 2 of the title record is the module code and the first word of field 3 is the form
        ' class to create; errors such as a missing field are skipped.
        Dim tn() As String = Split(a0.strtbtitle(theTableNumber), Chr(0))
        Dim mcode As String = Trim(tn(2))
        If Not IsNumeric(mcode) Then Exit Sub
        Dim n As Integer = 0
        ' Codes above 500 share module 500 and carry a sub-number, as in openTableByIndex; so do
        ' codes 401-499 with module 400. For example, 503 opens module 500 with n = 3.
        If CDbl(mcode) > 500 Then
            n = CInt(CDbl(mcode) - 500)
            mcode = CStr(500)
        ElseIf CDbl(mcode) > 400 And CDbl(mcode) < 500 Then
            n = CInt(CDbl(mcode) - 400)
            mcode = CStr(400)
        End If
        Dim theform As Object = ObjectFinder.CreateForm(Split(Trim(tn(3)), " ")(0))
        Call openTableForm(theTableNumber, CInt(mcode), n, theform)
    End Sub

    Public Sub recallDtmgForm(ByVal theDtmgNumber As Integer)
        On Error Resume Next
        ' Data-management records keep the run id in field 0 and the stats module id in field 2.
        ' Both must be numeric, and the run id becomes openTableForm's sub-number.
        Dim tn() As String = Split(a0.strtdtitle(theDtmgNumber), Chr(0)), statsmodid As String = Trim(tn(2)), rundid As String = Trim(tn(0))
        If Not IsNumeric(statsmodid) Or Not IsNumeric(rundid) Then Exit Sub
        Dim theform As Object = ObjectFinder.CreateForm(Split(Trim(tn(3)), " ")(0))
        Call openTableForm(theDtmgNumber, CInt(statsmodid), CInt(rundid), theform)
    End Sub
    ''' <summary>
    ''' Rebuilds the right pane as SplitContainer2 with the project group in its left panel, sized
    ''' to the group width plus 10 pixels, and shows the project description in the status bar.
    ''' </summary>
    Public Sub nodeProjectSelected()
        On Error Resume Next
        Me.SplitContainer1.Panel2.Controls.Clear()
        Me.SplitContainer2.Panel1.Controls.Clear()
        Me.SplitContainer2.Panel2.Controls.Clear()
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.project_grp)
        project_grp.Visible = True
        lblsaved.Visible = False
        Me.SplitContainer2.SplitterDistance = Me.project_grp.Width + 10
        statusMessage.Text = txtprojdesp.Text
    End Sub
    ''' <summary>
    ''' varshow records the current right-pane view: 0 for anything else, 1 for selected variables,
    ''' 2 for all variables.
    ''' </summary>
    Public Sub nodeVariablesSelected(ByVal showSelectedOnly As Boolean)
        On Error Resume Next
        If showSelectedOnly Then
            ' With no selected rows, selection moves to the all-variables node instead, which
            ' re-enters through AfterSelect with False.
            If varvw.sltrows <= 0 Then
                trvw.SelectedNode = trvw.Nodes(1).Nodes(1)
                Exit Sub
            End If
        End If
        ' The full list is already on screen when varshow is 2, so it is not rebuilt; the
        ' selected-only view has no such check.
        If Not showSelectedOnly And varshow = 2 Then Exit Sub
        Me.SplitContainer1.Panel2.Controls.Clear()
        Me.SplitContainer2.Panel1.Controls.Clear()
        Me.SplitContainer2.Panel2.Controls.Clear()
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer2.Panel1.Controls.Add(varvw)
        Me.SplitContainer2.Panel2.Controls.Add(dstvw)
        view_list.Hide()
        Me.varvw.Columns(0).Width = 40
        Me.varvw.Columns(1).Width = 40
        If showSelectedOnly Then
            varvw.showSltVars()
            varshow = 1
        Else
            varvw.unHideAllVars()
            varshow = 2
        End If
        dstvw.showAllVarDist()
        ' The variable list and the distribution list split the pane evenly.
        SplitContainer2.SplitterDistance = Int(SplitContainer2.Width / 2)
        Dim msg As String = "Dataset: " + txtssdpath.Text + "\" + txtssdname.Text + ".sas7bdat" + _
                            "   #Obs:" + CStr(a0.nobs) + ", #Variables:" + CStr(a0.nv)
        ' When nnv exceeds nv, the difference is reported as new variables; nv 20 and nnv 23
        ' append "#New variables:3".
        If (a0.nnv > a0.nv) Then msg = msg + "  #New variables:" + CStr(a0.nnv - a0.nv)
        statusMessage.Text = msg
        ' Deselecting removes the entry from SelectedIndices, so the loop runs backwards to keep
        ' the remaining positions valid.
        For i As Integer = varvw.SelectedIndices.Count - 1 To 0 Step -1
            varvw.Items(varvw.SelectedIndices(i)).Selected = False
        Next
    End Sub

    ''' <summary>
    ''' loadIndicator 0 puts the window in the blank state with a start page, and 1 lays out a
    ''' loaded project; other values do nothing. openBlank tells each branch which layout is
    ''' currently on screen.
    ''' </summary>
    Public Sub formload(ByVal loadIndicator As Integer)
        On Error Resume Next
        If (loadIndicator = 0) Then
            ' The layout is torn down only when leaving a loaded project: the tree is hidden, the
            ' left pane collapses to zero, menus 1 to 4 are disabled and a0.page0 is shown in wb.
            If Not openBlank Then
                Me.SplitContainer1.Visible = True
                Me.SplitContainer2.Visible = False
                Me.trvw.Visible = False
                Me.txtview.Visible = False
                Me.expandAll_trvw.Visible = False
                Me.SplitContainer1.SplitterDistance = 0
                For i As Integer = 1 To 4
                    Me.menuObj(i).Enabled = False
                Next
                Me.SplitContainer1.Panel2.Controls.Add(Me.wb)
                Me.wb.Dock = DockStyle.Fill
                Me.wb.Navigate(a0.page0)
            End If
            openBlank = True
            varshow = 0
            ' Entries from index 2 of the first menu are usable only with a project loaded, while
            ' the first two stay enabled.
            For i As Integer = 2 To Me.menuObj(0).DropDownItems.Count - 1
                Me.menuObj(0).DropDownItems(i).Enabled = False
            Next
        ElseIf loadIndicator = 1 Then
            ' Reloading over an open project only empties the two lists. Coming from blank
            ' restores SplitContainer2, removes the start page and gives the tree pane and toggle
            ' button 150 pixels.
            If Not openBlank Then
                Me.varvw.Items.Clear()
                Me.dstvw.Items.Clear()
            Else
                Me.SplitContainer2.Visible = True
                Me.SplitContainer1.Panel2.Controls.Remove(Me.wb)
                Me.expandAll_trvw.Visible = True
                expandAll_trvw.Width = 150
                Me.SplitContainer1.SplitterDistance = 150
            End If
            For i As Integer = 1 To 4
                Me.menuObj(i).Enabled = True
            Next
            For i As Integer = 2 To Me.menuObj(0).DropDownItems.Count - 1
                Me.menuObj(0).DropDownItems(i).Enabled = True
            Next
            ' Data is fetched before openBlank is cleared and varshow is set to 2, the
            ' all-variables view.
            Call mainframe_getdata()
            openBlank = False
            varshow = 2
        End If
    End Sub

End Class
