' TEMPORARY: removed once each class below is written for real (issues 3 and 9).
Public Class var_categorize : Inherits Form
    Function d2var(a As String, b As String, c As String, d As String) As String
        Return ""
    End Function
    Function t3var(a As String, b As String, c As String, d As String) As String
        Return ""
    End Function
    Function q4var(a As String, b As String, c As String, d As String) As String
        Return ""
    End Function
    Function q5var(a As String, b As String, c As String, d As String) As String
        Return ""
    End Function
End Class
Public Class var_adjusting : Inherits Form : End Class
Public Class var_derive : Inherits Form : End Class
Public Class var_bindcovar : Inherits Form : End Class
