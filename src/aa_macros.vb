' Declares, inside a designer-marked partial Windows Forms class, a set of text box controls and
' the form's working fields, which every method of the class can read and change.
Imports System.Data.OleDb
Imports System.String
Imports System.Math
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these text boxes' events through Handles clauses; each field
    ''' is Nothing until assigned.
    ''' </summary>
    Friend WithEvents datavchkhtm As System.Windows.Forms.TextBox
    Friend WithEvents ssd2epd As System.Windows.Forms.TextBox
    Friend WithEvents vlchg As System.Windows.Forms.TextBox
    Friend WithEvents dtsrpt As System.Windows.Forms.TextBox
    Friend WithEvents d8_varstat As System.Windows.Forms.TextBox
    Friend WithEvents obsstat As System.Windows.Forms.TextBox
    Friend WithEvents obsreg As System.Windows.Forms.TextBox
    Friend WithEvents obsaov As System.Windows.Forms.TextBox
    Friend WithEvents d9_missrpt As System.Windows.Forms.TextBox
    Friend WithEvents obspfl As System.Windows.Forms.TextBox
    Friend WithEvents wrtreadtxt As System.Windows.Forms.TextBox
    Friend WithEvents readtxtfiles As System.Windows.Forms.TextBox
    Friend WithEvents readprojtxtfiles As System.Windows.Forms.TextBox
    Friend WithEvents string2dtname As System.Windows.Forms.TextBox
    Friend WithEvents getdlm As System.Windows.Forms.TextBox
    Friend WithEvents t2_umean As System.Windows.Forms.TextBox
    Friend WithEvents t2_ureg0 As System.Windows.Forms.TextBox
    Friend WithEvents ssd2dat As System.Windows.Forms.TextBox
    Friend WithEvents chkvarname As System.Windows.Forms.TextBox

    Dim nx, ny As Integer
    ''' <summary>
    ''' Each of these Integer fields starts at zero until set.
    ''' </summary>
    Dim nbg, nlg, nrg, nadjv, nmdl As Integer
    Dim xlbl As String
    Dim ylbl As String
    Dim ydist() As String
    ''' <summary>
    ''' The trailing As String types every name before it, so bgp and bglbl are String arrays that
    ''' stay Nothing until sized or assigned; the next two declarations follow the same pattern.
    ''' </summary>
    Dim bvar As String, bgp(), bglbl(), bvlbl As String
    Dim lvar As String, lgp(), lglbl(), lvlbl As String
    Dim rvar As String, rgp(), rglbl(), rvlbl As String
    Dim avlbl As String
    ''' <summary>
    ''' Public, so code outside the form can read or set these strings.
    ''' </summary>
    Public ftStr As String
    Public macros4Table As String
End Class
