''' <summary>
''' Dialog for choosing one of two exclusive rules for pairing duplicate IDs between two files. Load
''' checks the first box and builds an example text for each rule. Each checkbox handler unchecks
''' the other box and shows its rule's example in txtdupid. OK and Cancel close the form with the
''' matching DialogResult.
''' </summary>
Public Class matchsetting
    ''' <summary>
    ''' Example texts for chkdup1 and chkdup2; they are filled once in Load and read by the checkbox
    ''' handlers.
    ''' </summary>
    Dim txt1, txt2 As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub matchsetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkdup1.Checked = True
        chkdup2.Checked = False
        Dim t As String

        t = "Eg.  File I:  line   ID      File II:  line   ID" & vbCrLf
        t &= "                1    ID01              11     ID01" & vbCrLf
        t &= "                2    ID01              12     ID01" & vbCrLf
        t &= "                                       13     ID01"

        txt1 = t & vbCrLf & "File I line 1 will match with File II line 11; line 2 will match with line 12; output 2 lines"
        txt2 = t & vbCrLf & "File I line 1 will match with File II line 11, and then line 2 with line 11, output 2 lines"
        ' Setting chkdup1 above already ran its handler while txt1 was still Nothing, so the
        ' example text is set here.
        If chkdup1.Checked Then txtdupid.Text = txt1
    End Sub
    Private Sub chkdup1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdup1.CheckedChanged
        ' The two boxes exclude each other; unchecking the other box runs its handler, which
        ' ignores unchecked.
        If chkdup1.Checked Then
            chkdup2.Checked = False
            txtdupid.Text = txt1
        End If
    End Sub
    ''' <summary>
    ''' Handles chkdup2 despite its name, mirroring the chkdup1 handler.
    ''' </summary>
    Private Sub chkdup3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdup2.CheckedChanged
        If chkdup2.Checked Then
            chkdup1.Checked = False
            txtdupid.Text = txt2
        End If
    End Sub
End Class
