' Runs the program itself (its own Main) in this process, with a timer that plays one scenario on
' it and answers its message boxes, printing each as "message: <text>". The tests start it as a
' child process for the jobs that end the program: mono AntiGlare.Tests.exe <scenario>.
Module Driver

    Private ticks As Integer

    Sub Main(args As String())
        Dialogs.Install(AddressOf Console.WriteLine)
        Dim player As New Timer With {.Interval = 250}
        AddHandler player.Tick, Sub() Play(args(0), player)
        player.Start()
        Anti_Glare.My.MyApplication.Main(args)
    End Sub

    Private Sub Play(scenario As String, player As Timer)
        ticks += 1
        If ticks < 4 Then Exit Sub
        Dim overlay As Anti_Glare.Form1 = Anti_Glare.My.MyProject.Forms.Form1
        Select Case scenario
            Case "exit"
                overlay.ExitToolStripMenuItem.PerformClick()
            Case "notice-no"
                Application.OpenForms.OfType(Of Anti_Glare.notefy)().First().NoButton.PerformClick()
            Case "left-click"
                player.Stop()
                Dim before As Double = overlay.Opacity
                Ui.MouseDown(overlay, MouseButtons.Left)
                Console.WriteLine("opacity before " & before & " after " & overlay.Opacity)
                End
            Case "unlock"
                player.Stop()
                overlay.UnlockToolStripMenuItem.PerformClick()
                Dim unlock As Anti_Glare.secure = Application.OpenForms.OfType(Of Anti_Glare.secure)().First()
                For press As Integer = 1 To 5
                    unlock.Button1.PerformClick()
                Next
            Case "date-check"
                ' The clock jumps to second 8; the date check comes at the next tick.
                If ticks = 4 Then overlay.txtTime.Text = "8"
            Case "used-today"
                ' As if an earlier run today had stored the date the check found.
                If ticks = 4 Then overlay.txtTime.Text = "8"
                If overlay.dattdyTextBox.Text <> "" AndAlso CInt(overlay.txtTime.Text) < 29 Then
                    Dim used As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Anti-Glare\Date")
                    used.SetValue("lstdateis", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(overlay.dattdyTextBox.Text)))
                    used.Close()
                    overlay.txtTime.Text = "29"
                End If
            Case "expire"
                If ticks = 4 Then overlay.txtTime.Text = "1799"
        End Select
    End Sub

End Module
