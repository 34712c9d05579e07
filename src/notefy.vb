' Warning dialog: ticking the box records a per-user registry key, No quits the whole program, and
' Yes dismisses only this dialog.
Partial Public Class notefy
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.CheckState = CheckState.Checked Then
            Dim newReg As Microsoft.Win32.RegistryKey
            Dim OpenReg As Microsoft.Win32.RegistryKey
            OpenReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\Notify", True)
            ' Creates the key only if missing, so the confirmation appears once; unticking never
            ' removes it.
            If OpenReg Is Nothing Then
                newReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Notify")
                newReg.Close() '//Close registry 
                MsgBox("This warning message is disabled.", MsgBoxStyle.Information) '//Make a message box
            Else
                OpenReg.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' End terminates the whole application immediately.
    ''' </summary>
    Private Sub NoButton_Click(sender As Object, e As EventArgs) Handles NoButton.Click
        End
    End Sub

    Private Sub YesButton_Click(sender As Object, e As EventArgs) Handles YesButton.Click
        Close()
    End Sub
End Class
