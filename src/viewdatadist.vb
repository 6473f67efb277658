' Shows a block of rows in a ListView for each variable listed in MainFrame.varvw. Each block has
' a light-blue header row whose hidden first column holds the number followed by "-", then a blank
' row, then detail rows whose hidden label is the bare number. Detail text comes from a0.vt
' between a0.bgn and a0.edn and, for numbers above a0.nv, also from fields of a0.vtxt split on
' Chr(0). showAllVarDist rebuilds everything and the add methods append one block. The other
' methods find a block by its "N-" header and walk forward while labels equal "N", so every detail
' row must carry exactly the bare number.
Imports System.Windows.Forms
Imports System.Drawing

Public Class viewdatadist : Inherits ListView

    ''' <summary>
    ''' Index of the header row currently painted pink by showSltVarDist; it is not adjusted when
    ''' rows are inserted or removed, so it is rechecked before use.
    ''' </summary>
    Private curIdx As Integer
    ''' <summary>
    ''' The context menu last built by the right-click handler, kept so it can be disposed before
    ''' the next one is made.
    ''' </summary>
    Private ctxMenu As ContextMenuStrip

    Public Sub New()
        MyBase.New()

        Me.View = View.Details
        Me.FullRowSelect = True
        Me.GridLines = False
        Me.Dock = DockStyle.Fill
        Me.MultiSelect = True
        Me.HoverSelection = True
        Me.AllowDrop = True

        curIdx = 0

        ' The detail column takes the width of MainFrame's right-hand panel at construction time,
        ' so MainFrame must already be laid out when this control is created.
        Dim wdt As Integer = MainFrame.SplitContainer1.Panel2.Width
        ' Width 0 hides the label column; its text ("N-" or "N") serves only as the key that the
        ' block-walking methods match on.
        Me.Columns.Add("#", 0, HorizontalAlignment.Right)
        Me.Columns.Add("Data distribution (click HERE to refresh)", wdt, HorizontalAlignment.Left)
        ' A fixed-pitch font keeps the space padding built in addNewVarDist aligned across rows.
        Me.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

    ''' <summary>
    ''' Expands a collapsed block: varItemIdx is the header row, whose label minus its trailing "-"
    ''' gives the number, and the rows are inserted directly below it.
    ''' </summary>
    Public Sub insertVarDist(varItemIdx As Integer)
        Dim lbl As String = Me.Items(varItemIdx).SubItems(0).Text.Trim
        Dim vi As Integer = Mid(lbl, 1, Len(lbl) - 1)

        Dim item As New ListViewItem
        item = New ListViewItem(vi.ToString.Trim)
        item.SubItems.Add(" ")
        Me.Items.Insert(varItemIdx + 1, item)

        If vi <= a0.nv Then
            Dim e, b As Integer
            e = a0.edn(vi)
            b = a0.bgn(vi) + 1
            ' Each row is inserted at the same slot, starting from a0.edn, which leaves them in
            ' ascending order. With bgn 10 and edn 12, vt(12) goes in first and vt(11) is pushed
            ' above it, so the rows read vt(11), vt(12).
            For i As Integer = e To b Step -1
                item = New ListViewItem(vi.ToString.Trim)
                item.SubItems.Add(a0.vt(i))
                Me.Items.Insert(varItemIdx + 2, item)
            Next
        ElseIf a0.vtxt(vi) > "" Then
            Dim stdt() As String
            Dim idx As Integer = varItemIdx + 1

            stdt = Split(a0.vtxt(vi), Chr(0))
            ' Field 3 of the Chr(0)-separated record holds ";"-separated lines; here there is no
            ' "%" check or two-space indent as in addNewVarDist.
            Dim lvTxt() As String = Split(stdt(3), ";")
            For p As Integer = 0 To UBound(lvTxt)
                item = New ListViewItem(vi.ToString.Trim)
                item.SubItems.Add(lvTxt(p))
                idx += 1
                Me.Items.Insert(idx, item)
            Next
            If a0.bgn(vi) > 0 Then
                For i As Integer = a0.bgn(vi) + 1 To a0.edn(vi)
                    item = New ListViewItem(vi.ToString.Trim)
                    item.SubItems.Add(a0.vt(i))
                    idx += 1
                    Me.Items.Insert(idx, item)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list in the order of MainFrame.varvw, reading each variable number from
    ''' its second column and skipping rows where that is empty.
    ''' </summary>
    Public Sub showAllVarDist()
        Me.Items.Clear()

        Dim item As New ListViewItem
        Dim nv As Integer = MainFrame.varvw.Items.Count
        Dim i As Integer

        For k As Integer = 1 To nv
            Dim tmp As String = MainFrame.varvw.Items(k - 1).SubItems(1).Text.Trim
            If tmp > "" Then
                i = CInt(tmp)

                ' Numbers above a0.nv are built from a0.vtxt and left out entirely when that text
                ' is empty. The others take their header text from a0.vt at a0.bgn and their
                ' details from the following entries up to a0.edn.
                If i > a0.nv Then
                    If a0.vtxt(i) > "" Then
                        Dim q() As String = Split(a0.vtxt(i), Chr(0))
                        item = New ListViewItem(i.ToString.Trim & "-")
                        item.SubItems.Add(q(0) & "    " & q(4))
                        Me.Items.Add(item)
                        item.BackColor = Color.LightBlue

                        item = New ListViewItem(i.ToString.Trim)
                        item.SubItems.Add(" ")
                        Me.Items.Add(item)

                        Dim lvTxt() As String = Split(q(3), ";")
                        For p As Integer = 0 To UBound(lvTxt)
                            item = New ListViewItem(i.ToString.Trim)
                            item.SubItems.Add("  " & lvTxt(p))
                            Me.Items.Add(item)
                        Next

                        If a0.bgn(i) > 0 Then
                            For j As Integer = a0.bgn(i) + 1 To a0.edn(i)
                                item = New ListViewItem(i.ToString.Trim)
                                item.SubItems.Add(a0.vt(j))
                                Me.Items.Add(item)
                            Next
                        End If
                    End If
                Else
                    item = New ListViewItem(i.ToString.Trim & "-")
                    item.SubItems.Add(a0.vt(a0.bgn(i)))
                    Me.Items.Add(item)
                    item.BackColor = Color.LightBlue

                    item = New ListViewItem(i.ToString.Trim)
                    item.SubItems.Add(" ")
                    Me.Items.Add(item)

                    For j As Integer = a0.bgn(i) + 1 To a0.edn(i)
                        item = New ListViewItem(i.ToString.Trim)
                        item.SubItems.Add(a0.vt(j))
                        Me.Items.Add(item)
                    Next
                End If
            End If
        Next
    End Sub

    Public Sub addOrgVarDist(v As Integer)
        Dim item As New ListViewItem(v.ToString.Trim & "-")

        item.SubItems.Add(a0.vt(a0.bgn(v)))
        Me.Items.Add(item)
        item.BackColor = Color.LightBlue

        item = New ListViewItem(v.ToString.Trim)
        item.SubItems.Add(" ")
        Me.Items.Add(item)

        For j As Integer = a0.bgn(v) + 1 To a0.edn(v)
            item = New ListViewItem(v.ToString.Trim)
            item.SubItems.Add(a0.vt(j))
            Me.Items.Add(item)
        Next

    End Sub

    ''' <summary>
    ''' Appends a block built from a0.vtxt, or nothing when that text is blank.
    ''' </summary>
    Public Sub addNewVarDist(v As Integer)
        If a0.vtxt(v).Trim = "" Then Return

        Dim item As ListViewItem
        Dim lb As String = v.ToString.Trim
        Dim q() As String = Split(a0.vtxt(v), Chr(0))
        item = New ListViewItem(lb & "-")
        ' Pads field 0 to 20 characters, with at least 4 spaces, before field 4: a 3-character
        ' name gets 17 spaces, a 30-character one gets 4.
        item.SubItems.Add(q(0) & Space(Math.Max(20 - Len(q(0)), 4)) & q(4))
        Me.Items.Add(item)
        item.BackColor = Color.LightBlue

        item = New ListViewItem(lb)
        item.SubItems.Add(" ")
        Me.Items.Add(item)

        Dim lvTxt() As String
        ' A field 3 starting with "%" is split on commas, anything else on semicolons.
        If Mid(Trim(q(3)), 1, 1) <> "%" Then
            lvTxt = Split(q(3), ";")
        Else
            lvTxt = Split(q(3), ",")
        End If
        For p As Integer = 0 To UBound(lvTxt)
            item = New ListViewItem(lb)
            item.SubItems.Add("  " & lvTxt(p))
            Me.Items.Add(item)
        Next

        If a0.bgn(v) > 0 Then
            For j As Integer = a0.bgn(v) + 1 To a0.edn(v)
                item = New ListViewItem(v.ToString.Trim)
                item.SubItems.Add(a0.vt(j))
                Me.Items.Add(item)

            Next
        End If
    End Sub
    Public Sub showSltVarDist(varid As String)
        ' FindItemWithText matches by prefix from index 0, so "3-" finds the header of 3 but
        ' cannot match "31-" or a detail row, which has no dash.
        Dim item As ListViewItem = Me.FindItemWithText(varid & "-", False, 0)
        If item Is Nothing Then Return
        Dim itemIdx As Integer = item.Index
        Me.TopItem = Me.Items(itemIdx)

        ' The old highlight is reset only if curIdx still lies in range and points at a header,
        ' because rows may have moved since it was stored.
        If curIdx >= 0 AndAlso curIdx < Me.Items.Count AndAlso Me.Items(curIdx).SubItems(0).Text.Trim.EndsWith("-") Then
            Me.Items(curIdx).BackColor = Color.LightBlue
        End If
        curIdx = itemIdx
        Me.Items(curIdx).BackColor = Color.LightPink
    End Sub

    ''' <summary>
    ''' Removes a whole block. The loop counts the header plus the following rows whose label equals
    ''' varid: a header at 5, two rows "3", then "4-" gives i = 3, and running off the end yields
    ''' the same count.
    ''' </summary>
    Public Sub dropSltVarDist(varid As String)
        Dim itemIdx As Integer = Me.FindItemWithText(varid & "-", False, 0).Index

        Dim id As String = varid
        Dim i As Integer = 0
        Do While id = varid
            i += 1
            If itemIdx + i >= Me.Items.Count Then Exit Do
            id = Me.Items(itemIdx + i).SubItems(0).Text.Trim
        Loop

        For j As Integer = 1 To i
            ' Removing at the same index each time works because later rows shift up.
            Me.Items.RemoveAt(itemIdx)
        Next
    End Sub

    ''' <summary>
    ''' Moves the block of varid so it sits right after the block of toid, keeping its row order.
    ''' </summary>
    Public Sub moveItems(varid As String, toid As String)
        Dim itemIdx As Integer = Me.FindItemWithText(varid & "-", False, 0).Index
        Dim id As String = varid
        Dim i As Integer = 0
        Do While id = varid
            i += 1
            If itemIdx + i >= Me.Items.Count Then Exit Do
            id = Me.Items(itemIdx + i).SubItems(0).Text.Trim
        Loop

        ' Rows are kept in slots 1 to i; slot 0 is not used.
        Dim subItems(i) As ListViewItem
        Dim j, k As Integer
        For j = 1 To i
            subItems(j) = Me.Items(itemIdx + j - 1)
        Next

        ' The block is taken out before toid is searched for, so the target position is computed
        ' in the shortened list.
        For j = 1 To i
            Me.Items.RemoveAt(itemIdx)
        Next

        itemIdx = Me.FindItemWithText(toid & "-", False, 0).Index
        id = toid
        k = 0
        Do While id = toid
            k += 1
            If itemIdx + k >= Me.Items.Count Then Exit Do
            id = Me.Items(itemIdx + k).SubItems(0).Text.Trim
        Loop
        ' itemIdx now points at the first row after toid's block, or past the end of the list.
        itemIdx = itemIdx + k

        If itemIdx < Me.Items.Count Then
            ' Inserting from the last row to the first at one fixed index restores the original
            ' order.
            For j = i To 1 Step -1
                Me.Items.Insert(itemIdx, subItems(j))
            Next
        Else
            For j = 1 To i
                Me.Items.Add(subItems(j))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Toggles a block when its header is double-clicked; rows without a trailing "-" are ignored.
    ''' </summary>
    Private Sub dst_mouseDclick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        Dim selItem As ListViewItem = Me.GetItemAt(e.X, e.Y)
        If selItem Is Nothing Then Return
        Dim lb As String = selItem.SubItems(0).Text.Trim
        If Mid(lb, Len(lb)) <> "-" Then Return

        Dim expand As Boolean = True
        Dim id1 As String = ""

        ' expand stays True when detail rows follow the header, and then those rows are removed.
        ' It becomes False when the header is the last row or is directly followed by another
        ' header, and then insertVarDist fills the block.
        Dim j As Integer = selItem.Index + 1
        If j >= Me.Items.Count Then
            expand = False
        Else
            id1 = Me.Items(j).SubItems(0).Text.Trim
            If Mid(id1, Len(id1)) = "-" Then
                expand = False
            End If
        End If

        If Not expand Then
            insertVarDist(selItem.Index)
        Else
            ' drop it
            Do While Mid(id1, Len(id1)) <> "-"
                ' Rows are removed at j until a header is met or the list ends; the header itself
                ' stays so the block can be expanded again.
                Me.Items.RemoveAt(j)
                If j >= Me.Items.Count Then Exit Do
                id1 = Me.Items(j).SubItems(0).Text.Trim
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Runs both a0 steps with False, then rebuilds the list and re-highlights the stored number
    ''' when it is above a0.nv.
    ''' </summary>
    Private Sub refreshVasDist()
        a0.getNewVarDist(False)
        a0.ReadNewVarDst(False)

        Me.showAllVarDist()
        If a0.vidx > a0.nv Then
            Me.showSltVarDist(a0.vidx)
        End If
    End Sub
    Private Sub refreshVasDist1()

        ' Only the first a0 step runs here; the list is not rebuilt until the second menu item is
        ' chosen.
        a0.getNewVarDist(True)
    End Sub


    Private Sub refreshVasDist2()
        a0.ReadNewVarDst(True)

        Me.showAllVarDist()
        If a0.vidx > a0.nv Then
            Me.showSltVarDist(a0.vidx)
        End If
    End Sub

    ''' <summary>
    ''' Acts on right mouse release over a single selected header. The number is stored in a0.vidx
    ''' before the menu opens, and the menu handlers read it from there.
    ''' </summary>
    Private Sub lstvar_mouseRclick(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Return
        If Me.SelectedItems.Count <> 1 Then Return

        Dim varid As String = Me.SelectedItems(0).SubItems(0).Text.ToString.Trim
        If Mid(varid, Len(varid)) <> "-" Then Return

        ' get variable index
        a0.vidx = CInt(Mid(varid, 1, Len(varid) - 1))

        ' a0.vidx is still updated for numbers up to a0.nv, but no menu is shown for them.
        If a0.vidx <= a0.nv Then Return

        If ctxMenu IsNot Nothing Then ctxMenu.Dispose()
        Dim menuStrip As New ContextMenuStrip
        ctxMenu = menuStrip
        menuStrip.Items.Add("Write & run SAS code to refresh distribution", Nothing, AddressOf Me.refreshVasDist1)
        menuStrip.Items.Add("Refresh distribution", Nothing, AddressOf Me.refreshVasDist2)
        menuStrip.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub

    ''' <summary>
    ''' Any column header click rebuilds the full list, as the detail column's caption invites.
    ''' </summary>
    Private Sub lstvar_columnClick(sender As Object, e As EventArgs) Handles Me.ColumnClick
        Me.showAllVarDist()
    End Sub
End Class
