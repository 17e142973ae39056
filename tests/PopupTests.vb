Imports promotion

' The stand-in's window is hidden through the user32 stand-in from stubs/ (on LD_LIBRARY_PATH).
Public Class PopupTests
    Inherits SiteTests

    <Fact>
    Sub EveryCheckHidesThePromotionSiteWindow()
        Sites.Start()
        Assert.True(WaitFor(Function() MapState("PromotionSite") = "IsViewable"))
        Using form As New Form1
            Raise(form.Timer1, "OnTick")
        End Using
        Assert.Equal("IsUnMapped", MapState("PromotionSite"))
    End Sub

    <Fact>
    Sub EachButtonHidesAShowingPromotionSiteWindow()
        Using form As New Form1
            form.Show()
            ' The window starts hidden; the tray icon shows it, as a user would, once Load's Hide has run.
            Windows.Forms.Application.DoEvents()
            Raise(form.Promotion, "OnClick")
            For Each button In {form.Button1, form.Button2}
                Sites.KillAll()
                Sites.Start()
                Assert.True(WaitFor(Function() MapState("PromotionSite") = "IsViewable"))
                button.PerformClick()
                Assert.Equal("IsUnMapped", MapState("PromotionSite"))
            Next
        End Using
    End Sub
End Class
