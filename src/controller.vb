Imports Microsoft.Win32

Partial Public Class controller

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each call scales opacity by 0.9, e.g. 0.8 becomes 0.72.
    ''' </summary>
    Private Sub LightenOverlay(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Form1.Opacity <> 10 Then
            Form1.Opacity = Form1.Opacity * 0.9
        End If
        Me.WindowState = FormWindowState.Minimized
        Form1.BringToFront()
    End Sub

    ''' <summary>
    ''' Each call adds 0.1, e.g. 0.6 becomes 0.7. Form.Opacity clamps values above 1.0.
    ''' </summary>
    Private Sub DarkenOverlay(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Form1.Opacity <> 100 Then
            Form1.Opacity = Form1.Opacity + 0.1
        End If
        MsgBox("darker")
        Me.WindowState = FormWindowState.Minimized
        Form1.BringToFront()
    End Sub

    ''' <summary>
    ''' Only checking saves. Unchecking leaves the stored colour as it is.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.CheckState = CheckState.Checked Then
            Call savcolor()
            Form1.WindowState = FormWindowState.Minimized

        End If
    End Sub
    ''' <summary>
    ''' Copies Form1's four channels and writes each one as a decimal string, e.g. 255 becomes
    ''' "255". Rebuilding BackColor from them keeps the same ARGB.
    ''' </summary>
    Public Sub savcolor()
        Dim col = (Form1.BackColor)
        Dim InvA As String = col.A
        Dim InvR As String = col.R
        Dim InvG As String = col.G
        Dim InvB As String = col.B
        Form1.BackColor = Color.FromArgb(InvA, InvR, InvG, InvB)


        Dim Key As RegistryKey
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Desktop", True)
        ' OpenSubKey returns Nothing when the key is absent. CreateSubKey creates every missing
        ' level of the path.
        If Key Is Nothing Then Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Desktop")
        Key.SetValue("Color A", InvA)
        Key.SetValue("Color R", InvR)
        Key.SetValue("Color G", InvG)
        Key.SetValue("Color B", InvB)
        'Closing the Subkey.
        Key.Close()
        MsgBox("Current color saved sucessfully!", MsgBoxStyle.Exclamation)

    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Async Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.CheckState = CheckState.Checked Then
            CheckBox2.Enabled = False
            Call Windowsstart()
            Await Threading.Tasks.Task.Delay(4000)
            CheckBox2.Enabled = True

        ElseIf CheckBox2.CheckState = CheckState.Unchecked Then
            CheckBox2.Enabled = False
            Call nowindowstart()
            Await Threading.Tasks.Task.Delay(4000)
            CheckBox2.Enabled = True
        Else

        End If
    End Sub

    Public Sub Windowsstart()

        'This will write a value under the Run subkey.
        Dim RegKey As Microsoft.Win32.RegistryKey
        'This will open a certain sub key.
        RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run\\", True)
        'This will check if the sub key is indeed existing.
        If RegKey Is Nothing Then
            'This will create the Run sub key.
            RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run\\")
        End If
        'This defines the value names, the kind of value and the registry value. The registry value is the path name of the target file.
        RegKey.SetValue("Anti-Glare", """C:\Program Files\Anti-Glare\anti-glare.exe""/maximized/regrun")
        'Closing the Subkey.
        RegKey.Close()
    End Sub

    Public Sub nowindowstart()
        'This will start a sub key under the Run subkey.
        Dim RegKey As Microsoft.Win32.RegistryKey
        'This will open a certain sub key.
        RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run", True)
        'This will check if the sub key is indeed existing.
        If RegKey Is Nothing Then

        Else
            ' DeleteValue throws ArgumentException when no "Anti-Glare" value exists under Run.
            RegKey.DeleteValue("Anti-Glare")
            'This will Close the Subkey.
            RegKey.Close()
        End If

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Answer is "Yes" here but "NO" in autominmizeno, so readers must compare with matching case.
    ''' </summary>
    Public Sub autominmizeyes()
        'This will declare the value to be stored.
        Dim val = "Yes"
        Dim key As RegistryKey
        'This will declare the value and the path where the values are stored.
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Minimize", True)
        If key Is Nothing Then 'if the key is not existing.
            'Creates key if NOT existed
            key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Minimize")
        End If
        'This will set the value.
        key.SetValue("Answer", val)
        'Closing the Subkey.
        key.Close()

    End Sub
    Public Sub autominmizeno()
        'This will declare the value to be stored.
        Dim val = "NO"

        Dim key As RegistryKey
        'This will declare the value and the path where the values are stored.
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Minimize", True)
        If key Is Nothing Then 'if the key is not existing.
            'Creates key if NOT existed
            key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Minimize")
        End If
        'This will set the value.
        key.SetValue("Answer", val)
        'Closing the Subkey.
        key.Close()
    End Sub
    Private Async Sub britenessCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles britenessCheckBox.CheckedChanged
        If britenessCheckBox.CheckState = CheckState.Checked Then
            britenessCheckBox.Enabled = False
            Call savbriteness()

            Await Threading.Tasks.Task.Delay(4000)
            britenessCheckBox.Enabled = True

        ElseIf britenessCheckBox.CheckState = CheckState.Unchecked Then
            britenessCheckBox.Enabled = False

            Call resetbriteness()
            Await Threading.Tasks.Task.Delay(4000)
            britenessCheckBox.Enabled = True


        Else

        End If
    End Sub

    ''' <summary>
    ''' Opacity runs 0.0 to 1.0. ToString uses the current culture, so 0.6 is stored as "0,6" where
    ''' the comma is the decimal separator.
    ''' </summary>
    Sub savbriteness()
        'This will store it into a variable belonging to registry data type
        Dim savedOpacity As Double
        'This will get the current opacity.
        savedOpacity = Form1.Opacity
        'This will declare the value and the path where the values are stored.
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Brightness", True)
        If key Is Nothing Then 'if the key is not existing.

            'Creates key if NOT existed

            key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Brightness")


        End If
        'This will set the value.
        key.SetValue("Opcty", savedOpacity.ToString)


        'Closing the Subkey.
        key.Close()
        MsgBox("Brightness setting saved sucessfully!", MsgBoxStyle.Exclamation)

    End Sub

    ''' <summary>
    ''' Unchecking resets Opcty to "0.6" instead of deleting it. If the key was never created,
    ''' nothing is written.
    ''' </summary>
    Sub resetbriteness()
        Dim Key As RegistryKey
        Dim defaultOpacity = "0.6"
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Brightness", True)
        If Key Is Nothing Then ' if key not existed then

        Else
            Key.SetValue("Opcty", defaultOpacity.ToString)

            Key.Close()

        End If


    End Sub

    ''' <summary>
    ''' Runs while the form is disabled, so mirroring Form1's rotation state into imgsCheckBox hits
    ''' the guard in imgsCheckBox_CheckedChanged. It then neither re-saves nor shows a message
    ''' box on open. Keep Me.Enabled = False ahead of any checkbox change here.
    ''' </summary>
    Private Sub controller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Enabled = False
        getfavritimg()


        If Form1.imgsCheckBox.CheckState = CheckState.Checked Then
            imgsCheckBox.CheckState = CheckState.Checked

        End If


        Threading.Thread.Sleep(2000)
        Me.Enabled = True

    End Sub
    Private Async Sub imgsCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgsCheckBox.CheckedChanged
        ' Lets controller_Load set imgsCheckBox without side effects. Any other code that changes this
        ' checkbox while the form is disabled is ignored too.
        If Me.Enabled = False Then Exit Sub
        If imgsCheckBox.CheckState = CheckState.Checked Then
            inntervlTextBox.Visible = True
            imgsCheckBox.Enabled = False
            Form1.imgsCheckBox.CheckState = CheckState.Checked
            Call savimgchoice()
            ' Waits on this thread: the rotation starts after it, and "Use one image" must not
            ' turn the rotation off in between.
            Threading.Thread.Sleep(2000)
            imgsCheckBox.Enabled = True

            Form1.imgsTimer.Enabled = True
            Form1.imgsTimer.Start()

            Dim MyDir As String = "C:\Program Files\Anti-Glare\Images\"
            ' GetFiles throws DirectoryNotFoundException when the folder is absent. Its result is
            ' not guaranteed to be sorted, so "first image" depends on file system order.
            Dim strFileInMyDir As Array = System.IO.Directory.GetFiles(MyDir)
            Dim intNums As Integer
            Dim strFile As String
            For Each strFile In strFileInMyDir
                intNums += 1
            Next
            ' With no files, the timer is already started and no background image is set.
            If intNums = 0 Then Exit Sub

            ' Image.FromFile keeps the file open until the image is disposed. A first file that
            ' isn't a picture leaves the background as it is; the rotation goes on.
            Try
                Dim imgg As Image = Image.FromFile(strFileInMyDir(0).ToString)
                If Form1.BackgroundImage IsNot Nothing Then Form1.BackgroundImage.Dispose()
                Form1.BackgroundImage() = imgg
            Catch ex As OutOfMemoryException
            End Try
            If intNums > 1 Then Form1.imgsTimer.Enabled = True


        ElseIf imgsCheckBox.CheckState = CheckState.Unchecked Then
            inntervlTextBox.Visible = False
            inntervlTextBox.Text = "5"
            Form1.imgsCheckBox.CheckState = CheckState.Unchecked
            Form1.imgsTimer.Stop()
            Form1.imgsTimer.Enabled = False
            ' The background is cleared only when no single image is chosen, so a picked image
            ' survives turning rotation off.
            If Me.FavriteTextBox.Text = "" AndAlso Form1.BackgroundImage IsNot Nothing Then Form1.BackgroundImage.Dispose()
            If Me.FavriteTextBox.Text = "" Then Form1.BackgroundImage() = Nothing
            Call savimgchoice()

            Await Threading.Tasks.Task.Delay(2000)
            imgsCheckBox.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Display is stored as the strings "True" or "False", not as a boolean.
    ''' </summary>
    Public Sub savimgchoice()

        Dim Key As RegistryKey
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Images", True)
        If Key Is Nothing Then Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Images")

        If imgsCheckBox.CheckState = CheckState.Checked Then
            Key.SetValue("Display", "True")
            MsgBox("Image(s) will be shown.", MsgBoxStyle.Information)

        End If


        If imgsCheckBox.CheckState = CheckState.Unchecked Then
            Key.SetValue("Display", "False")
            MsgBox(" Multiple images will be not shown.", MsgBoxStyle.Information)

        End If
        'Closing the Subkey.
        Key.Close()

    End Sub
    ''' <summary>
    ''' Secs is written only while rotation is on. Otherwise the key is just opened or created.
    ''' </summary>
    Public Sub savimgplaybckspeed()
        Dim Key As RegistryKey
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Image Speed", True)
        If Key Is Nothing Then Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Image Speed")
        If imgsCheckBox.CheckState = CheckState.Checked Then Key.SetValue("Secs", inntervlTextBox.Text.ToString)

        Key.Close()

    End Sub

    Private Sub CpyImgesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpyImgesToolStripMenuItem.Click
        '---CREATE new instance of open file dialog---
        Dim OpenFileDialog1 As New OpenFileDialog
        '---display dialog box---
        With OpenFileDialog1
            .Title = "Please Select Image Files"
            .Filter = "Images|*.jpg;*.gif;*.png;*.bmp"
            .FileName = ""
            .InitialDirectory = "C:\Program Files\Anti-Glare\Images\"
            .Multiselect = True
        End With
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Dim targetPath As String = "C:\Program Files\Anti-Glare\Images\"
            For Each srcPath In OpenFileDialog1.FileNames
                'cycle through each file selected
                ' Use Path class to manipulate file and directory paths.
                Dim strOpathFileName As String = System.IO.Path.Combine(targetPath, System.IO.Path.GetFileName(srcPath))

                ' Files with an existing name are skipped. Copy with overwrite False would throw
                ' on them.
                If System.IO.File.Exists(strOpathFileName.ToString) = False Then
                    System.IO.File.Copy(srcPath, strOpathFileName, False)
                End If

            Next
        End If
        ' Shown even when the dialog was cancelled or nothing was copied.
        MsgBox("Files imported sucessfully!", MsgBoxStyle.Exclamation)

    End Sub


    Private Sub inntervlTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inntervlTextBox.KeyDown
        ' Empty text is ignored. Form1 receives the delay, and counts it from 0, before it is saved.
        If e.KeyCode = Keys.Enter And inntervlTextBox.Text <> "" Then
            inntervlTextBox.Enabled = False
            Form1.inntervlTextBox.Text = Me.inntervlTextBox.Text.ToString
            Form1.imgTime.Text = "0"
            MsgBox("Delay reset to " & Me.inntervlTextBox.Text.ToString & " seconds.")
            Call savimgplaybckspeed()
            inntervlTextBox.Enabled = True

        End If
    End Sub

    Private Sub inntervlTextBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles inntervlTextBox.MouseUp
        ' Clears the "secs" placeholder on click.
        If inntervlTextBox.Text = "secs" Then
            inntervlTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Removes the space, lowercase letters and the listed punctuation. Uppercase letters and other
    ''' characters pass. Replace drops every copy of a character, but textLength is at most 1.
    ''' Example: "1a2a" with the caret at 4 becomes "12" with the caret at 3. Setting Text raises
    ''' this event again, and that pass finds nothing to remove.
    ''' </summary>
    Private Sub inntervlTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inntervlTextBox.TextChanged
        If inntervlTextBox.Text = "" Then Exit Sub
        Dim selectionindex As Integer, textLength As Integer = 0
        Dim targetchars As String = " abcdefghijklmnopqrstuvwxyz!@#$%^&?*()-_=+`~/;'[]\,.<>:{}|"
        Dim newtext As String = inntervlTextBox.Text
        selectionindex = inntervlTextBox.SelectionStart
        For counter As Integer = 0 To inntervlTextBox.Text.Length - 1
            Dim character As String
            character = inntervlTextBox.Text.Substring(counter, 1)
            ' if this character is part of our targeted characters
            ' to filter out, then remove it from the text
            If targetchars.Contains(character) = True Then
                newtext = newtext.Replace(character, String.Empty)
                textLength = 1
            End If

        Next
        inntervlTextBox.Text = newtext
        inntervlTextBox.Select(selectionindex - textLength, 0)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim MyMessage As String = "Do you want to close settings now?"
        Dim MyResult As MsgBoxResult
        Dim MyStyle As MsgBoxStyle
        Dim MyTitle As String = "Close settings?"

        MyStyle = MsgBoxStyle.YesNo
        MyResult = MsgBox(MyMessage, MyStyle, MyTitle)

        If MyResult = MsgBoxResult.Yes Then
            Me.Close()

        End If
    End Sub



    Private Sub FavritCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FavritCheckBox.CheckedChanged
        ' Choosing one image turns rotation off first. That runs the rotation handler, which
        ' clears the background only while FavriteTextBox is still empty.
        If FavritCheckBox.CheckState = CheckState.Checked And imgsCheckBox.CheckState = CheckState.Checked Then imgsCheckBox.CheckState = CheckState.Unchecked
        If FavritCheckBox.CheckState = CheckState.Checked Then
            '---CREATE new instance of open file dialog---
            Dim OpenFileDialog3 As New OpenFileDialog
            '---display dialog box---
            With OpenFileDialog3
                .Title = "Please Select a Picture File"
                .Filter = "Pictures|*.jpg;*.gif;*.png;*.bmp"
                .FileName = ""
                .InitialDirectory = "C:\Program Files\Anti-Glare\Images\"

            End With
            ' Kept disabled while the dialog is open and re-enabled on every result that returns.
            FavritCheckBox.Enabled = False
            Dim dlgResult As DialogResult = OpenFileDialog3.ShowDialog
            If dlgResult = DialogResult.OK Then

                Dim neww As String = OpenFileDialog3.FileName
                FavriteTextBox.Text = neww.ToString
                FavritCheckBox.Enabled = True
                FavriteTextBox.Visible = True
                Call savfavritimg()

                Exit Sub
            End If
            If dlgResult = DialogResult.Abort Then
                FavritCheckBox.Enabled = True
                FavritCheckBox.CheckState = CheckState.Unchecked
                Exit Sub
            End If
            ' Unchecking here re-enters this handler through the Unchecked path. It then falls
            ' through to the check below, so "none" is saved before this call returns.
            If dlgResult = DialogResult.Cancel Then
                FavritCheckBox.Enabled = True
                FavritCheckBox.CheckState = CheckState.Unchecked

            End If
        End If
        If FavritCheckBox.CheckState = CheckState.Unchecked Then
            FavriteTextBox.Visible = False
            FavriteTextBox.Text = ""
            Call savfavritimg()
        End If
    End Sub
    ''' <summary>
    ''' Favorite holds the picked path, or "none" when unchecked, and also sets or clears Form1's
    ''' background to match.
    ''' </summary>
    Public Sub savfavritimg()

        Dim Key As RegistryKey
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Images\\", True)
        If Key Is Nothing Then Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Images\\")
        If FavritCheckBox.CheckState = CheckState.Checked Then
            Key.SetValue("Favorite", FavriteTextBox.Text.ToString)
            Dim neww As String = FavriteTextBox.Text.ToString
            ' FromFile throws when the path is missing or not an image. Favorite is written before
            ' this, so the path is stored even then.
            Dim imgg As Image = Image.FromFile(neww)
            If Form1.BackgroundImage IsNot Nothing Then Form1.BackgroundImage.Dispose()
            Form1.BackgroundImage() = imgg
        End If
        If FavritCheckBox.CheckState = CheckState.Unchecked Then
            Key.SetValue("Favorite", "none")
            If Form1.BackgroundImage IsNot Nothing Then Form1.BackgroundImage.Dispose()
            Form1.BackgroundImage() = Nothing
        End If
        Key.Close()

    End Sub
    ''' <summary>
    ''' A missing Favorite value yields the default 0, read as "0", and leaves the textbox
    ''' unchanged. A stored "none" is copied in as-is.
    ''' </summary>
    Public Sub getfavritimg()
        'This will store it into a variable belonging to registry data type.
        Dim Key As RegistryKey
        'This will declare the value and the path where the values are stored.
        Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Images\\", False)
        If Key Is Nothing Then
            'if the key is not existing.

        Else
            Dim valname As String = Key.GetValue("Favorite", 0).ToString
            Key.Close()
            If valname = "0" Then Exit Sub
            Me.FavriteTextBox.Text = valname.ToString
        End If
    End Sub
    Private Sub MultipleTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CloseCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


End Class
