' Handles the controller form's buttons that change Form1's opacity, and its auto-minimize
' checkbox, which copies its state onto Form1's checkbox and calls autominmizeyes or
' autominmizeno.
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading

Partial Public Class controller

    Private Sub LighterButton_Click(sender As Object, e As EventArgs) Handles LighterButton.Click
        If Form1.Opacity = 0 Then
            Exit Sub
        Else
            ' Scales opacity by 0.9 per click, e.g. 1.0 to 0.9 to 0.81, so it shrinks toward zero.
            Form1.Opacity = (Form1.Opacity * 0.9)
        End If

    End Sub

    Private Sub DarkerButton_Click(sender As Object, e As EventArgs) Handles DarkerButton.Click
        If Form1.Opacity = 100 Then
            Exit Sub
        Else
            ' Adds a fixed 0.1 step per click, e.g. 0.81 to 0.91.
            Form1.Opacity = (Form1.Opacity + 0.1)
        End If
    End Sub

    Private Async Sub autominCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles autominCheckBox.CheckedChanged
        If Me.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The box stays disabled across the 4000 ms await, so it can't be toggled again until
            ' the delay ends.
            autominCheckBox.Enabled = False
            Form1.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
            autominmizeyes()
            Await Tasks.Task.Delay(4000)
            autominCheckBox.Enabled = True
        ElseIf Me.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            autominCheckBox.Enabled = False
            Form1.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
            autominmizeno()
            Await Tasks.Task.Delay(4000)
            autominCheckBox.Enabled = True
        Else
            'something went wrong
        End If
    End Sub
End Class
