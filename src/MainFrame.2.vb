' Sets up the main window and rebuilds its menus from configuration. On load it sets the title and
' size and fills menuObj with the seven top-level menus. If a menu string is configured, showMenu
' then replaces their items from it, so menuObj must be filled first. Every generated item and
' sub-item sends its click to menuItemClick, which passes the item's Name to act2menuItemName. On
' resize, a PNG or GIF already shown in the browser pane is shown again through showPNG2wb.
Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    Private Sub MainFrame_rsize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The check applies only when the selected tree node is past index 1 and its child index
        ' is 1. The file name comes from that node's second child.
        If curNode > 1 And curNodeChild = 1 Then
            Dim ftmp As String = trvw.Nodes(curNode).Nodes(1).Text.ToString
            Dim dirtmp = fname2name(ftmp)
            Dim exttmp As String = fname2extension(ftmp).ToString.ToUpper
            ' The image is shown again only if the browser's current document text mentions the
            ' file name. The search ignores case.
            If (exttmp = "PNG" Or exttmp = "GIF") And InStr(wb.DocumentText.ToString, ftmp, CompareMethod.Text) > 0 Then
                Dim wdfn As String = a0.wkpath + "\" & dirtmp & "\" & ftmp
                showPNG2wb(wdfn)
            End If
        End If
    End Sub

    Private Sub MainFrame_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = a0.headline
        If a0.empowerDate > a0.myVerDate Then Me.Text = Me.Text + "  (New version available)"
        ' The window starts at 90% of the work area. It is then raised to 1050x750, but only on
        ' screens whose work area is at least that large.
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9
        If Me.Width < 1050 And Screen.PrimaryScreen.WorkingArea.Width >= 1050 Then Me.Width = 1050
        If Me.Height < 750 And Screen.PrimaryScreen.WorkingArea.Height >= 750 Then Me.Height = 750

        openBlank = False

        menuObj(0) = menuProject
        menuObj(1) = menuData
        menuObj(2) = menuVariable
        menuObj(3) = menuAnalyze
        menuObj(4) = menuStatistics
        menuObj(5) = menuTools
        menuObj(6) = menuHelp

        ' Comparing with "" is true only for a non-empty string, so configured menus replace the
        ' defaults only when a menu string exists.
        If a0.addMenu > "" Then showMenu()
        If a0.addForm > "" Then
            frmSet = Split(a0.addForm, "#####:#####")
        End If
    End Sub


    Sub showMenu()
        Dim curId As Integer = 0
        Dim curType As String = ""
        Dim tmp As String() = Split(Trim(a0.addMenu), "#####:#####")
        ' Sections split on "#####:#####" map by position to menuObj. Any sections past the
        ' seventh are ignored, and blank sections leave that menu as it is.
        For i = 0 To Math.Min(UBound(tmp), 6)
            If Trim(tmp(i)) > "" Then
                menuObj(i).DropDownItems.Clear()
                Dim tmp2() As String = Split(Trim(tmp(i)), ";")
                ' The text after the first colon of the section's first ";" piece becomes the
                ' top-level caption.
                menuObj(i).Text = Split(tmp2(0), ":")(1)
                For j = 1 To UBound(tmp2)
                    Dim tmp3() As String = Split(tmp2(j), ":")
                    If tmp3(0) = "~" Then
                        Dim tmp1 As New ToolStripSeparator
                        menuObj(i).DropDownItems.Add(tmp1)
                    Else
                        Dim newMenu As New ToolStripMenuItem
                        newMenu.Text = tmp3(1)
                        newMenu.Name = Trim(tmp3(0))
                        menuObj(i).DropDownItems.Add(newMenu)
                        AddHandler newMenu.Click, AddressOf menuItemClick
                        ' The prefix before "_" in the item name controls its state. X and T are
                        ' always disabled, UX is disabled when runpcsas is set, and PC is disabled
                        ' when rununixsas is set.
                        curType = Split(tmp3(0), "_")(0).ToUpper.Trim
                        If curType = "X" Or curType = "T" Then newMenu.Enabled = False
                        If curType = "UX" And a0.runpcsas Then newMenu.Enabled = False
                        If curType = "PC" And a0.rununixsas Then newMenu.Enabled = False

                        If UBound(tmp3) > 1 Then
                            For K = 2 To UBound(tmp3) Step 2
                                If tmp3(K) = "~" Then
                                    Dim tmp4 As New ToolStripSeparator
                                    newMenu.DropDownItems.Add(tmp4)
                                Else
                                    newMenu.DropDownItems.Add(tmp3(K + 1), Nothing, AddressOf menuItemClick)
                                    ' Sub-items come as name:text pairs starting at index 2. K=2
                                    ' gives item 0 and K=4 gives item 1, so
                                    ' "PC_run:Run:UX_a:Alpha" adds UX_a at index 0.
                                    curId = K / 2 - 1
                                    newMenu.DropDownItems.Item(curId).Name = tmp3(K)
                                    curType = Split(tmp3(K), "_")(0).ToUpper.Trim
                                    If curType = "X" Or curType = "T" Then newMenu.DropDownItems.Item(curId).Enabled = False
                                    If curType = "UX" And a0.runpcsas Then newMenu.DropDownItems.Item(curId).Enabled = False
                                    If curType = "PC" And a0.rununixsas Then newMenu.DropDownItems.Item(curId).Enabled = False
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub menuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmpItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The trimmed item Name acts as the command key.
        Dim tmp As String = tmpItem.Name.ToString.Trim

        act2menuItemName(tmp)
    End Sub

End Class
