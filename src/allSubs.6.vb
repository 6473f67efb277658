Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Partial Module allsubs
    ''' <summary>
    ''' Menu click handler that writes the clicked item's trimmed caption into column 4 of the first
    ''' selected row in MainFrame.curLstObj, so a row must be selected.
    ''' </summary>
    Private Sub changeTiesMethod(sender As System.Object, e As System.EventArgs)
        Dim mi As ToolStripMenuItem = sender
        MainFrame.curLstObj.SelectedItems(0).SubItems(4).Text = Trim(mi.Text)
    End Sub
    ''' <summary>
    ''' Makes two passes over the same clipboard tokens: the first builds a confirmation message,
    ''' the second adds rows that are not already in the list. A token that is a number is taken as
    ''' a variable ID, and any other token is looked up as a name.
    ''' </summary>
    Public Sub pasteAllLstItem1(lstidx As Integer)
        'copy all variables in clipboard to list
        On Error Resume Next
        Dim clipvars() As String
        Dim clipStr As String
        Dim varid As Integer
        Dim varlabel As String
        ' Splitting on single spaces yields empty tokens for doubled spaces; these are not
        ' numeric, resolve to -1 and are skipped.
        clipvars = Split(Clipboard.GetText(TextDataFormat.Text), " ")

        clipStr = ""
        For i = 0 To UBound(clipvars)
            If Not IsNumeric(clipvars(i)) Then
                varid = varname2varid(clipvars(i))
            Else
                varid = CInt(clipvars(i))
            End If
            If varid = -1 Then Continue For
            Dim sa As String() = Split(a0.vtxt(varid), vbNullChar)
            ' The label is field 4 of the record, falling back to the name in field 0 when it is
            ' blank.
            If sa(4).Trim = "" Then sa(4) = sa(0)
            If clipStr = "" Then
                clipStr = sa(4)
            Else
                clipStr = clipStr & ", " & sa(4)
            End If
        Next

        ' Answering No aborts before anything is added to the list.
        If MsgBox(clipStr, MsgBoxStyle.YesNo, "Do you want to add following variables?") = MsgBoxResult.No Then Exit Sub

        Dim selectedvars As String
        ' Wrapping the joined column-0 values in asterisks lets the search for "*5*" match only an
        ' exact entry, so a list holding "*15*" does not count as containing ID 5.
        selectedvars = "*" & joinListViewVarName(MainFrame.curLstObj, 0, "*") & "*"
        'find if lable is existing
        For i As Integer = 0 To UBound(clipvars)
            If Not IsNumeric(clipvars(i)) Then
                varid = varname2varid(clipvars(i))
            Else
                varid = CInt(clipvars(i))
            End If
            If varid = -1 Then Continue For
            'Existing in list?
            If InStr(selectedvars, "*" & varid & "*", CompareMethod.Text) > 0 Then Continue For
            Dim tmp() As String = Split(a0.vtxt(varid), vbNullChar)
            ' The row's columns are the ID, the name, the label, then the raw type field 1.
            Dim mitem As New ListViewItem(varid)
            mitem.SubItems.Add(tmp(0))
            If tmp(4).Trim = "" Then tmp(4) = tmp(0)
            mitem.SubItems.Add(tmp(4))
            mitem.SubItems.Add(tmp(1).ToString) 'show variables' types
            tmp(1) = tmp(1).Trim
            ' lstidx picks the trailing columns. With 1, type "2" gets Binomial/Logit and any
            ' other type gets Normal/Identity. With 2 the column is Breslow, with 3 it is "0", and
            ' any other value adds none.
            If lstidx = 1 Then
                If tmp(1) <> "2" Then
                    mitem.SubItems.Add("Normal") : mitem.SubItems.Add("Identity")
                Else
                    mitem.SubItems.Add("Binomial") : mitem.SubItems.Add("Logit")
                End If
            ElseIf lstidx = 2 Then
                mitem.SubItems.Add("Breslow")
            ElseIf lstidx = 3 Then
                mitem.SubItems.Add("0")
            End If
            MainFrame.curLstObj.Items.Add(mitem)
        Next
    End Sub
    ''' <summary>
    ''' Shows the vchg_yvar form with its top-right corner at the top-right of the primary screen's
    ''' working area.
    ''' </summary>
    Public Sub changeyfunction()

        vchg_yvar.Show()
        vchg_yvar.SetDesktopLocation(Screen.PrimaryScreen.WorkingArea.Width - vchg_yvar.Width, 0)
        vchg_yvar.Focus()

    End Sub
    ''' <summary>
    ''' Expects combo text of the form "name: label", as varname2cbxtext builds it, and keeps only
    ''' the part before the first colon.
    ''' </summary>
    Public Sub showCbx2ColumnTitle(ByRef theListview As Object, cbxtext As String, addColumnTxt As String)
        On Error Resume Next
        If Trim(cbxtext) = "" Then Exit Sub
        Dim varname As String = Trim(Split(cbxtext, ":")(0))
        Dim columns As String = ""
        Dim arr As String()
        ' The loop count is fixed from the starting column count, and each pass removes index 4.
        ' With 7 columns, three removals leave columns 0 to 3.
        For i = 4 To theListview.Columns.count - 1
            theListview.Columns.RemoveAt(4)
        Next
        ' Names whose first five characters are "_crit" or "_step" get fixed Included/Excluded
        ' columns instead of category columns.
        If StrComp(Mid(varname, 1, 5), "_crit", CompareMethod.Text) = 0 Or StrComp(Mid(varname, 1, 5), "_step", CompareMethod.Text) = 0 Then
            columns = "Included" & vbTab & "Excluded"
        Else
            Dim idx
            idx = varname2varid(varname)
            ' Category titles come from field 5, separated by tabs. If the name is unknown, the
            ' routine exits after the old columns have already been removed.
            If idx > 0 And idx <= a0.nnv Then
                columns = Split(a0.vtxt(idx), vbNullChar)(5)
            Else
                Exit Sub
            End If
        End If
        arr = Split(columns, vbTab)
        For k As Integer = 0 To UBound(arr)
            theListview.Columns.Add(arr(k), 60, HorizontalAlignment.Left)
        Next
        ' A string greater than "" means the trimmed text is non-empty, so the extra column is
        ' added only when text was given.
        If Trim(addColumnTxt) > "" Then
            theListview.Columns.Add(addColumnTxt, 60, HorizontalAlignment.Left)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the first five columns, then adds one column for each row of theVarList whose column 1
    ''' is non-blank, titled with that row's column 2.
    ''' </summary>
    Public Sub showVarList2ColumnTitle(ByRef theListview As Object, ByRef theVarList As Object, addColumnTxt As String)
        On Error Resume Next
        For j = 5 To theListview.Columns.count - 1
            theListview.Columns.RemoveAt(5)
        Next
        For j = 0 To theVarList.items.count - 1
            If theVarList.items(j).subitems(1).Text.Trim > "" Then
                theListview.columns.add(theVarList.items(j).subitems(2).Text, 60, HorizontalAlignment.Left)
            End If
        Next j
        If Trim(addColumnTxt) > "" Then
            theListview.Columns.Add(addColumnTxt, 60, HorizontalAlignment.Left)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds theListview from a space-separated name list, copying columns 1 to 4 of each
    ''' matching varvw row. Names with no match are dropped.
    ''' </summary>
    Public Sub varname2ListviewItem(ByVal varStr As String, ByRef theListview As Object)
        'This function is used to save espcially to *.e file, and the discarded *.r file
        On Error Resume Next
        Dim dum() As String
        Dim varname, varlabel, varuom, varinform As String
        Dim itm As ListViewItem

        theListview.items.clear()
        If Trim(varStr) = "" Then Exit Sub
        dum = Split(varStr, " ")
        For j = 0 To UBound(dum)
            itm = New ListViewItem
            Dim mvtp = matchVarName2VarvwIndex(dum(j))
            If mvtp >= 0 Then
                itm = MainFrame.varvw.Items.Item(mvtp)
                varname = itm.SubItems(1).Text
                varlabel = itm.SubItems(2).Text
                varuom = itm.SubItems(3).Text
                varinform = itm.SubItems(4).Text
                Dim tpitem As New ListViewItem(varname)
                With tpitem
                    .SubItems.Add(varlabel)
                    .SubItems.Add(varuom)
                    .SubItems.Add(varinform)
                End With
                theListview.items.add(tpitem)
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Compares case-insensitively and ignores surrounding spaces against column 2 of each varvw
    ''' row. It returns the first matching index, or -1 once the rows run out.
    ''' </summary>
    Public Function matchVarName2VarvwIndex(vname As String)
        On Error Resume Next
        Dim tmpbol As Boolean = False
        Dim i As Integer = 0, res = -1
        While tmpbol = False
            If vname.ToUpper.Trim = MainFrame.varvw.Items(i).SubItems(2).Text.ToUpper.Trim Then
                tmpbol = True
                res = i
            Else
                i += 1
                If Not i < MainFrame.varvw.Items.Count Then Exit While
            End If
        End While
        Return res
    End Function
    ''' <summary>
    ''' dist and link are indexed by j, the name's position in varStr, so the three strings must
    ''' list their entries in the same order. Unmatched names still use up their position.
    ''' </summary>
    Public Sub varname2ListviewYvar(varStr As String, distStr As String, linkStr As String, ByRef theListview As Object)
        'This function is used to save espcially to *.e file, and the discarded *.r file
        On Error Resume Next
        Dim dum() As String
        Dim dist() As String
        Dim link() As String
        Dim varname, varlabel, varuom, varinform As String
        Dim itm As ListViewItem

        theListview.items.clear()
        If Trim(varStr) = "" Then Exit Sub
        dum = Split(varStr, " ")
        dist = Split(distStr, " ")
        link = Split(linkStr, " ")
        For j = 0 To UBound(dum)
            itm = New ListViewItem
            Dim mvtp = matchVarName2VarvwIndex(dum(j))
            If mvtp >= 0 Then
                itm = MainFrame.varvw.Items.Item(mvtp)
                varname = itm.SubItems(1).Text
                varlabel = itm.SubItems(2).Text
                varuom = itm.SubItems(3).Text
                varinform = itm.SubItems(4).Text
                Dim tpitem As New ListViewItem(varname)
                With tpitem
                    .SubItems.Add(varlabel)
                    .SubItems.Add(varuom)
                    .SubItems.Add(varinform)
                    .SubItems.Add(dist(j))
                    ' When linkStr is blank, a single space fills the link column so every row
                    ' keeps the same column count. For example, "y1 y2" with "Normal Binomial" and
                    ' "" gives y1 Normal plus a blank link column.
                    If Trim(linkStr) > "" Then
                        .SubItems.Add(link(j))
                    Else
                        .SubItems.Add(" ")
                    End If
                End With
                theListview.items.add(tpitem)
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Works like varname2ListviewYvar, but adds one tie-method column taken positionally from
    ''' tiesStr.
    ''' </summary>
    Public Sub varname2ListviewSvar(varStr As String, tiesStr As String, ByRef theListview As Object)
        'This function is used to save espcially to *.e file, and the discarded *.r file
        On Error Resume Next
        Dim dum() As String
        Dim ties() As String
        Dim varname, varlabel, varuom, varinform As String
        Dim itm As ListViewItem

        theListview.items.clear()
        If Trim(varStr) = "" Then Exit Sub
        dum = Split(varStr, " ")
        ties = Split(tiesStr, " ")
        For j = 0 To UBound(dum)
            itm = New ListViewItem
            Dim mvtp = matchVarName2VarvwIndex(dum(j))
            If mvtp >= 0 Then
                itm = MainFrame.varvw.Items.Item(mvtp)
                varname = itm.SubItems(1).Text
                varlabel = itm.SubItems(2).Text
                varuom = itm.SubItems(3).Text
                varinform = itm.SubItems(4).Text
                Dim tpitem As New ListViewItem(varname)
                With tpitem
                    .SubItems.Add(varlabel)
                    .SubItems.Add(varuom)
                    .SubItems.Add(varinform)
                    .SubItems.Add(ties(j))
                End With
                theListview.items.add(tpitem)
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Builds "name: text" from column 3 of the matching varvw row, for example "age: years". If
    ''' that text is blank or equals the name ignoring case, only the name is shown, and an unknown
    ''' name is shown as given.
    ''' </summary>
    Public Sub varname2cbxtext(varname As String, ByRef theCbx As Object)
        'This only find var from varview
        On Error Resume Next
        If Trim(varname) = "" Then
            theCbx.text = "" : Exit Sub
        End If
        Dim itm As ListViewItem = New ListViewItem, rstxt = varname, tmp As String, ip As Object
        ip = matchVarName2VarvwIndex(varname)
        If ip >= 0 Then
            itm = MainFrame.varvw.Items.Item(ip)
            tmp = itm.SubItems(3).Text.Trim
            If tmp > "" And StrComp(rstxt, tmp, CompareMethod.Text) <> 0 Then
                rstxt = rstxt & ": " & tmp
            End If
        End If
        theCbx.text = rstxt
    End Sub
    ''' <summary>
    ''' Scans IDs 1 to a0.nnv in order, comparing the name case-insensitively with field 0, and
    ''' returns the first hit. A blank or unknown name returns -1.
    ''' </summary>
    Public Function varname2varid(varname As String)
        'This function is to find the variable ID from the variable name
        On Error Resume Next
        If Trim(varname) = "" Then Return -1
        Dim vid As Integer
        For vid = 1 To a0.nnv
            If StrComp(varname, Split(a0.vtxt(vid), vbNullChar)(0), Microsoft.VisualBasic.CompareMethod.Text) = 0 Then Return vid
        Next vid
        Return -1
    End Function
    ''' <summary>
    ''' Returns field 1 of the named variable's record, the type code that pasteAllLstItem1 compares
    ''' with "2".
    ''' </summary>
    Public Function varname2vartype(varname As String)
        On Error Resume Next
        Dim tu As String()
        tu = Split(a0.vtxt(varname2varid(varname)), vbNullChar)
        Return tu(1)

    End Function

End Module
