''' <summary>
''' A Close call in the Done menu item's click handler shuts this window.
''' </summary>
Public Class zhelp

    Private Sub DoneToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles DoneToolStripMenuItem1.Click
        Me.Close()
    End Sub
End Class
