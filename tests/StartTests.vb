Imports promotion

Public Class StartTests
    <Fact>
    Sub TheProgramBringsUpItsWindow()
        Dim program = Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "promotion.exe") & """")
        Try
            Assert.True(WaitFor(Function() Mapped("Promotion")))
        Finally
            program.Kill()
            program.WaitForExit()
        End Try
    End Sub

    <Fact>
    Sub ClickingTheTrayIconHidesAndShowsTheWindow()
        Using form As New Form1
            form.Show()
            Assert.True(WaitFor(Function() Mapped("Promotion")))
            Raise(form.Promotion, "OnClick")
            Assert.False(form.Visible)
            Assert.True(WaitFor(Function() Not Mapped("Promotion")))
            Raise(form.Promotion, "OnClick")
            Assert.True(form.Visible)
            Assert.True(WaitFor(Function() Mapped("Promotion")))
        End Using
    End Sub
End Class
