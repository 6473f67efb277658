Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' VB array bounds are inclusive: each of these holds 51 slots, indices 0 to 50.
    ''' </summary>
    Dim x(50) As String
    Dim xb(50) As String
    Dim y(50) As String
    Dim yb(50) As String
    Dim mdl(3) As String
    Dim adjvlbl(3) As String
    Dim adjvlist(3) As String
    Public wrtRcode As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base form cleanup still happens if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
