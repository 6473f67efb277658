''' <summary>
''' Start form that fills two text boxes with descriptions of the trim and match tools, opens either
''' tool's form from its button, and, when the link is clicked, makes sure a textTools folder exists
''' under the user's My Documents before showing the browser form on the demo page.
''' </summary>
Public Class textTools

    Private Sub textTools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the trim tool's description one item at a time; each item begins with a newline,
        ' so "To:" stays alone on the first line.
        Dim tempSTR As String
        tempSTR = "To:"
        tempSTR = tempSTR + ControlChars.NewLine + "  (1) remove header and/or footnotes; "
        tempSTR = tempSTR + ControlChars.NewLine + "  (2) delete column(s) and/or rows;"
        tempSTR = tempSTR + ControlChars.NewLine + "  (3) change/add column titles;"
        tempSTR = tempSTR + ControlChars.NewLine + "  (4) change delimiter;"
        tempSTR = tempSTR + ControlChars.NewLine + "  (5) remove quote(s) if the text file contains quoted strings;"
        tempSTR = tempSTR + ControlChars.NewLine + "  (6) check if rows and columns lined up;"
        tempSTR = tempSTR + ControlChars.NewLine + "  (7) create text file by copy and paste"
        tempSTR = tempSTR + ControlChars.NewLine + "  (8) append text files"
        TextBox1.Text = tempSTR
        ' The match tool's description uses the same layout, with its sub-items (a) to (c)
        ' indented further under item 4.
        Dim tempSTR2 As String
        tempSTR2 = "To:"
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "  (1) copy and paste text;"
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "  (2) delete column(s) and/or rows;"
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "  (3) change/add column titles;"
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "  (4) match two files by primary ID column, and output:"
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "     (a) matched lines; or "
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "     (b) un-matched lines;  or "
        tempSTR2 = tempSTR2 + ControlChars.NewLine + "     (c) combined columns"
        TextBox2.Text = tempSTR2
    End Sub

    Private Sub btntrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntrim.Click
        ' Calling Focus after Show moves input to the tool form even when it was already open.
        textTrim.Show()
        textTrim.Focus()
    End Sub

    Private Sub btnmatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmatch.Click
        textMatch.Show()
        textMatch.Focus()
    End Sub

    Private Sub lnkfollowme_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkfollowme.LinkClicked
        Dim dl As Boolean
        Dim thisPath, newmanualsPath As String
        ' My Documents is resolved at run time, so the folder is created in the current user's own
        ' documents.
        thisPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        newmanualsPath = thisPath + "\EvsaTratats Files\textTools"
        dl = System.IO.Directory.Exists(newmanualsPath)
        If dl = False Then
            ' CreateDirectory also creates the parent "EvsaTratats Files" folder if it is
            ' missing.
            System.IO.Directory.CreateDirectory(newmanualsPath)
        End If
        ' The browser form is shown and focused before it navigates to the demo page.
        webshow.Show()
        webshow.Focus()
        webshow.WebBrowser1.Navigate(a0.website + "/manuals/textTools/textTools_demo.htm")
    End Sub
End Class
