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

    ' True when the top-level X window with this title is mapped (xwininfo from x11-utils).
    ' Pumps this thread's messages first, so that what a form asked of the X server has been sent.
    Function Mapped(title As String) As Boolean
        Windows.Forms.Application.DoEvents()
        Dim info = Process.Start(New ProcessStartInfo("xwininfo", "-name " & title) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim text = info.StandardOutput.ReadToEnd()
        info.WaitForExit()
        Return text.Contains("IsViewable")
    End Function
End Module

Module Sites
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
