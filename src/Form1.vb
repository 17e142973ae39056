Imports System.Runtime.InteropServices


Public Class Form1
    Const BM_CLICK As Int32 = &HF5, WM_ACTIVATE As Integer = &H6, WA_ACTIVE As Integer = 1
    Dim numero_falhas As Double = 0

    Public Declare Function FindWindow1 _
    Lib "user32" _
    Alias "FindWindowA" (ByVal lpClassName As String, _
 ByVal lpWindowName As String) As IntPtr

    <DllImport("User32")> _
    Private Shared Function ShowWindow(ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer

    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function FindWindow(lpClassName As String, lpWindowName As String) As IntPtr
    End Function
    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function FindWindowEx(parentHandle As IntPtr, childAfter As IntPtr, lclassName As String, windowTitle As String) As IntPtr
    End Function
    <DllImport("user32.dll")> _
    Private Shared Function SendMessage(hwnd As IntPtr, wMsg As Int32, wParam As Int32, lParam As Int32) As IntPtr
    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' The form starts hidden (the Hide waits for the Show that raised Load to finish), and
            ' clicking the tray icon toggles it.
            Promotion.Visible = True
            ShowIcon = False
            ShowInTaskbar = False
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub closeiepop()
        Try
            Dim lResult As Long

            ' A null class name matches any top-level window with this title. The handle found is
            ' hidden with command 0 (SW_HIDE).
            lResult = FindWindow(vbNullString, "PromotionSite")
            If lResult Then
                ShowWindow(lResult, 0)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        closeiepop()
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            Dim local_dos_proc = Process.GetProcesses
            For Each processo In local_dos_proc
                If processo.ProcessName = "PromotionSite" Then
                    If processo.Responding = False Then
                        numero_falhas = numero_falhas + 1
                        ' Six consecutive unresponsive checks at the 5000 ms tick allow about 30
                        ' seconds before the kill. One counter is shared by every process with
                        ' this name.
                        If numero_falhas >= 6 Then


                            processo.Kill()
                            ' The restart is left to Timer_kil, which fires 10000 ms later.
                            Timer_kil.Enabled = True
                            numero_falhas = 0
                        End If
                    Else
                        numero_falhas = 0
                    End If


                End If

            Next
            ' This runs on every tick, so a reappearing popup is hidden again within about five
            ' seconds.
            closeiepop()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer_kil_Tick(sender As Object, e As EventArgs) Handles Timer_kil.Tick
        Try
            ' Disabled first so that each enable produces exactly one restart.
            Timer_kil.Enabled = False
            Dim procs As Process() = Process.GetProcessesByName("PromotionSite")
            ' Any instances still running are killed so that Start leaves a single copy.
            For Each processo In procs

                processo.Kill()
            Next
            Process.Start("PromotionSite.exe")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Promotion_Click(sender As Object, e As EventArgs) Handles Promotion.Click
        Try
            If (Me.Visible) Then
                Me.Visible = False
            Else
                Me.Visible = True

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Every 600000 ms (ten minutes) the program is restarted whether or not it responds, and
    ''' failures here are silently ignored.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Try
            Dim procs As Process() = Process.GetProcessesByName("PromotionSite")
            For Each processo In procs

                processo.Kill()
            Next
            Process.Start("PromotionSite.exe")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        closeiepop()

    End Sub
End Class
