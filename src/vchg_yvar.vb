''' <summary>
''' Lets the user choose a distribution family and link function for an outcome row in the main
''' form's current list view, then writes them into that row or into every row. On load it reads the
''' selected row, using column 2 as the window title and column 3 as the variable type, and prefills
''' either Normal/Identity or Binomial/Logit. On save it compares the chosen link with the family's
''' default and offers to switch to it. It then stores the lowercase family and link text in columns
''' 4 and 5.
''' </summary>
Public Class vchg_yvar
    ''' <summary>
    ''' thelstobj is a late-bound Object, so Items and SubItems are resolved at runtime; theidx is
    ''' the row index captured at load and reused at save.
    ''' </summary>
    Dim thelstobj As Object, theidx As Integer, thetype As Integer


    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' Keeps only the text before the first colon, lowercased and trimmed, so "Normal:
        ' gaussian" gives "normal"; text without a colon is used whole.
        Dim thefamily As String = Split(cbxdist.Text, ":")(0).ToLower.Trim
        Dim thelnk As String = Split(cbxlink.Text, ":")(0).ToLower.Trim
        Dim i
        ' Each case compares the link with the family's default; for example, family poisson with
        ' link identity triggers a prompt offering log.
        Select Case thefamily
            Case "normal"
                If thelnk <> "identity" Then
                    ' This only prompts; answering No keeps the user's non-default link.
                    Dim ret As Boolean = (MsgBox("Default link function is Identity, do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "identity"
                    End If
                End If
            Case "binomial"
                If thelnk <> "logit" Then
                    Dim ret As Boolean = (MsgBox("Default link function is Logit, do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "logit"
                    End If
                End If
            Case "poisson"
                If thelnk <> "log" Then
                    Dim ret = (MsgBox("Default link function is Log, do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "log"
                    End If
                End If
            Case "gamma"
                If thelnk <> "power(-1)" Then
                    Dim ret = (MsgBox("Default link function is Power(-1), do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "power(-1)"
                    End If
                End If
            Case "igaussian"
                If thelnk <> "power(-2)" Then
                    Dim ret = (MsgBox("Default link function is Power(-2), do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "power(-2)"
                    End If
                End If
            Case "multinomial"
                If thelnk <> "clogit" Then
                    Dim ret = (MsgBox("Default link function is Clogit, do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "clogit"
                    End If
                End If
            Case "negbin"
                If thelnk <> "log" Then
                    Dim ret = (MsgBox("Default link function is Log, do you want to change to the default?", vbYesNo) = vbYes)
                    If ret = True Then
                        cbxlink.Text = "log"
                    End If
                End If
            ' A family outside the seven listed writes nothing and leaves the dialog open.
            Case Else
                MsgBox("invalid distribution")
                Exit Sub
        End Select
        ' The link is parsed again because a Yes answer above may have replaced the combo text
        ' with the default.
        thelnk = Split(cbxlink.Text, ":")(0).ToLower.Trim
        If chkforall.Checked Then
            ' With chkforall checked, the same family and link overwrite every row, including
            ' earlier per-outcome choices.
            For i = 0 To thelstobj.Items.Count - 1
                thelstobj.Items(i).SubItems(4).Text = thefamily
                thelstobj.Items(i).SubItems(5).Text = thelnk
            Next
        Else 'for one outcome
            thelstobj.Items(theidx).SubItems(4).Text = thefamily
            thelstobj.Items(theidx).SubItems(5).Text = thelnk

        End If
        Me.Close()
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub vchg_yvar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        thelstobj = MainFrame.curLstObj
        ' Needs a selected row in the list; only the first selected index is used.
        theidx = MainFrame.curLstObj.selectedindices(0)
        Me.Text = thelstobj.Items(theidx).SubItems(2).Text
        ' Column 3 text is implicitly converted to Integer; 0 means continuous, and any other
        ' number means categorical.
        thetype = thelstobj.Items(theidx).SubItems(3).Text
        If thetype = 0 Then
            txtmsg.Text = "is a continuous variable, the default is using family=Gaussioan link=Identity, if you want to change it, please select from following list:"
            cbxdist.Text = "Normal"
            cbxlink.Text = "Identity"
        Else
            txtmsg.Text = "is a categorical variable, the default is using family=binomial link=logit, if you want to change it, please select from following list:"
            cbxdist.Text = "Binomial"
            cbxlink.Text = "Logit"
        End If
    End Sub

    Private Sub lblhelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblhelp.LinkClicked
        ' Builds a reference list of each family's default link for display only; it does not
        ' change the current selections.
        Dim str As String = "binomial,    link = ""logit"")"
        str = str & vbCrLf & "normal,    link = ""identity"")"
        str = str & vbCrLf & "gamma,    link = ""inverse (power(-1))"")"
        str = str & vbCrLf & "igaussian: inverse gaussian,    link = ""inverse squared (power(-2))"")"
        str = str & vbCrLf & "poisson,    link = ""log"")"
        str = str & vbCrLf & "multinomial,    link = ""clogit"")"
        str = str & vbCrLf & "negbin: negative binomial,    link=""log"")"
        MsgBox(str, , "Distribution family and like functions")

    End Sub
End Class
