' Two helpers for list-view-based forms, both using late-bound Object arguments and On Error
' Resume Next, so a failing statement is skipped rather than raised. The first switches a model
' setup between Cox mode and GEE mode. The second finds which row of a list view matches a string
' in a given column.
Imports System.Web.HttpUtility
Imports System.IO.Stream
Imports System.Math
Imports System.Net.Mail

Partial Module allsubs


    Sub chkcoxph(ByRef chkcox As Object, ByRef lbltimevar As Object, ByRef cbxtimevar As Object, ByRef lblstart As Object, ByRef cbxstart As Object, ByRef lblstop As Object, ByRef cbxstop As Object, ByRef lblgee As Object, ByRef lblgeesubj As Object, ByRef cbxgeesubj As Object, ByRef lblgeetype As Object, ByRef cbxgeetype As Object, ByRef lstyvar As Object)
        On Error Resume Next
        If chkcox.Checked = True Then
            lbltimevar.Enabled = True
            cbxtimevar.Enabled = True
            lblstart.Enabled = True
            cbxstart.Enabled = True
            lblstop.Enabled = True
            cbxstop.Enabled = True
            lblgee.Enabled = False
            lblgeesubj.Enabled = False
            lblgeetype.Enabled = False
            cbxgeesubj.Text = ""
            cbxgeetype.Text = ""
            cbxgeesubj.Enabled = False
            cbxgeetype.Enabled = False
            lstyvar.Columns(4).Text = "Method"
            lstyvar.Columns(5).Text = " "
            ' Walking backwards keeps RemoveAt from shifting rows not yet visited: with three
            ' rows, removing row 2 leaves rows 0 and 1 at the same indices.
            For i = lstyvar.Items.Count - 1 To 0 Step -1
                ' Cox BL coded = 2 ( do not include in Cox model )
                If lstyvar.Items(i).SubItems(3).Text.trim = "2" Or lstyvar.Items(i).SubItems(3).Text.trim = "1" Then
                    ' Cox coded = 1 ( include in Cox model )
                    lstyvar.Items(i).SubItems(4).Text = "Breslow"
                    lstyvar.Items(i).SubItems(5).Text = " "
                Else
                    ' Rows coded other than 1 or 2 are removed for good, and the unchecked branch
                    ' does not bring them back.
                    lstyvar.Items.RemoveAt(i)
                End If
            Next
        Else
            lbltimevar.Enabled = False
            cbxtimevar.Text = ""
            cbxtimevar.Enabled = False
            lblstart.Enabled = False
            cbxstart.Text = ""
            cbxstart.Enabled = False
            lblstop.Enabled = False
            cbxstop.Text = ""
            cbxstop.Enabled = False
            lblgee.Enabled = True
            lblgeesubj.Enabled = True
            lblgeetype.Enabled = True
            cbxgeesubj.Enabled = True
            cbxgeetype.Enabled = True
            ' Only the headers are reset, so surviving rows still show "Breslow" in column 4.
            lstyvar.Columns(4).Text = "Distribution"
            lstyvar.Columns(5).Text = "Link function"
        End If
        lstyvar.Refresh()
    End Sub

    ''' <summary>
    ''' Matching ignores case and surrounding spaces, so " age" matches "AGE", and the first
    ''' matching row wins.
    ''' </summary>
    Function str2LvwIndex(ByVal theStr As String, ByRef theLvwObj As Object, ByVal theCol As Integer) As Object
        On Error Resume Next
        Dim MyLstIndex As Integer = -1
        For i = 0 To theLvwObj.items.count - 1
            Dim isMatch As Boolean = False
            ' If the row lacks column theCol, the error skips this assignment and isMatch stays
            ' False, so that row counts as no match.
            isMatch = (theStr.ToUpper.Trim = theLvwObj.Items(i).SubItems(theCol).Text.ToUpper.Trim)
            If isMatch Then
                MyLstIndex = i
                Exit For
            End If
        Next
        str2LvwIndex = MyLstIndex
        'return -1 if not found
    End Function
End Module
