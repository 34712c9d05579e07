Imports Anti_Glare

' The rules the jobs rest on, related cases grouped.
Public Class RuleTests

    <Fact>
    Public Sub Delay_box_keeps_typed_digits_and_ignores_Enter_when_empty()
        ' Starts from an empty store so no setting saved by another test shapes the starting
        ' values.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Dim box As TextBox = window.inntervlTextBox
        Ui.Run(Sub()
                   box.Text = ""
                   ' Each character is inserted at the end, one at a time, as typed input would
                   ' be; only the digits 1 and 2 should remain.
                   For Each typed As Char In "1a b2!$"
                       box.Select(box.TextLength, 0)
                       box.SelectedText = typed
                   Next
               End Sub)
        Assert.Equal("12", Ui.Get(Function() box.Text))
        Ui.Run(Sub() box.Text = "")
        ' Enter on an empty box must change nothing: no reset notice, the overlay's box keeps 7,
        ' and no delay is stored.
        Ui.Run(Sub() Ui.Send(box, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        Assert.False(Ui.Seen("Delay reset"))
        Assert.Equal("7", Ui.Get(Function() overlay.inntervlTextBox.Text))
        Assert.Null(Stored("Image Speed", "Secs"))
    End Sub

    <Fact>
    Public Sub Minimize_answer_NO_leaves_the_overlays_box_unchecked_at_start()
        ClearRegistry()
        ' The answer is stored before the overlay is created, so the check sees the state the
        ' overlay starts with.
        Store("Minimize", "Answer", "NO")
        Dim overlay = Ui.Overlay()
        Assert.False(Ui.Get(Function() overlay.autominCheckBox.Checked))
    End Sub

End Class
