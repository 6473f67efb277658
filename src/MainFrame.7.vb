' Exports a SAS dataset to a tab-delimited file with an .xls name by writing and running a small
' SAS program, then shows that file in the data viewer. It also lists output files for the
' selected tree node and shows a PNG in an embedded browser. When a loaded output page carries SAS
' code, that code is appended to its .sas file and may be rerun. viewssdfile decides whether to
' open the export by comparing file timestamps, not by any value returned from the export step.
Imports System.IO
Imports System.Web.HttpUtility
Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    Public Sub viewssdfile(ssdfname As String)
        Dim ssdfmname = fname2name(ssdfname)
        Dim ssdfpath = fname2path(ssdfname)
        Dim xlsfname = ssdfpath & "\" & ssdfmname & ".xls"

        ' The export is rebuilt when it is missing or older than the dataset, for example when the
        ' dataset was saved after the last export.
        If Not (System.IO.File.Exists(xlsfname)) Then
            wrtNrunSAS4ssd2xls(ssdfpath, ssdfmname, xlsfname)
        Else
            If (System.IO.File.GetLastWriteTime(xlsfname) < System.IO.File.GetLastWriteTime(ssdfname)) Then
                wrtNrunSAS4ssd2xls(ssdfpath, ssdfmname, xlsfname)
            End If
        End If
        ' The export is shown only if it is strictly newer than the dataset. If the export
        ' produced no file or the timestamps are equal, nothing opens.
        If System.IO.File.Exists(xlsfname) Then
            If System.IO.File.GetLastWriteTime(xlsfname) > System.IO.File.GetLastWriteTime(ssdfname) Then
                dataview.Show()
                dataview.Focus()
                dataview.formload(xlsfname, False)
            End If
        End If
    End Sub


    Public Sub wrtNrunSAS4ssd2xls(ssdfpath As String, ssdfname As String, xlsfname As String)
        ' The generated program has a fixed name under the work path and is overwritten on each
        ' call. The dataset folder becomes libref w, and the export replaces any existing output.
        Dim tmpcodepath = a0.wkpath + "\tmp_ssd2xls"
        Dim tmpcodew As New StreamWriter(tmpcodepath + ".sas")
        tmpcodew.WriteLine("libname w '" + ssdfpath + "';")
        tmpcodew.WriteLine("proc export data=w." + ssdfname + " outfile=")
        tmpcodew.WriteLine("""" + xlsfname + """")
        tmpcodew.WriteLine(" dbms=tab replace;run;")
        tmpcodew.Close()

        runsasfile(tmpcodepath + ".sas", False, "")
    End Sub

    Private Sub chkSASoutput()
        If Not trvw.SelectedNode.Parent Is Nothing Then
            Dim pnix = trvw.SelectedNode.Parent.Index
            ' The table name is the node text before the first dot: "t3.htm" gives "t3" and the
            ' pattern "t3*.*".
            Dim ttnm = Split(trvw.SelectedNode.Text.Trim, ".")(0)
            Dim filetype = ttnm + "*.*" 'all files under this table
            If pnix = 1 And trvw.SelectedNode.Index = 1 Then filetype = a0.projname + "_datadst.htm" 'datastep/creating new variables
            Dim pnixchild = ""
            ' Under parent 1, nodes after index 1 search the datastep folder and the others search
            ' the work path. Under later parents only child 0 searches the table's own folder and
            ' the rest return. Under parent 0 the folder stays empty.
            If trvw.SelectedNode.Parent.Index = 1 Then
                If trvw.SelectedNode.Index > 1 Then pnixchild = a0.wkpath + "\datastep" Else pnixchild = a0.wkpath
            ElseIf trvw.SelectedNode.Parent.Index > 1 Then
                If trvw.SelectedNode.Index = 0 Then pnixchild = a0.wkpath + "\" + ttnm Else Exit Sub
            End If
            addoutputfile2trvw(pnix, filetype, pnixchild)
        End If
    End Sub

    Private Sub showPNG2wb(pngname As String)
        ' The bitmap is opened only to read its size and is disposed at once, so the file is
        ' released before the browser loads it.
        Dim bitmp As New Bitmap(pngname)
        Dim bmpw = bitmp.Width
        Dim bmph = bitmp.Height
        bitmp.Dispose()
        ' Each side is the larger of 90% of the browser and the image's own size, so images never
        ' shrink. A browser 800 wide gives 720 for a 600-wide image and 1000 for a 1000-wide one.
        ' The sides are chosen separately, so the aspect ratio can change.
        Dim lenmax = Math.Max(Math.Floor(wb.Width * 0.9), bmpw)
        Dim lenmay = Math.Max(Math.Floor(wb.Height * 0.9), bmph)
        Dim outstr As String = "<html><body>" + "<img src=" + Chr(34) + pngname + Chr(34) + " style=" + Chr(34) + "height: " & lenmay & "px; width: " & lenmax & "px" + Chr(34) + ">" + "</body></html>"

        wb.Document.OpenNew(True)
        wb.Document.Write(outstr)
    End Sub

    Private Sub wbr_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbr.DocumentCompleted
        Dim shortname = wbr.Url.ToString
        Dim loader = wbr.DocumentText.ToString
        ' A page qualifies only with at least five "##<->##" parts and three "###SAS code###"
        ' parts. Part 3 names the .sas file, and the text between the first two code markers is
        ' appended to it.
        Dim str0 = Split(loader, "##<->##")
        If UBound(str0) < 4 Then Exit Sub   'not a SAS output table
        Dim str1 = Split(loader, "###SAS code###")
        If UBound(str1) < 2 Then Exit Sub   'not including SAS code
        Dim str2 = str1(1).Replace(Chr(10), vbNewLine)
        Dim sasfname = str0(3) + ".sas"
        If Not (System.IO.File.Exists(sasfname)) Then Exit Sub
        Dim sasfw As New System.IO.StreamWriter(sasfname, True)
        sasfw.WriteLine(" " + vbNewLine + str2)
        sasfw.Close()

        ' The program is rerun only when a0.RwrtNrun is 1.
        If a0.RwrtNrun = 1 Then runCode()
    End Sub
End Class
