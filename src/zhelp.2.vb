''' <summary>
''' Help text is loaded from form resources.
''' </summary>
Public Class zhelp

    ''' <summary>
    ''' Wired to the nested Exit item, not the top-level one.
    ''' </summary>
    Private Sub DoneToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoneToolStripMenuItem1.Click
        Me.Close()
    End Sub
End Class
