' TEMPORARY: removed once each class below is written for real (issue 3).
Public Class cond_missing : Inherits Form : Public txtcond As New TextBox : End Class
Public Class cond_range : Inherits Form : Public txtcond As New TextBox : End Class
Public Class cond_compare : Inherits Form : Public txtcond As New TextBox : End Class
Public Class d8_varoutput : Inherits Form : Public lstnv As New ListView : End Class
