Imports promotion

' Under Mono Process.Responding is always False, so every check counts as unresponsive.
Public Class WatchdogTests
    Inherits SiteTests

    <Fact>
    Sub TheSixthUnresponsiveCheckKillsPromotionSiteAndArmsTheRestart()
        Dim site = Sites.Start()
        Using form As New Form1
            For check = 1 To 5
                Raise(form.Timer1, "OnTick")
            Next
            Assert.False(site.HasExited)
            Assert.False(form.Timer_kil.Enabled)
            Raise(form.Timer1, "OnTick")
            Assert.True(site.WaitForExit(5000))
            Assert.True(form.Timer_kil.Enabled)
        End Using
    End Sub

    <Fact>
    Sub TheRestartLeavesOneNewPromotionSite()
        Dim site = Sites.Start()
        Using form As New Form1
            form.Timer_kil.Enabled = True
            Raise(form.Timer_kil, "OnTick")
            Assert.False(form.Timer_kil.Enabled)
            Assert.True(site.WaitForExit(5000))
            Assert.True(WaitFor(Function() Sites.Running().Length = 1))
        End Using
    End Sub

    <Fact>
    Sub TheTenMinuteTickReplacesPromotionSite()
        Dim site = Sites.Start()
        Using form As New Form1
            Raise(form.Timer2, "OnTick")
            Assert.True(site.WaitForExit(5000))
            Assert.True(WaitFor(Function() Sites.Running().Length = 1))
        End Using
    End Sub
End Class
