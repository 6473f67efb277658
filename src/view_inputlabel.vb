''' <summary>
''' Dialog that walks the user through the rows of MainFrame.varvw, taking a label for each variable
''' and, for variables with codes, a label for each code. Each variable's record is read from
''' a0.vtxt as a Chr(0)-separated string and split into f; its tab-separated codes are in f(2) and
''' their labels in f(5). labelVarId or labelVarCode fill the controls, and saveinput writes the
''' edited parts back by rejoining f. entMode picks the path: 0 labels the variable and offers
''' preset codings, while 1 steps through its codes via curcodeidx. Next, Enter and Exit all call
''' saveinput before moving on, and each save appends fixed-column lines to a running history shown
''' in txthistory.
''' </summary>
Public Class view_inputlabel
    ''' <summary>
    ''' sltcode holds the coding chosen for the current variable: a preset text such as "1=No
    ''' 2=Yes", the custom text from txtcode, "0" for the continuous option, or empty for none.
    ''' varid is the row's key into a0.vtxt, and vtxt is the record read for it.
    ''' </summary>
    Dim sltcode, vtxt, varid As String
    ''' <summary>
    ''' Parts of the current record split on Chr(0), plus its codes (vc) and code labels (vb) split
    ''' on tab; the same index in vc and vb refers to the same code.
    ''' </summary>
    Dim f(), vc(), vb() As String
    Dim txthis As String
    ''' <summary>
    ''' sltvidx is the current row of MainFrame.varvw; entMode 0 labels a variable and 1 labels its
    ''' codes; curcodeidx is 1-based into vc and vb.
    ''' </summary>
    Dim sltvidx, entMode, curcodeidx, nvc As Integer
    Private Sub view_inputlabel_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        txthis = ""
        curcodeidx = 0
    End Sub
    ''' <summary>
    ''' Loads row vidx in variable mode, or closes the dialog when vidx is past the last row.
    ''' </summary>
    Sub labelSltVidx(vidx As Integer)
        MainFrame.varvw.SelectedItems.Clear()
        MainFrame.varvw.Items(vidx).Selected = True
        MainFrame.varvw.dropVarCCode()

        If vidx < (MainFrame.varvw.Items.Count) Then
            entMode = 0
            varid = MainFrame.varvw.Items(vidx).SubItems(1).Text.Trim
            sltvidx = vidx
            ' The id text from column 1 goes through CInt, so the row must hold a numeric id.
            vtxt = a0.vtxt(CInt(varid.Trim))

            ' Only a record that is non-empty after trimming is loaded into the controls.
            If vtxt.Trim > "" Then
                labelVarId(vtxt)
            End If

        Else
            Me.Close()
            MainFrame.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Loads row vidx in code mode, keeping codeidx so that saveinput knows which code label to
    ''' store.
    ''' </summary>
    Public Sub labelSltVcode(vidx As Integer, codeidx As Integer)
        MainFrame.varvw.SelectedItems.Clear()
        MainFrame.varvw.Items(vidx).Selected = True
        MainFrame.varvw.dropVarCCode()

        entMode = 1
        varid = MainFrame.varvw.Items(vidx).SubItems(1).Text.Trim
        sltvidx = vidx
        vtxt = a0.vtxt(CInt(varid.Trim))

        curcodeidx = codeidx
        labelVarCode(vtxt, codeidx)
    End Sub
    ''' <summary>
    ''' cidx is 1-based, so cidx 1 shows vc(0) and prefills its stored label vb(0), with a prompt
    ''' such as "Enter label for: SEX = 1". Any option buttons shown are hidden first, so only the
    ''' text box is live.
    ''' </summary>
    Public Sub labelVarCode(vv As String, cidx As Integer)

        rbn1.Hide()
        rbn2.Hide()
        rbn3.Hide()
        rbn4.Hide()
        rbn5.Hide()

        f = Split(vv, Chr(0))
        f(0) = f(0).ToUpper
        vc = Split(f(2), vbTab)
        vb = Split(f(5), vbTab)

        lblslt.Hide()

        lblenter.Text = "Enter label for: " & f(0) & " = " & vc(cidx - 1)
        txtinput.Text = vb(cidx - 1)

    End Sub

    ''' <summary>
    ''' Resets all six options, then shows only the ones that fit this variable's code set,
    ''' preselects the one matching its current labels, and prefills the variable label.
    ''' </summary>
    Public Sub labelVarId(vv As String)
        Dim fc(), fb() As String
        Dim tmp1 As String
        Dim fmt As Integer


        rbn1.Hide()
        rbn2.Hide()
        rbn3.Hide()
        rbn4.Hide()
        rbn5.Hide()
        rbn6.Hide()
        txtcode.Hide()
        cmdClear.Hide()

        rbn1.Checked = False
        rbn2.Checked = False
        rbn3.Checked = False
        rbn4.Checked = False
        rbn5.Checked = False
        rbn6.Checked = False
        sltcode = ""

        f = Split(vv, Chr(0))
        f(0) = f(0).ToUpper
        vc = Split(f(2), vbTab)
        vb = Split(f(5), vbTab)

        ' A nonzero f(1) marks a variable that already has codes; saveinput sets it to the code
        ' count or to "0".
        If CDbl(f(1)) > 0 Then
            rbn6.Show()
            txtcode.Show()

            ' Works on copies fc and fb, sorted by code in string order with labels swapped in
            ' step, so the summary matches the preset texts whatever the stored order. For
            ' example, codes "2","1" with labels "Yes","No" become "1=No 2=Yes". In string order
            ' "10" sorts before "2".
            fc = Split(f(2), vbTab)
            fb = Split(f(5), vbTab)
            tmp1 = ""

            ' Sorting
            For i = 0 To UBound(fc) - 1
                For j = i + 1 To UBound(fc)
                    If fc(j) < fc(i) Then
                        tmp1 = fc(j)
                        fc(j) = fc(i)
                        fc(i) = tmp1
                        tmp1 = fb(j)
                        fb(j) = fb(i)
                        fb(i) = tmp1
                    End If
                Next
            Next

            ' tmp1 becomes the current coding as one line such as "0=No 1=Yes". fmt becomes 1 if
            ' any label differs from its code, meaning labels were set earlier.
            tmp1 = Trim(fc(0)) & "=" & Trim(fb(0))
            fmt = 0
            If Trim(fb(0)) <> Trim(fc(0)) Then fmt = 1
            For j = 1 To UBound(fc)
                tmp1 = tmp1 & " " & Trim(fc(j)) & "=" & Trim(fb(j))
                If Trim(fb(j)) <> Trim(fc(j)) Then fmt = 1
            Next

            ' The sorted codes concatenated, e.g. "01" or "123", select which preset list is
            ' offered below.
            Dim cc2 As String = Join(fc, "")

            ' Sex/gender presets are chosen when either the name or the existing label is SEX or
            ' GENDER.
            If f(0) = "SEX" Or f(0) = "GENDER" Or f(4).ToUpper = "SEX" Or f(4).ToUpper = "GENDER" Then
                If cc2 = "01" Then
                    rbn1.Text = "0=Male 1=Female"
                    rbn1.Show()
                    rbn2.Text = "0=Female 1=Male"
                    rbn2.Show()
                    rbn3.Text = "Treat as continuous variable"
                    rbn3.Show()
                ElseIf cc2 = "12" Then
                    rbn1.Text = "1=Male 2=Female"
                    rbn1.Show()
                    rbn2.Text = "1=Female 2=Male"
                    rbn2.Show()
                    rbn3.Text = "Treat as continuous variable"
                    rbn3.Show()
                End If
            Else

                If cc2 = "01" Then
                    rbn1.Text = "0=No 1=Yes"
                    rbn1.Show()
                    rbn2.Text = "0=Low 1=High"
                    rbn2.Show()
                    rbn3.Text = "0=Yes 1=No"
                    rbn3.Show()
                    rbn4.Text = "0=High 1=Low"
                    rbn4.Show()
                    rbn5.Text = "Treat as continuous variable"
                    rbn5.Show()
                ElseIf cc2 = "12" Then
                    rbn1.Text = "1=No 2=Yes"
                    rbn1.Show()
                    rbn2.Text = "1=Low 2=High"
                    rbn2.Show()
                    rbn3.Text = "1=Yes 2=No"
                    rbn3.Show()
                    rbn4.Text = "1=High 2=Low"
                    rbn4.Show()
                    rbn5.Text = "Treat as continuous variable"
                    rbn5.Show()
                ElseIf cc2 = "012" Then
                    rbn1.Text = "0=Low 1=Middle 2=High"
                    rbn1.Show()
                    rbn2.Text = "Treat as continuous variable"
                    rbn2.Show()
                ElseIf cc2 = "123" Then
                    rbn1.Text = "1=Low 2=Middle 3=High"
                    rbn1.Show()
                    rbn2.Text = "Treat as continuous variable"
                    rbn2.Show()
                ElseIf cc2 = "0123" Then
                    rbn1.Text = "0=Q1 1=Q2 2=Q3 3=Q4"
                    rbn1.Show()
                    rbn3.Text = "Treat as continuous variable"
                    rbn3.Show()
                ElseIf cc2 = "1234" Then
                    rbn1.Text = "1=Q1 2=Q2 3=Q3 4=Q4"
                    rbn1.Show()
                    rbn2.Text = "Treat as continuous variable"
                    rbn2.Show()
                ElseIf cc2 = "01234" Then
                    rbn1.Text = "0=Q1 1=Q2 2=Q3 3=Q4 4=Q5"
                    rbn1.Show()
                    rbn2.Text = "Treat as continuous variable"
                    rbn2.Show()
                ElseIf cc2 = "12345" Then
                    rbn1.Text = "1=Q1 2=Q2 3=Q3 4=Q4 5=Q5"
                    rbn1.Show()
                    rbn2.Text = "Treat as continuous variable"
                    rbn2.Show()
                Else
                    ' Any other code set offers only the continuous option; a custom coding can
                    ' still be typed through rbn6 and txtcode.
                    rbn1.Text = "Treat as continuous variable"
                    rbn1.Show()
                End If

            End If 'If f(0) = "SEX" Or f(0) = "GENDER"

            cmdClear.Show()
            ' Lists the codes in stored order, comma-separated, e.g. "(1,2)".
            lblslt.Text = "Select coding for: " & f(0) & " (" & Replace(f(2), vbTab, ",") & ")"
            lblslt.Show()

            ' A preset is checked only if its text equals tmp1 exactly, so labels "0=No 1=Yes"
            ' tick the "0=No 1=Yes" option.
            Dim tmp0 As Integer
            tmp0 = 0
            If tmp1 = rbn1.Text And rbn1.Visible Then
                rbn1.Checked = True
                tmp0 = 1
            End If
            If tmp1 = rbn2.Text And rbn2.Visible Then
                rbn2.Checked = True
                tmp0 = 1
            End If
            If tmp1 = rbn3.Text And rbn3.Visible Then
                rbn3.Checked = True
                tmp0 = 1
            End If
            If tmp1 = rbn4.Text And rbn4.Visible Then
                rbn4.Checked = True
                tmp0 = 1
            End If
            If tmp1 = rbn5.Text And rbn5.Visible Then
                rbn5.Checked = True
                tmp0 = 1
            End If
            ' Labels that match no preset but differ from the codes are shown as custom text under
            ' rbn6, ready to edit.
            If tmp0 = 0 And fmt = 1 Then
                rbn6.Checked = True
                txtcode.Text = tmp1
            End If

        Else
            ' A variable with zero code count but more than one code value gets a "categorical"
            ' option; if it is checked, saveinput sets f(1) to the number of codes.
            If UBound(vc) > 0 Then
                rbn1.Text = "Treat as categorical variable"
                rbn1.Show()
            Else
                lblslt.Hide()
            End If
        End If

        ' The label box starts with the saved label, or with the variable name when no label
        ' exists.
        lblenter.Text = "Enter label for: " & f(0)
        If f(4).Trim > "" Then
            txtinput.Text = f(4)
        Else
            txtinput.Text = f(0)
        End If

    End Sub

    ''' <summary>
    ''' Saves, then either re-enters code mode for the same variable or advances to the next row
    ''' with a non-empty id.
    ''' </summary>
    Private Sub cmdnext_Click(sender As System.Object, e As System.EventArgs) Handles cmdnext.Click
        Dim nvid As String
        If sltvidx > (MainFrame.varvw.Items.Count - 1) Then
            Me.Close()
            Exit Sub
        End If

        Call saveinput()

        ' entMode is read after saveinput, which may just have switched a coded variable into code
        ' mode with curcodeidx 1.
        If entMode = 1 Then
            labelSltVcode(sltvidx, curcodeidx)
        Else
            sltvidx = sltvidx + 1
            If sltvidx > (MainFrame.varvw.Items.Count - 1) Then
                Me.Close()
                Exit Sub
            End If
            nvid = MainFrame.varvw.Items(sltvidx).SubItems(1).Text.Trim

            ' Rows whose id column is blank are skipped; running off the end closes the dialog.
            Do While nvid = ""
                sltvidx = sltvidx + 1
                If sltvidx > (MainFrame.varvw.Items.Count - 1) Then
                    Me.Close()
                    Exit Sub
                End If
                nvid = MainFrame.varvw.Items(sltvidx).SubItems(1).Text.Trim
            Loop
            labelSltVidx(sltvidx)

        End If
    End Sub

    Private Sub cmdexit_Click(sender As System.Object, e As System.EventArgs) Handles cmdexit.Click
        Call saveinput()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the label box does the same as the Next button.
    ''' </summary>
    Private Sub txtinput_keyEnter(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtinput.KeyUp
        Dim nxtv As String
        If e.KeyData = Keys.Return Then
            If sltvidx > (MainFrame.varvw.Items.Count - 1) Then
                Me.Close()
                Exit Sub
            End If

            Call saveinput()

            If entMode = 1 Then
                labelSltVcode(sltvidx, curcodeidx)
            Else
                sltvidx = sltvidx + 1
                If sltvidx > (MainFrame.varvw.Items.Count - 1) Then
                    Me.Close()
                    Exit Sub
                End If

                nxtv = MainFrame.varvw.Items(sltvidx).SubItems(1).Text.Trim
                Do While nxtv = ""
                    sltvidx = sltvidx + 1
                    If sltvidx > (MainFrame.varvw.Items.Count - 1) Then
                        Me.Close()
                        Exit Sub
                    End If
                    nxtv = MainFrame.varvw.Items(sltvidx).SubItems(1).Text.Trim
                Loop
                labelSltVidx(sltvidx)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the typed label (mode 0) or the current code label (mode 1) into the record, updates
    ''' the list view columns, and appends to the history. Mode 0 branches on the code count and
    ''' sltcode, and may hand over to mode 1.
    ''' </summary>
    Public Sub saveinput()

        Dim txt As String

        ' Empty input saves nothing and leaves the mode unchanged. In code mode, Next therefore
        ' shows the same code again.
        If txtinput.Text.Trim = "" Then Exit Sub

        ' A fixed 80-column line; the Mid statement never changes the string's length, so text too
        ' long for its column is cut off.
        txt = Space(80)

        If entMode = 0 Then
            f(4) = txtinput.Text.Trim

            If rbn1.Checked And rbn1.Visible Then sltcode = rbn1.Text.Trim
            If rbn2.Checked And rbn2.Visible Then sltcode = rbn2.Text.Trim
            If rbn3.Checked And rbn3.Visible Then sltcode = rbn3.Text.Trim
            If rbn4.Checked And rbn4.Visible Then sltcode = rbn4.Text.Trim
            If rbn5.Checked And rbn5.Visible Then sltcode = rbn5.Text.Trim
            If rbn6.Checked And rbn6.Visible Then sltcode = txtcode.Text.Trim
            If sltcode = "Treat as continuous variable" Then sltcode = "0"

            ' A variable with no codes keeps its record, except that a checked "categorical"
            ' option sets the count to the number of tab-separated codes.
            If CDbl(f(1)) = 0 Then
                If rbn1.Checked Then
                    f(1) = UBound(Split(f(2), vbTab)) + 1
                    MainFrame.varvw.Items(sltvidx).SubItems(4).Text = f(1)
                End If
                a0.vtxt(CInt(varid)) = Join(f, Chr(0))
                Mid(txt, 1, Len(f(0))) = f(0)
                Mid(txt, 20, Len(f(4))) = f(4)
                txthis = txthis & vbCrLf & txt
                txthistory.Text = txthis
                nvc = 0

            ElseIf sltcode = "0" Then
                f(1) = "0"
                a0.vtxt(CInt(varid)) = Join(f, Chr(0))
                MainFrame.varvw.Items(sltvidx).SubItems(4).Text = f(1)

                Mid(txt, 1, Len(f(0))) = f(0)
                Mid(txt, 20, Len(f(4))) = f(4)
                txthis = txthis & vbCrLf & txt
                txthistory.Text = txthis
                nvc = 0

            ElseIf sltcode > "" Then

                ' Collapses repeated spaces and removes spaces around "=", so "1 = No  2 =Yes"
                ' becomes "1=No 2=Yes".
                sltcode = Trim(StrmultipleSpace2oneSpace(sltcode))
                sltcode = sltcode.Replace(" =", "=")
                sltcode = sltcode.Replace("= ", "=")

                ' Rereads the stored record, which drops the f(4) set above; it is assigned again
                ' before the record is saved.
                f = Split(a0.vtxt(CInt(varid)), Chr(0))
                f(0) = f(0).ToUpper
                vc = Split(f(2), vbTab)
                vb = Split(f(5), vbTab)

                Dim tab(UBound(vc)) As Integer

                ' Each entry is the 1-based position of that code in sltcode, found by
                ' case-insensitive search, or 0 if absent. For "1=No 2=Yes", tab is 1 for "1" and
                ' 6 for "2".
                For j = 0 To UBound(vc)
                    tab(j) = InStr(1, " " & sltcode, " " & vc(j).Trim & "=", CompareMethod.Text)
                Next

                ' Each label runs from its code's position up to the next larger position, or to
                ' the end of the text, dropping the code and "=". Position 1 with end 6 gives
                ' "1=No ", then "No ".
                For i = 0 To UBound(vc)
                    Dim tmp As Integer = Len(sltcode) + 1
                    For j = 0 To UBound(vc)
                        If tab(j) > tab(i) And tab(j) < tmp Then tmp = tab(j)
                    Next
                    If tab(i) > 0 Then
                        vb(i) = Mid(Mid(sltcode, tab(i), tmp - tab(i)), Len(vc(i)) + 2)
                    Else
                        ' A code missing from the typed coding gets its own code as label.
                        vb(i) = vc(i)
                    End If

                    ' f(2) and f(5) are rebuilt tab-joined in vc order, so the codes keep their
                    ' stored order.
                    If i > 0 Then
                        f(2) = f(2) & vbTab & vc(i)
                        f(5) = f(5) & vbTab & vb(i)
                    Else
                        f(2) = vc(i)
                        f(5) = vb(i)
                    End If
                Next

                f(4) = txtinput.Text.Trim
                a0.vtxt(CInt(varid)) = Join(f, Chr(0))

                Mid(txt, 1, Len(f(0))) = f(0)
                Mid(txt, 20, Len(f(4))) = f(4)
                txthis = txthis & vbCrLf & txt
                ' Writes one history row per code, with the code in column 5 and its label in
                ' column 25.
                For i = 0 To UBound(vb)
                    txt = Space(80)
                    Mid(txt, 5, Len(vc(i))) = vc(i)
                    Mid(txt, 25, Len(vb(i))) = vb(i)
                    txthis = txthis & vbCrLf & txt
                Next
                txthistory.Text = txthis
                nvc = UBound(vc) + 1
                MainFrame.varvw.showVarCCode()

            ElseIf CDbl(f(1)) > 0 Then
                a0.vtxt(CInt(varid)) = Join(f, Chr(0))

                Mid(txt, 1, Len(f(0))) = f(0)
                Mid(txt, 20, Len(f(4))) = f(4)
                txthis = txthis & vbCrLf & txt
                txthistory.Text = txthis

                curcodeidx = 1
                entMode = 1

            End If

            If sltvidx > (MainFrame.varvw.Items.Count - 1) Then Exit Sub
            ' Shows the saved variable label in column 3 of the list view.
            MainFrame.varvw.Items(sltvidx).SubItems(3).Text = f(4)

        Else
            ' Relies on f, vc and vb left by labelVarCode for this variable, and stores the label
            ' at curcodeidx - 1.
            vb(curcodeidx - 1) = txtinput.Text.Trim
            f(5) = Join(vb, vbTab)
            a0.vtxt(CInt(varid)) = Join(f, Chr(0))

            txt = Space(80)
            Mid(txt, 5, Len(vc(curcodeidx - 1))) = vc(curcodeidx - 1)
            Mid(txt, 25, Len(vb(curcodeidx - 1))) = vb(curcodeidx - 1)
            txthis = txthis & vbCrLf & txt
            txthistory.Text = txthis

            ' Code mode ends after the code whose index equals the count in f(1). With a count of
            ' 3, the third save returns to mode 0 and Next moves to the next variable.
            If curcodeidx = CDbl(f(1)) Then
                entMode = 0
                nvc = UBound(vb) + 1
                MainFrame.varvw.showVarCCode()
            Else
                curcodeidx = curcodeidx + 1
                entMode = 1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each option handler unchecks the other five and mirrors its text into sltcode, turning the
    ''' continuous option into "0".
    ''' </summary>
    Private Sub rbn1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbn1.CheckedChanged
        If rbn1.Checked Then
            rbn2.Checked = False
            rbn3.Checked = False
            rbn4.Checked = False
            rbn5.Checked = False
            rbn6.Checked = False
            sltcode = rbn1.Text.Trim
            If sltcode = "Treat as continuous variable" Then sltcode = "0"
        End If
    End Sub

    Private Sub rbn2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbn2.CheckedChanged
        If rbn2.Checked Then
            rbn1.Checked = False
            rbn3.Checked = False
            rbn4.Checked = False
            rbn5.Checked = False
            rbn6.Checked = False
            sltcode = rbn2.Text.Trim
            If sltcode = "Treat as continuous variable" Then sltcode = "0"
        End If
    End Sub

    Private Sub rbn3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbn3.CheckedChanged
        If rbn3.Checked Then
            rbn1.Checked = False
            rbn2.Checked = False
            rbn4.Checked = False
            rbn5.Checked = False
            rbn6.Checked = False
            sltcode = rbn3.Text.Trim
            If sltcode = "Treat as continuous variable" Then sltcode = "0"
        End If
    End Sub

    Private Sub rbn4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbn4.CheckedChanged
        If rbn4.Checked Then
            rbn1.Checked = False
            rbn2.Checked = False
            rbn3.Checked = False
            rbn5.Checked = False
            rbn6.Checked = False
            sltcode = rbn4.Text.Trim
            If sltcode = "Treat as continuous variable" Then sltcode = "0"
        End If
    End Sub

    Private Sub rbn5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbn5.CheckedChanged
        If rbn5.Checked Then
            rbn1.Checked = False
            rbn2.Checked = False
            rbn3.Checked = False
            rbn4.Checked = False
            rbn6.Checked = False
            sltcode = rbn5.Text.Trim
            If sltcode = "Treat as continuous variable" Then sltcode = "0"
        End If
    End Sub

    ''' <summary>
    ''' txtcode is copied when rbn6 is checked. saveinput reads txtcode again, so later edits still
    ''' count.
    ''' </summary>
    Private Sub rbn6_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbn6.CheckedChanged
        If rbn6.Checked Then
            rbn1.Checked = False
            rbn2.Checked = False
            rbn3.Checked = False
            rbn4.Checked = False
            rbn5.Checked = False
            sltcode = txtcode.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' Clears every option and the chosen coding, so saveinput takes the branch that has no coding.
    ''' </summary>
    Private Sub cmdClear_Click(sender As Object, e As System.EventArgs) Handles cmdClear.Click
        rbn1.Checked = False
        rbn2.Checked = False
        rbn3.Checked = False
        rbn4.Checked = False
        rbn5.Checked = False
        rbn6.Checked = False
        sltcode = ""
    End Sub


    ''' <summary>
    ''' Quotes, apostrophes and colons become spaces and tabs are removed; a tab in a code label
    ''' would add an extra entry when f(5) is split on tab.
    ''' </summary>
    Private Sub txtinput_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtinput.TextChanged
        txtinput.Text = Replace(txtinput.Text.ToString, """", " ")
        txtinput.Text = Replace(txtinput.Text.ToString, "'", " ")
        txtinput.Text = Replace(txtinput.Text.ToString, ":", " ")
        txtinput.Text = Replace(txtinput.Text.ToString, vbTab, "")
    End Sub

    ''' <summary>
    ''' Opens help keyed by this form's name.
    ''' </summary>
    Private Sub btnaboutme_Click(sender As Object, e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

End Class
