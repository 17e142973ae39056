<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ' Raises a component's event the way it raises it itself, so that the form's Handles wiring runs.
    Sub Raise(component As Object, onMethod As String)
        component.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(component, {EventArgs.Empty})
    End Sub

    Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim watch = Stopwatch.StartNew()
        Do Until condition()
            If watch.ElapsedMilliseconds > 20000 Then Return False
            Threading.Thread.Sleep(200)
        Loop
        Return True
    End Function

    ' The map state of the top-level X window with this title (xwininfo from x11-utils): IsViewable,
    ' IsUnMapped, or "" when there is none. This thread's messages are pumped first, so that what a
    ' form asked of the X server has been sent.
    Function MapState(title As String) As String
        Windows.Forms.Application.DoEvents()
        Dim info = Process.Start(New ProcessStartInfo("xwininfo", "-name " & title) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim output = info.StandardOutput.ReadToEnd()
        info.WaitForExit()
        Return Text.RegularExpressions.Regex.Match(output, "Map State: (\w+)").Groups(1).Value
    End Function
End Module

Module Sites
    Function Start() As Process
        Return Process.Start("PromotionSite.exe")
    End Function

    Function Running() As Process()
        Return Process.GetProcessesByName("PromotionSite")
    End Function

    Sub KillAll()
        For Each site In Running()
            site.Kill()
        Next
        Assert.True(WaitFor(Function() Running().Length = 0))
    End Sub
End Module

' For tests that start the stand-in from stubs/ (on PATH): each starts and ends with no PromotionSite.
Public MustInherit Class SiteTests
    Implements IDisposable

    Protected Sub New()
        Sites.KillAll()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sites.KillAll()
    End Sub
End Class
