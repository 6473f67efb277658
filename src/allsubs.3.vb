' Fills pick lists and manages a table ListView for variables held in a0, where each variable is a
' null-character-separated record: field 0 is the name, field 4 is optional text shown after the
' name, and field 5 holds tab-separated code lines. addVar2Cbx builds list items from population
' selections and variable records, and refreshForm blanks a form's inputs by control-name prefix.
' The table routines expand or collapse code rows under variable rows in MainFrame.curLstObj. A
' code row is marked by an empty column 1, which is how the show, toggle and hide routines tell
' code rows from variable rows and avoid inserting duplicates.
Imports System
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Math
Imports System.String
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft
Imports VB = Microsoft.VisualBasic

Partial Module allsubs

    ''' <summary>
    ''' Rebuilds theObj's items. vartype 0 keeps only records whose field 1 is zero, 1 keeps
    ''' population entries, step markers and records whose field 1 is positive, and 2 keeps all of
    ''' them. When sltvar is set and MainFrame.varvw has selected rows, only rows marked Y there are
    ''' used. theObj is late-bound, so it must expose an Items collection.
    ''' </summary>
    Sub addVar2Cbx(ByRef theObj As Object, ByVal vartype As Integer, ByVal sltvar As Boolean)

        theObj.items.clear()
        Dim arr(), jj, newitem As String
        newitem = ""
        ' add pop variables?
        For ii% = 1 To a0.npopslt
            arr = VB.Split(a0.popslt(ii), vbNullChar)
            newitem = arr(0).ToLower
            ' Field 4 is appended only when it is non-blank and differs from the name ignoring
            ' case: AGE with "Age in years" gives "age: Age in years", while AGE with "age" gives
            ' just "age".
            If arr(4).Trim > "" And StrComp(arr(4), arr(0), vbTextCompare) <> 0 Then newitem = newitem & ": " & arr(4)
            If vartype = 1 Or vartype = 2 Then
                theObj.Items.Add(newitem)
            End If
            ' Every population entry after the first is followed by a marker item; the second
            ' entry, for example, gives "_step2_: observations left after step 2".
            If ii > 1 Then
                newitem = "_step" & ii & "_: observations left after step " & ii
                If vartype = 1 Or vartype = 2 Then
                    theObj.Items.Add(newitem)
                End If
            End If
        Next ii

        If sltvar = False Or MainFrame.varvw.sltrows = 0 Then
            For ii% = 1 To a0.nnv
                arr = VB.Split(a0.vtxt(ii), vbNullChar)
                ' Records with fewer than six fields are skipped.
                If UBound(arr) >= 5 Then
                    newitem = arr(0).ToLower
                    If arr(4).Trim > "" And StrComp(arr(4), arr(0), vbTextCompare) <> 0 Then newitem = newitem & ": " & arr(4)

                    If (vartype = 0 Or vartype = 2) And arr(1) = 0 Then
                        theObj.Items.Add(newitem)
                    End If
                    If (vartype = 1 Or vartype = 2) And arr(1) > 0 Then
                        theObj.Items.Add(newitem)
                    End If
                End If
            Next ii
        Else
            For ii% = 0 To MainFrame.varvw.items.count - 1
                If MainFrame.varvw.items(ii).subitems(0).text.trim = "Y" Then
                    ' Column 1 of the marked row holds the key used to look up the record in
                    ' a0.vtxt.
                    jj = MainFrame.varvw.items(ii).subitems(1).text.trim
                    arr = VB.Split(a0.vtxt(jj), vbNullChar)
                    If UBound(arr) < 5 Then Continue For
                    newitem = arr(0).ToLower
                    If arr(4).Trim > "" And StrComp(arr(4), arr(0), vbTextCompare) <> 0 Then newitem = newitem & ": " & arr(4)
                    If (vartype = 0 Or vartype = 2) And arr(1) = 0 Then
                        theObj.Items.Add(newitem)
                    End If
                    If (vartype = 1 Or vartype = 2) And arr(1) > 0 Then
                        theObj.Items.Add(newitem)
                    End If
                End If
            Next ii
        End If

        ' A blank entry always ends the list.
        theObj.items.add("")

    End Sub

    ''' <summary>
    ''' Clears each direct child control according to the first three letters of its name, ignoring
    ''' case: TXT and CBX controls lose their text, LST ListViews lose their rows, and CKB and CHK
    ''' boxes are unchecked. Controls nested inside containers are not visited.
    ''' </summary>
    Sub refreshForm(ByRef theForm As Object)
        Dim arr() As String

        For Each theBox As Control In theForm.Controls
            Select Case Mid(theBox.name, 1, 3).ToUpper
                Case "TXT"
                    theBox.text = ""
                Case "LST"
                    Dim curLst As ListView = theBox
                    curLst.items.clear()
                Case "CBX"
                    theBox.text = ""
                Case "CKB"
                    Dim curCkb As CheckBox = theBox
                    curCkb.checked = False
                Case "CHK"
                    Dim curChk As CheckBox = theBox
                    curChk.checked = False
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Inserts each variable's code lines beneath its row. The loop walks bottom-up, so inserting
    ''' at ii + 1 never shifts the rows still to be visited.
    ''' </summary>
    Sub ShowTableListViewAllVarCode()
        Dim varname As String
        Dim arr(), varcodearr() As String
        Dim newitem As ListViewItem
        Dim solanvar As Integer = 0
        Dim notvarLan As Boolean = False

        For ii = MainFrame.curLstObj.Items.Count - 1 To 0 Step -1
            varname = MainFrame.curLstObj.Items(ii).SubItems(0).Text.Trim
            If MainFrame.curLstObj.Items(ii).SubItems(1).Text.Trim > "" Then
                varcodearr = VB.Split(a0.vtxt(varname), vbNullChar)
                If varcodearr(1) > 0 Then
                    solanvar = solanvar + 1
                    ' notvarLan records whether the row below, which was visited last, is a code
                    ' row; if it is, the codes are already shown and are not inserted a second
                    ' time.
                    If notvarLan = True Then GoTo here

                    arr = VB.Split(varcodearr(5), vbTab)
                    ' Inserting in reverse at the same position keeps the original order, so codes
                    ' A, B, C appear as A, B, C under the variable; each new row holds the name, a
                    ' blank, the code indented four spaces, and a blank.
                    For jj = UBound(arr) To 0 Step -1
                        newitem = New ListViewItem(varname)
                        newitem.SubItems.Add("")
                        newitem.SubItems.Add("    " & arr(jj))
                        newitem.SubItems.Add("")
                        MainFrame.curLstObj.Items.Insert(ii + 1, newitem)
                    Next jj

here:
                End If
            End If
            If MainFrame.curLstObj.Items(ii).SubItems(1).Text.Trim = "" Then
                notvarLan = True
            Else
                notvarLan = False
            End If

        Next ii

    End Sub

    Sub showTableListViewTheVarCode()
        Dim theindex As Object
        Dim varname As Object
        Dim hide As Boolean
        Dim varcodearr(), arr() As String
        Dim newitem As ListViewItem

        ' Toggles codes for the first selected row. A code row, or a variable row already followed
        ' by a code row, is handed to hideTableListviewTheVarCode; any other row gets its
        ' variable's codes inserted below it.
        theindex = MainFrame.curLstObj.selectedindices(0)
        varname = MainFrame.curLstObj.Items(theindex).SubItems(0).Text.Trim
        hide = False
        If MainFrame.curLstObj.Items(theindex).SubItems(1).Text.Trim = "" Then hide = True
        ' The bounds check keeps the last row from reading past the end of the list.
        If theindex < MainFrame.curLstObj.items.Count - 1 Then
            If MainFrame.curLstObj.Items(theindex + 1).SubItems(1).Text.Trim = "" Then
                hide = True
            End If
        End If

        If hide = True Then
            hideTableListviewTheVarCode()
            Exit Sub
        End If

        varcodearr = VB.Split(a0.vtxt(varname), vbNullChar)
        If varcodearr(1) > 0 And hide = False Then
            arr = VB.Split(varcodearr(5), vbTab)
            For jj = UBound(arr) To 0 Step -1
                newitem = New ListViewItem(varname.ToString)
                newitem.SubItems.Add("")
                newitem.SubItems.Add("    " & arr(jj))
                newitem.SubItems.Add("")
                MainFrame.curLstObj.Items.Insert(theindex + 1, newitem)
            Next jj
        End If

    End Sub

    Sub hideTableListviewAllVarCode()

        ' Removes every row whose column 1 is empty, which is how code rows are marked. Iterating
        ' backwards keeps RemoveAt from skipping the row that follows each removed one.
        For ii = MainFrame.curLstObj.Items.Count - 1 To 0 Step -1
            If MainFrame.curLstObj.Items(ii).SubItems(1).Text.Trim = "" Then
                MainFrame.curLstObj.Items.RemoveAt(ii)
            End If
        Next ii
    End Sub


End Module
