Imports promotion

Public Class StartTests
    <Fact>
    Sub TheProgramStartsWithItsWindowHidden()
        Dim program = Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "promotion.exe") & """")
        Try
            Assert.True(WaitFor(Function() MapState("Promotion") = "IsUnMapped"))
            Threading.Thread.Sleep(1000)
            Assert.Equal("IsUnMapped", MapState("Promotion"))
        Finally
            program.Kill()
            program.WaitForExit()
        End Try
    End Sub

    <Fact>
    Sub ClickingTheTrayIconShowsAndHidesTheWindow()
        Using form As New Form1
            form.Show()
            Assert.True(WaitFor(Function() MapState("Promotion") = "IsUnMapped"))
            Raise(form.Promotion, "OnClick")
            Assert.True(form.Visible)
            Assert.True(WaitFor(Function() MapState("Promotion") = "IsViewable"))
            Raise(form.Promotion, "OnClick")
            Assert.False(form.Visible)
            Assert.True(WaitFor(Function() MapState("Promotion") = "IsUnMapped"))
        End Using
    End Sub
End Class
