Imports Microsoft.Win32
Imports System.IO
Imports System.Threading

Public Class controller

    Private Sub DimmerButton_Click(sender As Object, e As EventArgs) Handles DimmerButton.Click
        Dim newvalue As Integer
        newvalue = 0
        If Form1.Opacity = 0 Then
            Exit Sub
        Else
            ' Each click scales the tint's opacity down by a tenth, making the screen lighter. For
            ' example, 0.6 becomes 0.54, then 0.486. Multiplying never reaches zero exactly.
            Form1.Opacity = (Form1.Opacity * 0.9)
        End If

    End Sub

    Private Sub literButton_Click(sender As Object, e As EventArgs) Handles literButton.Click
        Dim newvalue As Integer
        newvalue = 0
        If Form1.Opacity = 100 Then
            Exit Sub
        Else
            ' Each click adds a flat 0.1, making the screen darker. For example, 0.54 becomes
            ' 0.64. Form.Opacity clamps anything above 1 to 1.
            Form1.Opacity = (Form1.Opacity + 0.1)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked Then
            savcolor()
            Form1.WindowState = FormWindowState.Minimized
        Else

        End If
    End Sub

    Sub savcolor()
        Dim saveb As String
        Dim saver As String
        Dim saveg As String
        Dim savea As String
        Dim savecol = Form1.BackColor
        ' The components are held as strings, so the registry stores text. For example, an alpha
        ' of 255 is stored as "255".
        savea = savecol.A
        saver = savecol.R
        saveg = savecol.G
        saveb = savecol.B
        Form1.BackColor = System.Drawing.Color.FromArgb(savea, saver, saveg, saveb)
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Desktop", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Desktop")
        End If
        registryKey.SetValue("Color A", savea)
        registryKey.SetValue("Color R", saver)
        registryKey.SetValue("Color G", saveg)
        registryKey.SetValue("Color B", saveb)
        registryKey.Close()
        MsgBox("Current color saved sucessfully!", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged

        If Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The box is disabled during the write and pause so it cannot be toggled again in
            ' between.
            CheckBox2.Enabled = False
            Windowsstart()
            Thread.Sleep(4000)
            CheckBox2.Enabled = True
        ElseIf Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            CheckBox2.Enabled = False
            nowindowstart()
            Thread.Sleep(4000)
            CheckBox2.Enabled = True
        Else
            'something went wrong
        End If
    End Sub
    Sub Windowsstart()
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run\\", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run\\Anti-Glare\\")
        End If
        ' A value under the current user's Run key makes Windows launch the program at logon. The
        ' quoted exe path is followed directly by the /maximized and /regrun flags.
        registryKey.SetValue("Anti-Glare", """C:\Program Files\Anti-Glare\anti-glare.exe""/maximized/regrun")
        registryKey.Close()
    End Sub
    Sub nowindowstart()
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run", True)
        If registryKey Is Nothing Then

        Else
            ' DeleteValue with one argument throws ArgumentException when the value is absent.
            ' This relies on Windowsstart having written "Anti-Glare" first.
            registryKey.DeleteValue("Anti-Glare")
            registryKey.Close()
        End If

    End Sub

    Private Sub autominCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles autominCheckBox.CheckedChanged
        If Me.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            autominCheckBox.Enabled = False
            Form1.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
            autominmizeyes()
            Thread.Sleep(4000)
            autominCheckBox.Enabled = True
        ElseIf Me.autominCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            autominCheckBox.Enabled = False
            autominmizeno()
            Thread.Sleep(4000)
            autominCheckBox.Enabled = True
        Else
            'something went wrong
        End If
    End Sub
    Sub autominmizeyes()
        Dim re As String = "Yes"
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Minimize", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Minimize")
        End If
        ' The stored answers differ in case, "Yes" and "NO", so anything reading them must compare
        ' exactly.
        registryKey.SetValue("Answer", re)
        registryKey.Close()
    End Sub
    Sub autominmizeno()
        Dim re As String = "NO"
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Minimize", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Minimize")
        End If
        registryKey.SetValue("Answer", re)
        registryKey.Close()
    End Sub

    Private Sub britenessCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles britenessCheckBox.CheckedChanged
        If Me.britenessCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            britenessCheckBox.Enabled = False
            savbriteness()
            Thread.Sleep(4000)
            britenessCheckBox.Enabled = True
        ElseIf Me.britenessCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            britenessCheckBox.Enabled = False
            delbritenesskey()
            Thread.Sleep(4000)
            britenessCheckBox.Enabled = True
        Else
            'something went wrong
        End If
    End Sub

    Sub savbriteness()
        Dim lvl As Double
        lvl = Form1.Opacity
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Brightness", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Brightness")
        End If
        ' Double.ToString uses the current culture, so the stored text may use a comma, for
        ' example "0,54".
        registryKey.SetValue("Opcty", lvl.ToString)
        registryKey.Close()
        MsgBox("Brightness setting saved sucessfully!", MsgBoxStyle.Exclamation)
    End Sub

    Sub delbritenesskey()
        Dim lvl As String = "0.6"
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Brightness", True)
        If registryKey Is Nothing Then
        Else
            ' Brightness is reset to "0.6" rather than deleted. Nothing happens when the key does
            ' not exist yet.
            registryKey.SetValue("Opcty", lvl.ToString)
            registryKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' The form stays disabled while it copies Form1's image choice, because
    ''' imgsCheckBox_CheckedChanged returns at once when Me.Enabled is False. Copying the state
    ''' therefore does not save it again or show the message box.
    ''' </summary>
    Private Sub controller_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Enabled = False
        If Form1.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        Thread.Sleep(2000)
        Me.Enabled = True
    End Sub

    Private Sub imgsCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles imgsCheckBox.CheckedChanged
        ' Changes made while the form is disabled (during loading) only mirror Form1's state and
        ' must not trigger saving.
        If Me.Enabled = False Then
            Exit Sub
        End If
        If Me.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            inntervlTextBox.Visible = True
            imgsCheckBox.Enabled = False
            Form1.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
            savimgchoice()
            Thread.Sleep(2000)
            imgsCheckBox.Enabled = True
            Form1.imgsTimer.Enabled = True
            Form1.imgsTimer.Start()
            '
            Dim fPath As String = "C:\Program Files\Anti-Glare\Images\"
            ' GetFiles throws if the folder does not exist. The first entry it returns becomes the
            ' starting background.
            Dim fEntries As Array = IO.Directory.GetFiles(fPath)
            Dim i As Integer = 0
            Dim FileItem As String
            For Each FileItem In fEntries
                i = i + 1
            Next
            ' With no files, the timer is still left running, but no image is set.
            If i = 0 Then
                Exit Sub
            End If
            Dim img As Image = Image.FromFile(fEntries(0).ToString)
            Form1.BackgroundImage = img
        ElseIf Me.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            inntervlTextBox.Visible = False
            inntervlTextBox.Text = "secs"
            imgsCheckBox.Enabled = False
            Form1.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
            Form1.imgsTimer.Stop()
            Form1.imgsTimer.Enabled = False
            Form1.BackgroundImage = Nothing
            savimgchoice()
            Thread.Sleep(2000)
            imgsCheckBox.Enabled = True
        Else
            'something went wrong
        End If

    End Sub

    Sub savimgchoice()
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Images", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Images")
        End If
        ' Only Checked and Unchecked write a value, so an indeterminate box leaves Display
        ' unchanged.
        If Me.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            registryKey.SetValue("Display", "True".ToString)
            MsgBox("Image(s) will be shown.", MsgBoxStyle.Information)
        End If
        If Me.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            registryKey.SetValue("Display", "False".ToString)
            MsgBox("Image(s) will be not shown.", MsgBoxStyle.Information)
        End If
        registryKey.Close()
    End Sub

    Sub savimgplaybckspeed()
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Image Speed", True)
        If registryKey Is Nothing Then
            registryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Image Speed")
        End If
        ' Secs is written only while images are enabled. It holds whatever text is left after
        ' filtering.
        If Me.imgsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            registryKey.SetValue("Secs", inntervlTextBox.Text.ToString)
        End If
        registryKey.Close()
    End Sub
 
    Private Sub CpyImgesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CpyImgesToolStripMenuItem.Click
        Dim ofd As New System.Windows.Forms.OpenFileDialog
        ofd.Title = "Please Select Image Files"
        ofd.Filter = "Images|*.jpg;*.gif;*.png;*.bmp"
        ofd.FileName = ""
        ofd.InitialDirectory = "C:\Program Files\Anti-Glare\Images\"
        ofd.Multiselect = True
        If ofd.ShowDialog() = DialogResult.OK Then
            Dim destinationFolder = "C:\Program Files\Anti-Glare\Images\"
            For Each sourceFile In ofd.FileNames
                ' A file whose name already exists in the Images folder is skipped, never
                ' overwritten.
                If System.IO.File.Exists(IO.Path.Combine(destinationFolder, IO.Path.GetFileName(sourceFile))) = False Then
                    System.IO.File.Copy(sourceFile, IO.Path.Combine(destinationFolder, IO.Path.GetFileName(sourceFile)), False)
                End If
            Next
        End If
        MsgBox("Files imported sucessfully!", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub inntervlTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles inntervlTextBox.KeyDown
        ' A delay is applied only on Enter with some text. Form1 receives it before it is saved.
        If e.KeyCode = Keys.Enter And Me.inntervlTextBox.Text <> "" Then
            inntervlTextBox.Enabled = False
            Form1.inntervlTextBox.Text = inntervlTextBox.Text.ToString
            MsgBox("Delay reset to " & inntervlTextBox.Text.ToString & " seconds.")
            Call savimgplaybckspeed()
            inntervlTextBox.Enabled = True
        End If
    End Sub

    Private Sub inntervlTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles inntervlTextBox.MouseUp
        ' Clicking clears the "secs" placeholder so typing starts from an empty box.
        If inntervlTextBox.Text = "secs".ToString Then
            Me.inntervlTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Any character found in allowedchar is removed, so lowercase letters, spaces and the listed
    ''' symbols are removed and digits remain. Setting Text below raises this event again, and that
    ''' second pass finds nothing left to remove.
    ''' </summary>
    Private Sub inntervlTextBox_TextChanged(sender As Object, e As EventArgs) Handles inntervlTextBox.TextChanged
        ' The "secs" placeholder must pass through untouched, or its letters would be removed as
        ' soon as it is set.
        If inntervlTextBox.Text = "secs".ToString Then
            Exit Sub
        End If
        Dim numberofcharsremoved As Integer
        Dim allowedchar As String = " abcdefghijklmnopqrstuvwxyz!@#$%^&?*()-_=+`~/;'[]\,.<>:{}|"
        Dim sb As String
        sb = inntervlTextBox.Text
        Dim ts As Integer = inntervlTextBox.SelectionStart
        For i As Integer = 0 To inntervlTextBox.Text.Length - 1
            Dim ch As String = inntervlTextBox.Text.Substring(i, 1)
            If allowedchar.Contains(ch) Then
                sb = sb.Replace(ch, String.Empty)
                numberofcharsremoved = 1
            End If
        Next
        inntervlTextBox.Text = sb
        Me.inntervlTextBox.Select(ts - numberofcharsremoved, 0)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Dim confirmwindow As MsgBoxResult
        Dim mstxtr As String = "Do you want to close settings now?"
        Dim mstxtl As String = "Close settings?"
        Dim MyType As MsgBoxStyle
        MyType = MsgBoxStyle.YesNo
        confirmwindow = MsgBox(mstxtr, MyType, mstxtl)
        ' Only the settings window closes. Form1 is left as it is.
        If confirmwindow = MsgBoxResult.Yes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub
End Class
