' Holds shared helpers for the main window. saveTable stores the current form's table in the a0
' arrays under a unique analysis name and mirrors it in the tree view. The sltcond routines fill
' MainFrame.curPopSltObj from a condition dialog picked in a context menu. sltcondition must run
' before any of those menu handlers, since it sets the object they write to. The other routines
' check names, build a string from three equal thirds, open a manual page and check macro controls
' for text.
Imports System.IO

Partial Module allsubs

    Public Function saveTable(ByVal tbltitle As String) As Object

        ' A saved table whose variable set has changed keeps its slot unless the user answers Yes,
        ' which moves it to a new slot after the last table; a table numbered 0 or less always
        ' gets a new slot.
        If MainFrame.curFormObj.thisTableNumber > 0 Then
            If StrComp(MainFrame.curFormObj.strtbvset, a0.strtbvset(MainFrame.curFormObj.thisTableNumber), CompareMethod.Text) <> 0 Then
                If MsgBox("Do you want to save as a new table?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    MainFrame.curFormObj.thisTableNumber = a0.ntable + 1
                End If
            End If
        Else
            MainFrame.curFormObj.thisTableNumber = a0.ntable + 1
        End If

        Dim newAnalysis As String = ""
        If InStr(MainFrame.curFormObj.sasmacLsbName, "_") > 0 Then
            ' Takes the text between the first and second underscore of the first macro name: "t4_mreg t4_mxx1" gives "mreg".
            newAnalysis = Trim(a0.projname & "_" & MainFrame.curFormObj.thisTableNumber & "_" & Split(Split(MainFrame.curFormObj.sasmacLsbName, " ")(0), "_")(1))
        Else
            newAnalysis = Trim(a0.projname & "_" & MainFrame.curFormObj.thisTableNumber & "_anal")
        End If
        ' Builds a pipe-delimited list of the second null-separated field of every other table's
        ' title, such as "|p_1_mreg|p_2_anal|", so that searching for "|name|" matches whole names
        ' only, ignoring case.
        If a0.ntable > 0 Then
            Dim exAnalysis As String = "", i As Integer, tmpArray As String()
            For i = 1 To a0.ntable
                tmpArray = Split(a0.strtbtitle(i), vbNullChar)
                ' The table's own slot is left out, so a re-saved table keeps its name and folder.
                If i <> MainFrame.curFormObj.thisTableNumber Then exAnalysis &= "|" & tmpArray(1)
            Next i
            exAnalysis &= "|"
            ' On a clash, digits are appended from 1 upward until the name is unused: if p_3_mreg
            ' and p_3_mreg1 both exist, the result is p_3_mreg2.
            If InStr(exAnalysis, "|" & newAnalysis & "|", CompareMethod.Text) > 0 Then
                Dim ct As Integer = 0, boolexist As Boolean = True
                Dim tmpAnalysis As String = ""
                Do While boolexist
                    ct += 1
                    tmpAnalysis = newAnalysis & ct
                    If InStr(exAnalysis, "|" & tmpAnalysis & "|", CompareMethod.Text) > 0 Then
                        boolexist = True
                    Else
                        boolexist = False
                    End If
                Loop
                newAnalysis = tmpAnalysis
            End If
        End If
        ' The title record is five fields joined by a null character, and field 1 (the analysis
        ' name) is what the loop above reads back.
        Dim sa As String() = New String() {tbltitle, newAnalysis, MainFrame.curFormObj.thisTableIndex, MainFrame.curFormObj.sasmacLsbName, a0.startdatetime}
        a0.strtbtitle(MainFrame.curFormObj.thisTableNumber) = Join(sa, vbNullChar)
        a0.strtbparm(MainFrame.curFormObj.thisTableNumber) = MainFrame.curFormObj.strtbparm
        a0.strtbvset(MainFrame.curFormObj.thisTableNumber) = MainFrame.curFormObj.strtbvset

        ' A slot past ntable is new, so the count grows and a node is appended. Otherwise table
        ' n's node sits at index n+1, and its children and the files in its folder starting with
        ' the analysis name are cleared before reuse.
        If a0.ntable < MainFrame.curFormObj.thisTableNumber Then
            a0.ntable += 1
            MainFrame.trvw.Nodes.Add(sa(0))
        Else
            MainFrame.trvw.Nodes.Item(MainFrame.curFormObj.thisTableNumber + 1).Text = sa(0)
            MainFrame.trvw.Nodes.Item(MainFrame.curFormObj.thisTableNumber + 1).Nodes.Clear()    '' need to remove child nodes
            ''need to delete old files belong to the analysis.
            If IO.Directory.Exists(a0.wkpath & "\" & newAnalysis) Then
                For Each sFile As String In IO.Directory.GetFiles(a0.wkpath & "\" & newAnalysis, newAnalysis & "*.*") 'Loop through the files
                    File.Delete(sFile) 'Delete the file
                Next
            End If
        End If
        ' Uses the same n+1 offset between table number and tree node index.
        MainFrame.curNode = MainFrame.curFormObj.thisTableNumber + 1
        Return True
    End Function
    Public Function chkdatastepExist(ByVal outfile As String) As Boolean
        ' Starts at child index 2, so the first two children of node 1 are never compared; a
        ' case-insensitive match shows a message and returns False.
        For i As Integer = 2 To MainFrame.trvw.Nodes(1).Nodes.Count - 1
            If StrComp(outfile, MainFrame.trvw.Nodes(1).Nodes(i).Text, CompareMethod.Text) = 0 Then
                MsgBox(outfile & " exist, please change output name!")
                Return False
            End If
        Next
        Return True
    End Function

    Public Sub sltcond_missing()
       ' ShowDialog blocks, so the text box is read only after the dialog closes, and it is copied
       ' however the dialog was closed.
       cond_missing.ShowDialog()
       MainFrame.curPopSltObj.text = cond_missing.txtcond.Text
    End Sub


    Public Sub sltcond_range()
        cond_range.ShowDialog()
        MainFrame.curPopSltObj.text = cond_range.txtcond.Text
    End Sub


    Public Sub sltcond_compare()
        cond_compare.ShowDialog()
        MainFrame.curPopSltObj.text = cond_compare.txtcond.Text
    End Sub

    Public Sub sltcondition(ByRef theObj As Object)
        ' Kept in MainFrame.curPopSltObj because the menu handlers run later and receive no
        ' reference to this object.
        MainFrame.curPopSltObj = theObj
        Dim temp As New ContextMenuStrip
        ' Has no handler, so it acts only as a heading.
        temp.Items.Add("Input condition by:", Nothing, Nothing)
        temp.Items.Add("  variable(s) missingness", Nothing, AddressOf sltcond_missing)
        temp.Items.Add("  variable(s) range", Nothing, AddressOf sltcond_range)
        temp.Items.Add("  variables comparison", Nothing, AddressOf sltcond_compare)

        temp.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub

    Public Function revx(ByVal txt As String) As String
        On Error Resume Next
        Dim cutxt As String = Trim(txt)
        ' Blank input comes back unchanged, not trimmed.
        If cutxt = "" Then Return txt
        Dim truch As String = Mid(a0.markch, 2)
        Dim i As Integer, th As Integer, tl As Integer, thserver As String = "", r As String = "", ri As String = "", thchr As String = ""
        i = Len(cutxt)
        ' The trimmed text must split into three equal thirds: a length of 10 returns an empty
        ' string, while 9 gives three parts of 3 characters.
        If Int(i / 3) <> i / 3 Then Return ""
        i = CInt(i / 3)
        ri = Mid(cutxt, 1, i)
        r = Mid(cutxt, i + 1, i)
        thchr = Mid(cutxt, i * 2 + 1)
        revx = ""
        For k As Integer = 1 To i
            ' Each output character is the sum, plus 31, of the positions in truch (a0.markch
            ' without its first character) of the matching characters from the first two thirds. A
            ' lowercase j to z in the third part lowers the sum by 52, and an uppercase J to Z
            ' raises it by 52.
            th = InStr(truch, Mid(ri, k, 1))
            tl = InStr(truch, Mid(r, k, 1))
            thserver = Mid(thchr, k, 1)
            th = th + tl + 31
            If thserver <= "z" And thserver >= "j" Then
                th = th - 52
            ElseIf thserver <= "Z" And thserver >= "J" Then
                th = th + 52
            End If
            revx = revx & Chr(th)
        Next
    End Function
    Public Sub showHelp(ByVal formName As String)
        Dim weblink As String
        webshow.Show()
        webshow.Focus()
        weblink = "start"
        ' A name starting with lowercase s selects statistics, t selects analysis, and anything
        ' else selects start.
        If Mid(formName, 1, 1) = "s" Then
            weblink = "statistics"
        ElseIf Mid(formName, 1, 1) = "t" Then
            weblink = "analysis"
        End If
        weblink = a0.manualPath & "/search.php?b=" & formName.Trim & "&m=" & weblink
        webshow.WebBrowser1.Navigate(weblink)
    End Sub

    Public Function chkintcode(ByVal infstr As String, ByVal opt As Boolean) As Object
        ' Blank input passes. Each non-blank pipe-separated entry names a control on aa_macros;
        ' the first one with blank text clears wrtRcode and returns False, with a message only
        ' when opt is True.
        If Trim(infstr) = "" Then Return True
        Dim sa As String() = Split(infstr, "|"), i As Integer
        For i = 0 To UBound(sa)
            If Trim(sa(i)) > "" Then
                If aa_macros.Controls(sa(i)).Text.ToString.Trim = "" Then
                    If opt Then MsgBox("Missing code! Please just wait if it is of low internet speed")
                    aa_macros.wrtRcode = False
                    Return False
                End If
            End If
        Next
        Return True
    End Function


End Module
