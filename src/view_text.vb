Public Class view_text
    ' A window that shows a text file (MainFrame.viewtxtfile) or a SAS log (a1_newproject) in txt.
End Class
