Imports System.Reflection

Public Class ObjectFinder
    Public Shared Function CreateObjectInstance(ByVal objectName As String) As Object
        Try
            ' A name without a dot gets the entry assembly's name as prefix, so "MainForm" becomes
            ' "App.MainForm".
            If objectName.LastIndexOf(".") = -1 Then
                objectName = Assembly.GetEntryAssembly.GetName.Name + "." + objectName
            End If
            Return Assembly.GetEntryAssembly.CreateInstance(objectName)
        Catch ex As Exception
            ' Any exception, such as a null name, returns Nothing.
            Return Nothing
        End Try
    End Function
    Public Shared Function CreateForm(ByVal formName As String) As Windows.Forms.Form
        ' An object that isn't a Form throws on this implicit conversion.
        Return CreateObjectInstance(formName)
    End Function
End Class
