' Countdown form: each timer tick decrements the number in txtTime, and the form closes when it
' reaches zero.
Partial Public Class remind
    Private Sub txtTime_TextChanged(sender As Object, e As EventArgs) Handles txtTime.TextChanged
        If CInt(txtTime.Text) = 0 Then
            Me.Close()
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Setting the text raises TextChanged, which performs the zero check.
        txtTime.Text = CStr(CInt(txtTime.Text) - 1)
    End Sub

    Private Sub remind_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centres Label1 horizontally at one third height.
        Label1.Location = New Point(Me.Width \ 2 - Label1.Width \ 2, Me.Height \ 3)
        txtTime.Location = New Point(Me.Width \ 2 - txtTime.Width \ 2, Me.Height \ 3 + Label1.Height)
    End Sub
End Class
