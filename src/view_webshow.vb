''' <summary>
''' Shows a table's .gif and .png output images in an embedded browser and lets the user step
''' through them one at a time. showOutputs writes a thumbnail index page, tmp.htm, into the table's
''' folder. It stores that page's path in pngf(0) and the image paths in pngf(1..npngf), then opens
''' the chosen image. The back and forward buttons move curidx through that list, and
''' DocumentCompleted keeps curidx in step with whatever page actually loaded and sets the window
''' title. When npngf is 0, the buttons use the browser's own history instead.
''' </summary>
Public Class view_webshow
    ''' <summary>
    ''' Slot 0 holds the index page and slots 1 to 100 hold image paths, so at most 100 images can
    ''' be stepped through.
    ''' </summary>
    Dim pngf(100) As String
    Dim npngf, curidx As Integer
    Dim showhtm As Boolean

    Private Sub btnback_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnback.Click
        ' With no image list, the buttons fall back to browser history.
        If npngf < 1 Then
            WebBrowser1.GoBack()
        Else
            ' Back stops at the index page in slot 0 and does not wrap around.
            If curidx = 0 Then
            Else
                curidx = curidx - 1
                WebBrowser1.Navigate(pngf(curidx))
            End If
        End If
    End Sub

    Private Sub btnforward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnforward.Click
        If npngf < 1 Then
            WebBrowser1.GoForward()
        Else
            ' Forward wraps from the last image to the index page; for example, with 2 images
            ' curidx goes 1, 2, 0, 1.
            If curidx < npngf Then
                curidx = curidx + 1
            Else
                curidx = 0
            End If
            WebBrowser1.Navigate(pngf(curidx))
        End If
    End Sub
    Public Sub showPng(ByVal pngfname As String)
        Dim tableName, s As String
        Dim f As System.IO.StreamWriter
        showhtm = False
        btnback.Visible = True
        btnforward.Visible = True
        tableName = fname2name(MainFrame.trvw.SelectedNode.Text)
        If MainFrame.trvw.SelectedNode Is Nothing Then
            s = "<html><body></br></br>"
            s = s & vbCrLf & "<img src=" & ControlChars.Quote & pngfname & ControlChars.Quote & " width=""720"" height=""560"">"
            s = s & vbCrLf & "</body></html>"
            f = New System.IO.StreamWriter(a0.wkpath & "\" & tableName & "\tmp.htm")
            f.WriteLine(s)
            f.Close()
            WebBrowser1.Navigate(a0.wkpath & "\" & tableName & "\tmp.htm")
        Else
            ShowOutputs(tableName, pngfname)
        End If
    End Sub
    Public Sub showOutputs(ByVal tableName As String, ByVal pngfname As String)
        Dim s, fname As String
        Dim F As System.IO.StreamWriter
        showhtm = False
        btnback.Visible = True
        btnforward.Visible = True
        s = "<html><body></br></br>"
        npngf = 0 : curidx = 0
        ' Gifs are listed before pngs, each set in the order GetFiles returns, and the slot
        ' numbers in pngf follow that order.
        Dim FilesInDir() As String = System.IO.Directory.GetFiles(a0.wkpath & "\" & tableName, tableName & "*.gif")
        For Each fname In FilesInDir
            npngf = npngf + 1
            ' Counting continues past 100 and is only clamped after both loops, so extra files
            ' still appear as thumbnails but cannot be stepped to.
            If npngf <= 100 Then pngf(npngf) = fname
            If pngfname > "" Then
                ' A case-insensitive match on the full path picks the starting image; with no
                ' match curidx stays 0 and the index page is shown.
                If StrComp(pngfname, fname, vbTextCompare) = 0 Then curidx = npngf
            End If
            s = s & vbCrLf & "<a href=" & ControlChars.Quote & fname & ControlChars.Quote & "><img src=" & ControlChars.Quote & fname & ControlChars.Quote & " width=""180"" height=""180""></a>"
        Next
        FilesInDir = System.IO.Directory.GetFiles(a0.wkpath & "\" & tableName, tableName & "*.png")
        For Each fname In FilesInDir
            npngf = npngf + 1
            If npngf <= 100 Then pngf(npngf) = fname
            If pngfname > "" Then
                If StrComp(pngfname, fname, vbTextCompare) = 0 Then curidx = npngf
            End If
            s = s & vbCrLf & "<a href=" & ControlChars.Quote & fname & ControlChars.Quote & "><img src=" & ControlChars.Quote & fname & ControlChars.Quote & " width=""180"" height=""180""></a>"
        Next
        s = s & vbCrLf & "</body></html>"
        If npngf > 100 Then npngf = 100
        ' A match past slot 100 was never stored, so the view falls back to the index page.
        If curidx > npngf Then curidx = 0
        If npngf > 0 Then
            F = New System.IO.StreamWriter(a0.wkpath & "\" & tableName & "\tmp.htm")
            F.WriteLine(s)
            F.Close()
            pngf(0) = a0.wkpath & "\" & tableName & "\tmp.htm"
            WebBrowser1.Navigate(pngf(0))
            WebBrowser1.Navigate(pngf(curidx))
        Else
            ' When no images are found, the form closes instead of showing an empty page.
            Close()
        End If
    End Sub

    Private Sub view_webshow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim x, y As Integer
        ' Places the form in the bottom-right corner of the primary screen's working area.
        x = Screen.PrimaryScreen.WorkingArea.Width - Width
        y = Screen.PrimaryScreen.WorkingArea.Height - Height
        SetDesktopLocation(x, y)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If showhtm Then Exit Sub
        Dim url As String
        Dim i As Integer
        url = WebBrowser1.Url.ToString
        ' Compares the loaded file's local path with every stored slot, so back and forward
        ' continue from a thumbnail the user clicked.
        For i = 0 To npngf
            If StrComp(WebBrowser1.Url.LocalPath, pngf(i), vbTextCompare) = 0 Then
                curidx = i
                Exit For
            End If
        Next
        Dim title
        title = fname2fname(url)
        ' The index page gets the title Graphs, pages under a /manuals/ path get a fixed help
        ' title, and any other page takes the value from fname2fname.
        If title <> "tmp.htm" Then
            If InStr(url, "/manuals/", vbTextCompare) > 0 Then
                Text = "EvsaTratats Help"
            Else
                Text = title
            End If
        Else
            Text = "Graphs"
        End If
    End Sub
    Public Sub showhtmfile(ByVal htmfname As String)
        WebBrowser1.Navigate(htmfname)
    End Sub

End Class
