' Defines the main application window as a partial Windows Forms class marked as
' designer-generated. It declares the window's controls, menus, dialogs and browser panes, along
' with public fields that other code can read and set to share the current objects, nodes and
' settings. The constructor builds the controls through InitializeComponent. Dispose releases the
' component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so handlers can attach through Handles clauses. Each
    ''' field stays Nothing until assigned, so using one before InitializeComponent has run raises a
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents txtssdpath As System.Windows.Forms.TextBox
    Friend WithEvents lbldstfname As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtwkpath As System.Windows.Forms.TextBox
    Friend WithEvents lblwkpath As System.Windows.Forms.Label
    Friend WithEvents txtprojdesp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtprojname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnvar As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtnobs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtlastdate As System.Windows.Forms.TextBox
    Friend WithEvents lbllastdate As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AutomaticDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopulationSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents txtview As System.Windows.Forms.TextBox
    Friend WithEvents expandAll_trvw As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveChange As System.Windows.Forms.Button
    Friend WithEvents txtssdname As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblsaved As System.Windows.Forms.Label
    Friend WithEvents menuStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btncleanproject As System.Windows.Forms.Button
    Friend WithEvents wbr As System.Windows.Forms.WebBrowser
    Friend WithEvents menuProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAnalyze As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These fields are typed Object, so any object can be stored and members are resolved late at
    ''' run time. curLstObj and curPopSltObj start as Nothing, so callers must check them before
    ''' use.
    ''' </summary>
    Public curLstObj As Object = Nothing
    Public curFormObj As Object
    Public curPopSltObj As Object = Nothing
    Public curNode As Integer
    Public curNodeChild As Integer
    ''' <summary>
    ''' This starts at -1 rather than the Integer default of zero.
    ''' </summary>
    Public dragVarToTable As Integer = -1
    Private m_ChildFormNumber As Integer
    Public varvw As viewVariables
    Public dstvw As viewdatadist
    Public lvwColumnSorter As ListViewColumnSorter
    Public openBlank As Boolean
    ''' <summary>
    ''' A VB array bound is the upper index, so frmSet holds 21 strings (0 to 20) and menuObj holds
    ''' 8 items (0 to 7).
    ''' </summary>
    Public frmSet(20) As String
    Private excludeIndex As String
    Private saspgmfname As String
    Private varshow As Integer
    Private projpwdpath As String
    Private projhtmpath As String
    Private projwebaddress As String
    Private menuObj(7) As ToolStripMenuItem

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents fields refer to real controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose runs even if components.Dispose throws. The container
        ' is released only when disposing is True, and is skipped when components is Nothing.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
