''' <summary>
''' Checks the program's starting state and the demo project. After App.Start the main form must be
''' a0 with btnstart disabled. The demo must load five variables, list at least five in varvw, and
''' hold AGE as the first null-separated field of vtxt(2).
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub ProgramStartsAtA0WithTheLicenceGateClosed()
        App.Start()
        Dim mainName = App.Run(Function() EvsaTra.My.MyProject.Application.ApplicationContext.MainForm.Name)
        Assert.Equal("a0", mainName)
        Assert.False(App.Run(Function() App.Forms.a0.btnstart.Enabled))
    End Sub

    <Fact>
    Public Sub DemoProjectOpensWithItsVariables()
        Dim dir = Demo.OpenProject()
        Assert.Equal(5, App.Run(Function() App.Forms.a0.nv))
        Assert.Equal("AGE", App.Run(Function() Split(App.Forms.a0.vtxt(2), vbNullChar)(0)))
        Assert.True(App.Run(Function() App.Forms.MainFrame.varvw.Items.Count) >= 5)
    End Sub
End Class
