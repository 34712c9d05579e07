Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

' Answers the program's dialogs as a user would, from a timer on the thread that shows them. A
' message box is reported by its text and answered with the next queued DialogResult, else OK; a
' file dialog gets the next queued String typed as its file name, then Open; a colour dialog OK.
Public Module Dialogs

    Public ReadOnly Answers As New Queue(Of Object)
    Private report As Action(Of String)
    Private ReadOnly answered As New HashSet(Of Form)

    Public Sub Install(reporter As Action(Of String))
        report = reporter
        Dim watcher As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler watcher.Tick, AddressOf Answer
        watcher.Start()
    End Sub

    Private Function Field(owner As Object, name As String) As Object
        Return owner.GetType().BaseType.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If answered.Contains(box) OrElse Not box.Visible Then Continue For
            If box.GetType().Name = "MessageBoxForm" Then
                answered.Add(box)
                report("message: " & box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                box.DialogResult = If(Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is DialogResult, CType(Answers.Dequeue(), DialogResult), DialogResult.OK)
            ElseIf box.GetType().Name = "DialogForm" Then
                answered.Add(box)
                Dim dialog As Object = box.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                If TypeOf dialog Is FileDialog Then
                    CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = CStr(Answers.Dequeue())
                    CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                Else
                    box.DialogResult = DialogResult.OK
                End If
            End If
        Next
    End Sub

End Module

' The tests' user interface thread: the program's forms live on it (My.Forms is per thread),
' its message loop runs between the tests' steps, and Dialogs answers its message boxes.
Public Module Ui

    Public ReadOnly Messages As New List(Of String)
    Private marshal As Control

    Public Sub Run(action As Action)
        If marshal Is Nothing Then Start()
        Dim failure As Exception = Nothing
        marshal.Invoke(New MethodInvoker(Sub()
                                             Try
                                                 action()
                                             Catch ex As Exception
                                                 failure = ex
                                             End Try
                                         End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function [Get](Of T)(read As Func(Of T)) As T
        Dim value As T
        Run(Sub() value = read())
        Return value
    End Function

    Private Sub Note(text As String)
        SyncLock Messages
            Messages.Add(text)
        End SyncLock
    End Sub

    ' The tests' working folder holds the program's images folder.
    Private Sub Start()
        Directory.SetCurrentDirectory(WorkingFolder())
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     marshal = New Control()
                                     marshal.CreateControl()
                                     Dialogs.Install(AddressOf Note)
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    ' The overlay as the program makes it (My.Forms.Form1), made anew and shown, its Load run,
    ' after every window of the test before is closed. Its trial timer is stopped: the tests set
    ' its count themselves.
    Public Function Overlay() As Anti_Glare.Form1
        Dim made As Anti_Glare.Form1 = Nothing
        Run(Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    open.Dispose()
                Next
                Anti_Glare.My.MyProject.Forms.Form1 = Nothing
                made = Anti_Glare.My.MyProject.Forms.Form1
                made.Timer1.Stop()
                made.Show()
            End Sub)
        SyncLock Messages : Messages.Clear() : End SyncLock
        Return made
    End Function

    Public Function Seen(text As String) As Boolean
        SyncLock Messages
            Return Messages.Any(Function(message) message.Contains(text))
        End SyncLock
    End Function

    ' Lets the window manager carry out what the program asked of it.
    Public Sub Settle()
        Thread.Sleep(700)
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return [Get](Function() Application.OpenForms.OfType(Of T)().FirstOrDefault())
    End Function

    ' The Settings window, opened from the overlay's menu.
    Public Function Settings(overlay As Anti_Glare.Form1) As Anti_Glare.controller
        Run(Sub() overlay.ShowControlToolStripMenuItem.PerformClick())
        Return OpenForm(Of Anti_Glare.controller)()
    End Function

    ' A mouse button or key as the control receives it from the window system (OnMouseDown...).
    Public Sub Send(target As Control, handler As String, args As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    Public Sub MouseDown(overlay As Form, button As MouseButtons)
        Send(overlay, "OnMouseDown", New MouseEventArgs(button, 1, 20, 20, 0))
    End Sub

    Public Sub MouseUp(overlay As Form, button As MouseButtons)
        Send(overlay, "OnMouseUp", New MouseEventArgs(button, 1, 20, 20, 0))
    End Sub

End Module

' The user's registry (under HOME) and the program's working folder, as the tests find them.
Public Module Machine

    Public Const ImagesFolder As String = "C:\Program Files\Anti-Glare\Images\"

    Public Sub ClearRegistry()
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Anti-Glare", False)
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
    End Sub

    Public Function Stored(key As String, name As String) As Object
        Using opened As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Anti-Glare\" & key)
            Return opened?.GetValue(name)
        End Using
    End Function

    Public Function RunValue() As Object
        Using run As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            Return run?.GetValue("Anti-Glare")
        End Using
    End Function

    Public Sub Store(key As String, name As String, value As String)
        Dim created As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Anti-Glare\" & key)
        created.SetValue(name, value)
        created.Close()
    End Sub

    ' Only the given pictures in the Images folder, each a small bitmap of its own colour.
    Public Sub Pictures(ParamArray names As String())
        For Each old As String In Directory.GetFiles(ImagesFolder)
            File.Delete(old)
        Next
        For Each name As String In names
            Picture(Path.Combine(ImagesFolder, name))
        Next
    End Sub

    Public Sub Picture(file As String)
        Using picture As New Bitmap(4, 4)
            picture.SetPixel(0, 0, Color.FromArgb(file.Length Mod 255, 10, 20))
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ' A new working folder holding the program's images folder.
    Public Function WorkingFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "antiglare-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, ImagesFolder))
        Return folder
    End Function

    ' The program run by the driver in a child process with its own HOME and working folder.
    Public Function Child(scenario As String, Optional proxy As String = Nothing) As (ExitCode As Integer, Output As String)
        Dim folder As String = WorkingFolder()
        Dim start As New ProcessStartInfo("mono", """" & GetType(Machine).Assembly.Location & """ " & scenario) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = folder}
        start.EnvironmentVariables("HOME") = folder
        If proxy IsNot Nothing Then start.EnvironmentVariables("http_proxy") = proxy
        Using running As Process = Process.Start(start)
            Dim output = running.StandardOutput.ReadToEndAsync()
            Dim errors = running.StandardError.ReadToEndAsync()
            If Not running.WaitForExit(60000) Then running.Kill()
            running.WaitForExit()
            Return (running.ExitCode, output.Result & errors.Result)
        End Using
    End Function

End Module
