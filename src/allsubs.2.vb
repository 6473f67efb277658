' Helpers that turn rows of a variable list view into delimited strings and counts, sort list
' views by a clicked column, and fill combo boxes from settings held on a0. Most list-view helpers
' treat a row as in use only when its trimmed second column compares greater than a single space,
' so blank rows are skipped throughout. SortMyListView keeps its last column and order in static
' locals, so consecutive calls depend on each other.
Imports System.Drawing.Graphics
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Module allsubs

    ''' <summary>
    ''' Builds one line per in-use row, with the row's trimmed cells joined by tabs, and separates
    ''' the lines with vbNullChar. Returns an empty string when no row is in use.
    ''' </summary>
    Function joinListViewItems(ByRef theListView) As String
        Dim tline As String = ""
        Dim thelist As String = ""
        For i = 0 To theListView.items.count - 1
            If theListView.items(i).subitems(1).text.trim > " " Then
                tline = theListView.items(i).subitems(0).text.trim
                Dim j As Object
                For j = 1 To theListView.items(i).subitems.count - 1
                    tline = tline & vbTab & theListView.items(i).subitems(j).text.trim
                Next j
                If thelist > "" Then
                    thelist = thelist & vbNullChar & tline
                Else
                    thelist = tline
                End If
            End If
        Next
        Return thelist
    End Function

    Function joinListViewVarName(ByRef theListview As Object, ByVal theSubitemNumber As Integer, Optional ByVal delim As String = " ") As String
        Dim lvvar As String = ""
        Dim thelist As String = ""
        Dim thisvars As String = ""
        For i = 0 To theListview.items.count - 1
            lvvar = theListview.items(i).subitems(1).text.trim
            If lvvar > " " Then
                If thelist = "" Then
                    thisvars = lvvar
                    thelist = theListview.items(i).subitems(theSubitemNumber).text.trim
                Else
                    ' Wraps both the names seen so far and the candidate in the delimiter so only
                    ' whole names match. With names age, sex, age and a space delimiter, the third
                    ' row looks for " age " in " age sex " and is skipped.
                    If InStr(1, delim & thisvars & delim, delim & lvvar & delim) = 0 Then
                        thisvars = thisvars & delim & lvvar
                        thelist = thelist & delim & theListview.items(i).subitems(theSubitemNumber).text.trim
                    End If
                End If
            End If
        Next
        Return Trim(thelist)
    End Function

    ''' <summary>
    ''' Returns one entry per in-use row with no removal of duplicates, so its entries line up with
    ''' countListViewVars.
    ''' </summary>
    Function joinListViewVarDF(ByRef theListview As Object, ByVal theSubitemNumber As Integer, ByVal delim As String) As String
        Dim lvvar As String = ""
        Dim thelist As String = ""
        Dim thisdf As String = ""
        For i = 0 To theListview.items.count - 1
            lvvar = theListview.items(i).subitems(1).text.trim
            If lvvar > " " Then
                Dim nthisdf As String = ""
                ' Rows with fewer than five cells, or an empty cell at theSubitemNumber,
                ' contribute "0" so no position is lost.
                If theListview.items(i).subitems.count < 5 Then
                    nthisdf = 0
                Else
                    nthisdf = theListview.items(i).subitems(theSubitemNumber).text.trim
                    If nthisdf = "" Then nthisdf = "0"
                End If
                If thelist = "" Then
                    thelist = nthisdf
                Else
                    thelist = thelist & delim & nthisdf
                End If
            End If
        Next
        Return Trim(thelist)
    End Function

    Function countListViewVars(ByRef theListview) As Integer
        Dim lvvar As String = ""
        Dim nvars As Integer = 0
        For i = 0 To theListview.items.count - 1
            lvvar = theListview.items(i).subitems(1).text.trim
            If lvvar > " " Then
                nvars += 1
            End If
        Next
        Return nvars
    End Function

    ''' <summary>
    ''' The fourth column is compared numerically against nCategories, and the names of qualifying
    ''' rows are joined by single spaces.
    ''' </summary>
    Function joinListViewVarClassName(ByRef theListview As Object, ByVal nCategories As Integer) As String
        Dim ncategs As String = ""
        Dim thelist As String = ""
        For i = 0 To theListview.items.count - 1
            ncategs = theListview.items(i).subitems(3).text.trim
            If ncategs > "" Then
                If ncategs >= nCategories Then thelist = thelist & " " & theListview.items(i).subitems(1).text.trim
            End If
        Next
        Return Trim(thelist)
    End Function
    Friend Function StrmultipleSpace2oneSpace(ByVal strSource As String) As String
        ' Replace handles non-overlapping pairs, so it may take several passes. Four spaces become
        ' two, then one.
        Do While InStr(strSource, "  ")
            strSource = Replace(strSource, "  ", " ")
        Loop
        Return strSource
    End Function


    ''' <summary>
    ''' Sorts by the header Tag type (Numeric, Date or String) unless forcevartype overrides it.
    ''' Clicking the same column again flips the order, and Resort reuses the last order.
    ''' </summary>
    Friend Sub SortMyListView(ByVal ListViewToSort As System.Windows.Forms.ListView, ByVal ColumnNumber As Integer, Optional ByVal Resort As Boolean = False, _
                            Optional ByVal ForceSort As Boolean = False, Optional ByVal forcevartype As String = "")
        ' These statics are shared by every list view passed in, so switching to another list view
        ' on the same column index still toggles the order.
        Static lastColumnNumber As Integer = -1
        Static lastSortOrder As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.Ascending

        Dim SortOrder_Renamed As System.Windows.Forms.SortOrder
        Dim VarType_Renamed As String

        If Resort Then
            SortOrder_Renamed = lastSortOrder
        Else
            If lastColumnNumber = ColumnNumber Then
                If lastSortOrder = System.Windows.Forms.SortOrder.Ascending Then
                    SortOrder_Renamed = System.Windows.Forms.SortOrder.Descending
                Else
                    SortOrder_Renamed = System.Windows.Forms.SortOrder.Ascending
                End If
            Else
                'new column clicked, sort ascending
                SortOrder_Renamed = System.Windows.Forms.SortOrder.Ascending
            End If
        End If

        ' Do we rely on the header tag (we want it to rely!)
        VarType_Renamed = forcevartype
        If VarType_Renamed = "" Then
            If String.IsNullOrEmpty(ListViewToSort.Columns(ColumnNumber).Tag) Then
                If ForceSort Then
                    VarType_Renamed = "String"
                Else
                    ' An untagged column without ForceSort is left unsorted, and the remembered
                    ' column and order stay unchanged.
                    Exit Sub
                End If
            Else
                VarType_Renamed = ListViewToSort.Columns(ColumnNumber).Tag.ToString
            End If
        End If
        ' Any other type string assigns no sorter, but the column and order below are still
        ' recorded.
        Select Case VarType_Renamed
            Case "Numeric"
                ListViewToSort.ListViewItemSorter = New ListViewNumericSort(ColumnNumber, SortOrder_Renamed)
            Case "Date"
                ListViewToSort.ListViewItemSorter = New ListViewDateSort(ColumnNumber, SortOrder_Renamed)
            Case "String"
                ListViewToSort.ListViewItemSorter = New ListViewStringSort(ColumnNumber, SortOrder_Renamed)
        End Select

        lastColumnNumber = ColumnNumber
        lastSortOrder = SortOrder_Renamed

        ' Assigning ListViewItemSorter sorts the items immediately. Clearing it afterwards keeps
        ' items added later from being re-sorted.
        ListViewToSort.ListViewItemSorter = Nothing

    End Sub
    ''' <summary>
    ''' The first entry covers all observations. Then come one entry per a0.popslt element (starting
    ''' at index 1) and one step entry for each step from 2 up, followed by a trailing blank. With
    ''' a0.npopslt = 3 that gives 1 + 3 + 2 + 1 = 7 items.
    ''' </summary>
    Sub addPopsltCbxItems(ByRef theCbxObj)
        theCbxObj.Items.Clear()
        theCbxObj.Items.Add(": All observations")
        Dim lspls() As String
        Dim ipslt As Integer
        For ipslt = 1 To a0.npopslt
            ' Each element must split into at least five vbNullChar-separated fields, or lspls(4)
            ' fails.
            lspls = Split(a0.popslt(ipslt), vbNullChar)
            theCbxObj.Items.Add(lspls(0) & "=1: " & lspls(4))
            ' [0]: second part of varname, [1]: criterion 1, [2]: > or < or >= or <=, [3]: criterion 2 for between, [4]: label
        Next
        For istep As Integer = 2 To a0.npopslt
            theCbxObj.items.add("_step" & istep & "_=1: observations left after _criteria" & istep & "_")
        Next
        theCbxObj.items.add(" ")
        Dim lblpopslt As String = theCbxObj.Items(0).ToString
        theCbxObj.Text = lblpopslt
    End Sub
    
    ''' <summary>
    ''' Leaves the box empty unless a0.rununixsas or a0.runpcsas is set.
    ''' </summary>
    Sub setGEEtype(ByRef theCbxObj)
        theCbxObj.Items.Clear()
        If a0.rununixsas Or a0.runpcsas Then
            theCbxObj.Items.Add("IND:  Independent")
            theCbxObj.Items.Add("UN:   Unstructured")
            theCbxObj.Items.Add("CS:   Exchangeable")
            theCbxObj.Items.Add("AR(1):Autoregression")

        End If ' rununixsas
    End Sub

End Module
