Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

' Answers the program's dialogs as a user would, from a timer on the thread that shows them. A
' message box is reported by its text and answered with the next queued DialogResult, else OK; a
' file dialog gets the next queued String typed as its file name, then Open; a colour dialog OK.
' A dialog keeps its answer and gets it again on every tick until it has closed.
Public Module Dialogs

    Public ReadOnly Answers As New Queue(Of Object)
    Private report As Action(Of String)
    Private opening As Boolean
    Private ReadOnly ready As New Dictionary(Of Object, Integer)

    Public Sub Install(reporter As Action(Of String))
        report = reporter
        Dim pending As New Dictionary(Of Form, Object)
        Dim watcher As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler watcher.Tick, Sub() Answer(pending)
        watcher.Start()
    End Sub

    Private Function Field(owner As Object, name As String) As Object
        Dim type As Type = owner.GetType()
        Do While type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    Private Sub Answer(pending As Dictionary(Of Form, Object))
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim kind As String = box.GetType().Name
            If Not box.Visible Then pending.Remove(box)
            If Not box.Visible OrElse (kind <> "MessageBoxForm" AndAlso kind <> "DialogForm") Then Continue For
            Dim dialog As Object = If(kind = "DialogForm", Field(box, "owner"), Nothing)
            If Not pending.ContainsKey(box) Then
                If dialog Is Nothing Then report("message: " & box.Text & ": " & CStr(Field(box, "msgbox_text")))
                If TypeOf dialog Is FileDialog OrElse (dialog Is Nothing AndAlso Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is DialogResult) Then
                    pending(box) = Answers.Dequeue()
                Else
                    pending(box) = DialogResult.OK
                End If
            End If
            If TypeOf dialog Is FileDialog Then
                Open(dialog, CStr(pending(box)))
            Else
                box.DialogResult = CType(pending(box), DialogResult)
            End If
        Next
    End Sub

    ' Types the file name and presses Open once the file list is ready. Mono's list makes
    ' thumbnails of its pictures on a worker that holds a lock while it waits for this thread:
    ' Open takes that lock (a press then hangs) and closes the list (a thumbnail made after that
    ' ends the process). Ready: listed, every picture with its thumbnail, for five ticks in a row;
    ' the press holds the lock.
    Private Sub Open(dialog As Object, name As String)
        Dim list As ListView = Field(dialog, "mwfFileView")
        Dim thumbnails As Object = Field(list, "thumbCreator")
        Dim ticks As Integer
        ready.TryGetValue(dialog, ticks)
        ready(dialog) = If(thumbnails IsNot Nothing AndAlso list.Items.Cast(Of ListViewItem)().All(AddressOf Thumbnailed), ticks + 1, 0)
        If opening OrElse ready(dialog) < 5 OrElse Not Monitor.TryEnter(Field(thumbnails, "lockobject")) Then Exit Sub
        opening = True
        Try
            CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = name
            CType(Field(dialog, "openSaveButton"), Button).PerformClick()
        Finally
            opening = False
            Monitor.Exit(Field(thumbnails, "lockobject"))
        End Try
    End Sub

    Private Function Thumbnailed(item As ListViewItem) As Boolean
        Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim entry As Object = item.GetType().GetProperty("FSEntry", Members).GetValue(item)
        Return entry Is Nothing OrElse Not CBool(entry.GetType().GetMethod("IsImageFile", Members).Invoke(entry, Nothing)) OrElse
            entry.GetType().GetProperty("Image", Members).GetValue(entry) IsNot Nothing
    End Function

End Module

' The tests' user interface thread: the program's forms live on it (My.Forms is per thread),
' its message loop runs between the tests' steps, and Dialogs answers its message boxes.
Public Module Ui

    Public ReadOnly Messages As New List(Of String)
    Private marshal As Control

    Public Sub Run(action As Action)
        If marshal Is Nothing Then Start()
        Dim failure As Exception = Nothing
        Dim running As IAsyncResult = marshal.BeginInvoke(New MethodInvoker(Sub()
                                                                              Try
                                                                                  action()
                                                                              Catch ex As Exception
                                                                                  failure = ex
                                                                              End Try
                                                                          End Sub))
        ' A step that doesn't end (a dialog nobody answers) fails its test; the tests after it
        ' get a new thread.
        If Not running.AsyncWaitHandle.WaitOne(60000) Then
            marshal = Nothing
            Throw New TimeoutException("The program's thread did not finish the step within 60 s: a dialog is left open.")
        End If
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

    Private Sub Start()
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

    ' Reads a value until it is the expected one, for what the window manager or a timer does in
    ' its own time; after 10 s, the last value read.
    Public Function Eventually(Of T)(read As Func(Of T), expected As T) As T
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Dim value As T = [Get](read)
        Do Until Equals(value, expected) OrElse waited.ElapsedMilliseconds > 10000
            Thread.Sleep(100)
            value = [Get](read)
        Loop
        Return value
    End Function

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

    ' The tests work in a working folder of their own, holding the program's images folder.
    Sub New()
        Directory.SetCurrentDirectory(WorkingFolder())
    End Sub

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
