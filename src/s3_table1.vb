''' <summary>
''' Collects the settings for a one-way frequency table with an optional chi-square goodness-of-fit
''' test: a categorical column variable, a population selection, a title and, when the test is on,
''' one expected proportion per category. The variable is picked by drag-and-drop or from the combo
''' box, and each text change rebuilds the proportion list from that variable's stored value list.
''' loadform prepares the form and can restore a saved table through importTable. btnrun validates
''' the proportions, packs everything through getStrTbVset into the null-separated
''' strtbparm/strtbvset pair, saves it and, when PC SAS or server settings are available, writes and
''' runs the code.
''' </summary>
Public Class s3_table1
    Public thisTableNumber, thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In this mode the button only saves, because the run step in btnrun_Click also needs
        ' runpcsas or readServerSettingPassed.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"

        '-------------------------
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
        chkchisq.Checked = False
    End Sub



    Sub getStrTbVset()
        Dim tmpstr As String = ""
        If chkchisq.Checked Then
            ' The h0 vector takes the first n-1 proportions as typed and derives the last as 1
            ' minus their sum, e.g. 0.2, 0.3, 0.5 gives "0.2 0.3 0.5" with the last recomputed
            ' from 0.2+0.3.
            tmpstr = lstp.Items(0).SubItems(1).Text.Trim
            Dim sumf As Double = tmpstr
            For i As Integer = 1 To lstp.Items.Count - 2
                Dim nextx As String = lstp.Items(i).SubItems(1).Text.Trim
                tmpstr = tmpstr + " " + nextx
                sumf += nextx
            Next

            tmpstr = tmpstr + " " + CStr(1 - sumf)
        End If

        ' The arrays hold eight slots but only five are filled; slots 5 to 7 stay Nothing, so both
        ' joined strings end with three empty fields.
        Dim varset(7), varsetval(7) As String

        varset(0) = "colvar"
        ' The combo text may read "NAME: label", so only the part before the colon is kept.
        varsetval(0) = Split(cbxcolvar.Text.ToString, ":")(0).ToUpper

        varset(1) = "h0"
        varsetval(1) = tmpstr

        varset(2) = "where"
        varsetval(2) = Split(cbxpopslt.Text, ":")(0)

        varset(3) = "title"
        varsetval(3) = txttitle.Text.Trim

        varset(4) = "outfile"
        varsetval(4) = ""
        '-------------------------
        strtbparm = Join(varset, Chr(0))
        strtbvset = Join(varsetval, Chr(0))
    End Sub

    Sub loadform(ByVal importTableNumber As Integer, tbidx As Integer, tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' -1 only records the index and name; 0 sets up an empty form; a positive number also
        ' restores that stored table.
        If importTableNumber = -1 Then Exit Sub

        addPopsltCbxItems(cbxpopslt)
        unboldlabel()

        thisTableNumber = importTableNumber

        If importTableNumber > 0 Then importTable(importTableNumber)

        If txttitle.Text.Trim = "" Then txttitle.Text = "Frequency table"
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Sub importTable(ByVal n As Integer)
        On Error Resume Next
        Dim tmparr() As String
        refreshForm(Me)

        ' Field order must match getStrTbVset: 0 is the column variable, 1 the space-separated
        ' proportions, 2 the population selection.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)

        tmparr = Split(a0.strtbvset(n), Chr(0))
        varname2cbxtext(tmparr(0), cbxcolvar)
        var2lstp(tmparr(0), tmparr(1))

        parmset2CbxPopslt(tmparr(2), cbxpopslt)

    End Sub


    ''' <summary>
    ''' With an empty vecp each category gets an equal share rounded to 4 places, e.g. 3 levels give
    ''' 0.3333 each; otherwise the i-th value of vecp is used, so it must have at least as many
    ''' entries as the variable has levels.
    ''' </summary>
    Sub var2lstp(ByVal vname As String, vecp As String)
        lstp.Items.Clear()
        Dim brr() As String = Split(vecp, " ")
        Dim tmpf As Double = 0.5
        If vname > "" Then
            Dim vid As Object = varname2varid(vname)
            Dim agui() As String = Split(a0.vtxt(CInt(vid)), Chr(0))
            Dim avar() As String = Split(agui(2), Chr(9))
            ' Field 2 holds the values and field 5 their labels, both tab-separated; a blank label
            ' falls back to the value.
            Dim lvar() As String = Split(agui(5), Chr(9))

            ' A variable with a single level (or none) cannot be tested, so the test is switched
            ' off.
            If UBound(avar) > 0 Then
                For i As Integer = 0 To UBound(avar)
                    If Trim(lvar(i)) = "" Then lvar(i) = avar(i)
                    Dim lstitm As New ListViewItem(lvar(i))
                    If Trim(vecp) > "" Then
                        tmpf = brr(i)
                    Else
                        tmpf = Math.Round(1 / (UBound(avar) + 1), 4)
                    End If
                    lstitm.SubItems.Add(CStr(tmpf))
                    lstp.Items.Add(lstitm)
                Next
                chkchisq.Checked = True
            Else
                chkchisq.Checked = False
            End If
        End If

    End Sub


    Sub unboldlabel()
        lblcolvar.Font = New System.Drawing.Font(lblcolvar.Font, FontStyle.Regular)
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim iscont As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' Column 4 of the variable list flags categorical variables; "0" or blank means
        ' continuous.
        If iscont = "0" Or iscont = "" Then
            MsgBox("Variable should be categorical!")
            Exit Sub
        End If
        If varlabel > "" And StrComp(vname, varlabel, vbTextCompare) <> 0 Then
            ' The label is appended after a colon, which later code strips off with Split on ":".
            vname = vname + ": " + varlabel
        End If
        cbxcolvar.Text = vname
        If Not lblcolvar.Font.Bold Then
            unboldlabel()
            lblcolvar.Font = New System.Drawing.Font(lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxcolvar
        End If
    End Sub

    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New System.Drawing.Font(lblcolvar.Font, FontStyle.Bold)

        MainFrame.curLstObj = cbxcolvar

        addVar2Cbx(cbxcolvar, 1, True)

    End Sub

    Private Sub btnrun_Click(sender As System.Object, e As System.EventArgs) Handles btnrun.Click
        If chkchisq.Checked Then
            Dim tmpf As Double = 0
            Dim sumf As Double = 0
            ' Every proportion must be non-negative and the total must round to 1.00 at two
            ' decimals, so 0.3333 times 3 = 0.9999 passes.
            For i As Integer = 0 To lstp.Items.Count - 1
                tmpf = lstp.Items(i).SubItems(1).Text.Trim
                If tmpf < 0 Then
                    MsgBox("Total theoretical frequency should be 1")
                    Exit Sub
                End If
                sumf += tmpf
            Next
            If Math.Round(sumf, 2) <> 1 Then
                MsgBox("Total theoretical frequency should be 1")
                Exit Sub
            End If

            '----------------------
        End If
        If cbxcolvar.Text = "" Then
            MsgBox("Must select a variable!")
        Else
            getStrTbVset()
            ' If saving fails, nothing is written or run.
            If Not saveTable(Me.txttitle.Text.Trim) Then Exit Sub
            '--------------------------------
            If a0.runpcsas Or a0.readServerSettingPassed Then
                MainFrame.wrtCode4theTable()
                MainFrame.runCode()
            End If
        End If
    End Sub


    Private Sub cbxcolvar_Changed(sender As Object, e As EventArgs) Handles cbxcolvar.TextChanged
        ' Any change of variable discards earlier proportions and restores equal shares.
        var2lstp(Split(cbxcolvar.Text.ToString, ":")(0), "")
    End Sub

    Private Sub lstp_mouseDclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstp.MouseDoubleClick
        setfrequency()
    End Sub

    Private Sub lstp_rclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstp.MouseClick
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        If lstp.SelectedIndices.Count < 1 Then Exit Sub
        setfrequency()
    End Sub

    Sub setfrequency()
        ' The callers only reach here with a selected row, so index 0 of the selection exists.
        Dim selitmindex As Integer = lstp.SelectedIndices(0)
        ' The second argument of InputBox is the dialog caption, here the equal share 1/n.
        Dim givenf As String = InputBox("Enter new theoretical frequency (>=0, <=1)", CStr(1 / lstp.Items.Count), "")
        Dim limit As Integer

        If givenf.Trim = "" Then Exit Sub

        If Not IsNumeric(givenf.Trim) Then Exit Sub
        If CDbl(givenf) <= 1 And CDbl(givenf) >= 0 Then
            lstp.Items(selitmindex).SubItems(1).Text = givenf
        Else
            Exit Sub
        End If

        '-----
        limit = 0
        Dim partsum As Double = 0
        partsum = CDbl(givenf)
        Dim lastvv As Double = 0
        lastvv = partsum

        ' The new value is kept and the last other row absorbs the difference: with rows 0.5
        ' (new), 0.3, 0.4 the sum reaches 1.2, so the last row becomes 1 - (0.5 + 0.3) = 0.2.
        For i As Integer = 0 To lstp.Items.Count - 1
            If i <> selitmindex Then
                limit = i
                lastvv = partsum
                partsum += lstp.Items(i).SubItems(1).Text.ToString
            End If
        Next
        If partsum <> 1 Then
            lstp.Items(limit).SubItems(1).Text = 1 - lastvv
        End If
    End Sub

    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub


    Private Sub chkchisq_CheckedChanged(sender As Object, e As EventArgs) Handles chkchisq.CheckedChanged
        ' The test cannot be enabled without categories, and the list is editable only while the
        ' test is on.
        If lstp.Items.Count = 0 Then chkchisq.Checked = False
        If chkchisq.Checked Then
            lstp.Enabled = True
        Else
            lstp.Enabled = False
        End If
    End Sub

    Private Sub cbxpopslt_mouseRclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
