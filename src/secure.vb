' Unlock dialog that counts attempts in a text box. A matching code stores the entered names under
' the current user's registry hive, and the fifth attempt logs the user off instead.
Imports Microsoft.Win32


Public Class secure
    Public Sub saveinfo()

        ' The two names are joined with no separator.
        Dim combinedtxt As String = firstnamebox.Text.ToString + secndnambox.Text.ToString
        Dim saverkey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Username", True)
        If saverkey Is Nothing Then
            saverkey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Username")
        End If
        saverkey.SetValue("dkm5kd73vq7", combinedtxt)
        saverkey.Close()
        MsgBox("Program unlocked. Congratulations" + Chr(13) + "Please restart the progam.")

    End Sub
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click

        ' The attempt count lives in the counttries text box, so empty or non-numeric text throws
        ' here.
        Dim counts As Integer = counttries.Text
        counts += 1
        counttries.Text = counts

        ' This check runs before the code comparison, so the code entered on the fifth attempt is
        ' never compared.
        If counts = 5 Then
            Process.Start("shutdown", "-l -t 00")
            Application.Exit()
        End If

        If codeentrybox.Text = "h6*uUuTf%!gKl160Xx" Then
            saveinfo()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click

        codeentrybox.Text = ""
        ' Hiding rather than closing keeps the attempt count on the form.
        Me.Hide()
    End Sub
End Class
