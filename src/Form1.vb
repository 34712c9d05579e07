Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Net.Sockets
Imports System.Net
Imports System.Security.Cryptography


''' <summary>
''' A tinted, semi-transparent screen overlay that restores its colour, opacity, slideshow and
''' click-to-minimise settings from per-user registry keys on load. Two counters drive the rest.
''' Timer1 increments txtTime, and that box's TextChanged handler runs date, registration and
''' daily-use checks at fixed counts and can end the process. imgsTimer increments imgTime, and that
''' box's handler rotates background images from a folder. Registration state is held in paidBox,
''' which remotelookup checks after a download succeeds. Today's date string passes through
''' dattdyTextBox, is stored Base64-encoded in the registry, and is later compared with the decoded
''' copy in datusedTextBox.
''' </summary>
Public Class Form1
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Private Declare Function ShowWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Integer
    Private Const SW_SHOWNORMAL = 1
    Private Const SW_SHOWMINIMIZED = 2
    Private Const SW_SHOWMAXIMIZED = 3
    ''' <summary>
    ''' Bit flags passed to mouse_event in Form1_MouseDown, one press and one release per
    ''' synthesized click.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN = 2
    Public Const MOUSEEVENTF_LEFTUP = 4
    Public Const MOUSEEVENTF_MIDDLEDOWN = 32
    Public Const MOUSEEVENTF_MIDDLEUP = 64
    Public Const MOUSEEVENTF_RIGHTDOWN = 8
    Public Const MOUSEEVENTF_RIGHTUP = 16

    <DllImport("USER32.DLL", EntryPoint:="GetActiveWindow", SetLastError:=True, CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function GetActiveWindowHandle() As IntPtr
    End Function
    <DllImport("USER32.DLL", EntryPoint:="GetWindowText", SetLastError:=True, CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function GetActiveWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal cch As Int32) As Int32
    End Function
    <DllImport("user32.dll", EntryPoint:="GetWindowThreadProcessId", SetLastError:=True)> _
    Private Shared Function GetWindowThreadProcessId(ByVal hwnd As IntPtr, ByRef lpdwProcessId As Int32) As Int32
    End Function
    Private Declare Auto Function PostMessage Lib "USER32.DLL" Alias "PostMessage" (ByVal hWnd As System.IntPtr, ByVal Msg As Int32, ByVal wParam As System.IntPtr, ByVal lParam As System.IntPtr) As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows the notefy form whenever the Notify key is absent; the key is opened read-only only to
    ''' test that it exists, and is closed straight away.
    ''' </summary>
    Public Sub checkfornag()
        Dim notifyKey As RegistryKey
        notifyKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Notify", False)
        If notifyKey Is Nothing Then
            Dim notfy As New notefy
            notfy.Show()
        Else
            notifyKey.Close()
        End If


    End Sub
    ''' <summary>
    ''' Replaces dattdyTextBox's text with the Base64 form of its UTF-8 bytes, so "Jan" becomes
    ''' "SmFu". It works in place, so a second call would encode the already-encoded text.
    ''' </summary>
    Public Sub EncryptData()
        Dim byt As Byte()
        Dim trydata As String = dattdyTextBox.Text
        Dim sEncrypted As String
        byt = System.Text.Encoding.UTF8.GetBytes(trydata)
        sEncrypted = Convert.ToBase64String(byt)
        dattdyTextBox.Text = sEncrypted.ToString()
    End Sub


    ''' <summary>
    ''' EncryptData must run first because the value written is read back from dattdyTextBox. The
    ''' key is created when missing, so the first save on a machine succeeds.
    ''' </summary>
    Public Sub savethedatoday()
        EncryptData()
        Dim setlstdate As RegistryKey
        setlstdate = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Date", True)

        If setlstdate Is Nothing Then
            setlstdate = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Anti-Glare\\Date")
        End If

        setlstdate.SetValue("lstdateis", dattdyTextBox.Text.ToString())
        setlstdate.Close()
    End Sub
    ''' <summary>
    ''' The reverse of EncryptData, applied to datusedTextBox; its text must be valid Base64 or
    ''' Convert.FromBase64String throws.
    ''' </summary>
    Public Sub decryptdate()
        Dim byt As Byte() = Convert.FromBase64String(datusedTextBox.Text.ToString())
        datusedTextBox.Text = System.Text.Encoding.UTF8.GetString(byt)
    End Sub

    ''' <summary>
    ''' Counts in txtTime_TextChanged order the calls: cheksystemdate fills dattdyTextBox with
    ''' today's plain string at 9, this comparison runs at 30 while it is still plain, and
    ''' savethedatoday encodes and stores it at 31. If the stored date decodes to the same string,
    ''' the order page opens and the process ends.
    ''' </summary>
    Public Sub checklstdateused()

        Dim setlstdate As RegistryKey
        setlstdate = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Date", False)
        If setlstdate Is Nothing Then
            Exit Sub
        End If
        Dim lsusedgor As String = setlstdate.GetValue("lstdateis", 0).ToString()
        datusedTextBox.Text = lsusedgor.ToString()
        decryptdate()

        setlstdate.Close()
        If dattdyTextBox.Text.ToString() = datusedTextBox.Text.ToString Then
            OrderToolStripMenuItem.PerformClick()
            WindowState = FormWindowState.Minimized
            MsgBox("Anti-Glare has already been used today!" & Chr(13) & "Order online now to get unlimited program access.", MsgBoxStyle.Information)
            End
        End If
        If lsusedgor = "" Then
            Exit Sub
        End If
        If lsusedgor = "0" Then
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' getimgchoice depends on no earlier step, but getbakcolr and getbriteness must run before the
    ''' form is shown so the restored colour and opacity appear at once.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getbakcolr()
        checkfornag()
        getbriteness()
        getimgchoice()
        checkformin()
    End Sub
    Public Sub plyimgs()

    End Sub
    ''' <summary>
    ''' Display holds a Boolean saved as text, so only "True" starts the slideshow; a missing value
    ''' reads as "0" and leaves it off.
    ''' </summary>
    Public Sub getimgchoice()
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Images", True)
        If key Is Nothing Then
            Exit Sub

        End If

        Dim display As String = key.GetValue("Display", 0).ToString()

        If display.ToString() = "True" Then
            imgsCheckBox.CheckState = CheckState.Checked
            ' getimgspeed copies the interval only while imgsCheckBox is checked, so the check
            ' state has to be set before this call.
            getimgspeed()
            imgsTimer.Enabled = True
            imgsTimer.Start()
        End If
        key.Close()
    End Sub
    Public Sub getimgspeed()
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Image Speed", True)
        If key Is Nothing Then
            Exit Sub
        End If

        ' Secs becomes the tick count at which imgTime_TextChanged swaps images; the two are
        ' compared as text, so "5" matches after the fifth tick.
        Dim secs As String = key.GetValue("Secs", 0).ToString()
        If imgsCheckBox.CheckState = CheckState.Checked Then
            inntervlTextBox.Text = secs.ToString()
        End If
        key.Close()
    End Sub
    Public Sub getbriteness()
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Brightness", True)
        If key Is Nothing Then
            Exit Sub
        End If

        ' Opcty is text parsed by CDbl under the current culture; a missing value reads as 0 and
        ' leaves the overlay fully transparent.
        Dim savedOpacity As String = key.GetValue("Opcty", 0).ToString()
        Opacity = CDbl(savedOpacity)
        key.Close()
    End Sub
    ''' <summary>
    ''' Minimises, then blocks the UI thread for two seconds so another window can become active
    ''' before its title is read into a 256-character buffer.
    ''' </summary>
    Public Sub Test()
        WindowState = FormWindowState.Minimized
        System.Threading.Thread.Sleep(2000)
        Dim WindowTitle As New StringBuilder(256)
        Dim hWnd As IntPtr
        hWnd = GetActiveWindowHandle()
        GetActiveWindowText(hWnd, WindowTitle, WindowTitle.Capacity)
        ' Show Window Title
        MsgBox(WindowTitle.ToString())
    End Sub
    Public Sub lstofapps()
        ListBox1.Items.Clear()
        For Each P As Process In Process.GetProcesses()
            ' And is not short-circuiting, so both conditions are evaluated for every process;
            ' only processes with a visible main window and that one name are listed.
            If (P.MainWindowTitle <> String.Empty) And P.ProcessName = "firefox" Then
                ListBox1.Items.Add(P.ProcessName)
            End If
        Next
    End Sub
    Public Sub getbakcolr()
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Desktop", True)
        If key Is Nothing Then
            Exit Sub
        End If
        Dim A As String = "255"
        Dim R As String = "0"
        Dim G As String = "0"
        Dim B As String = "0"
        ' Each channel is stored as text and converted to Integer when passed to Color.FromArgb,
        ' so every value must parse and lie between 0 and 255 or FromArgb throws. A missing
        ' channel reads as "0"; a missing alpha therefore gives a fully transparent colour.
        A = key.GetValue("Color A", 0).ToString()
        R = key.GetValue("Color R", 0).ToString()
        G = key.GetValue("Color G", 0).ToString()
        B = key.GetValue("Color B", B).ToString()
        key.Close()
        Me.BackColor = Color.FromArgb(A, R, G, B)
    End Sub

    Private Sub LighterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LighterToolStripMenuItem.Click
        If Not Me.Opacity = 0 Then
            ' Lighter means more transparent: each click scales opacity by 0.9, so 0.8 becomes
            ' 0.72 and then 0.648.
            Opacity = Opacity * 0.9
        End If
    End Sub

    Private Sub DarkerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DarkerToolStripMenuItem.Click
        If Not Opacity = 100 Then
            ' Darker adds a fixed 0.1 per click, so 0.72 becomes 0.82.
            Opacity = Opacity + 0.1
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' End stops the process at once, without running the FormClosing or FormClosed handlers.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub ShowControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowControlToolStripMenuItem.Click
        WindowState = FormWindowState.Minimized
        ' A controller is created on every click, but it is shown only when no open form's
        ' ToString (type name plus caption) contains "thecontrol", so a second copy is not
        ' displayed.
        Dim contl As New controller
        Dim frms As Object
        For Each frms In Application.OpenForms
            Dim theFrm As Boolean = frms.ToString().Contains("thecontrol")

            If theFrm Then
                Exit Sub
            End If

        Next
        contl.Show()


    End Sub

    Private Sub Form1_MinimumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MinimumSizeChanged
        WindowState = FormWindowState.Minimized
    End Sub
    Public Declare Auto Function SetCursorPos Lib "User32.dll" (ByVal X As Int32, ByVal Y As Int32) As Long
    Public Declare Auto Function GetCursorPos Lib "User32.dll" (ByRef lpPoint As Point) As Long
    Private Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Int32, ByVal dx As Int32, ByVal dy As Int32, ByVal cButtons As Int32, ByVal dwExtraInfo As Int32)
    ''' <summary>
    ''' A left click either minimises the overlay, when auto-minimise is ticked, or passes through
    ''' to whatever lies beneath it.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If autominCheckBox.CheckState = CheckState.Checked Then
                WindowState = FormWindowState.Minimized
                Exit Sub
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then

            Dim OpacI As Double = Opacity
            ' Opacity 0 hides the overlay so the synthesized click reaches the window underneath;
            ' the 1.5-second sleep blocks the UI thread while that happens.
            Opacity = 0
            Thread.Sleep(1500)
            Dim xX As Long = e.X
            Dim yY As Long = e.Y
            ' Without MOUSEEVENTF_MOVE, mouse_event ignores dx and dy, so the press and release
            ' land at the current cursor position, which is the point that was clicked.
            mouse_event(MOUSEEVENTF_LEFTDOWN, CInt(xX), CInt(yY), 0, 0)
            Thread.Sleep(300)
            mouse_event(MOUSEEVENTF_LEFTUP, CInt(xX), CInt(yY), 0, 0)
            WindowState = FormWindowState.Maximized
            Opacity = OpacI
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Restores and raises the overlay after a pass-through click may have activated the window
        ' beneath it.
        WindowState = FormWindowState.Maximized
        Me.BringToFront()
    End Sub

    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lstofapps()

    End Sub

    Private Sub MinimizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeToolStripMenuItem.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click


        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Dim ghelp As New zhelp
        ghelp.Show()
        Me.WindowState = FormWindowState.Minimized

    End Sub

    ''' <summary>
    ''' Runs on every Timer1 tick because Timer1_Tick rewrites txtTime. At count 5 the registration
    ''' check runs; it may set paidBox through remotelookup. At 9 the date is checked. From 10 on, a
    ''' registered copy stops the timer, so the unpaid checks at 30, 31 and 1800 never fire for it.
    ''' txtTime must always hold an integer or CInt throws.
    ''' </summary>
    Private Sub txtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
        Dim tmr As String = txtTime.Text
        Dim ch As Integer = CInt(tmr)

        If ch = 9 Then
            cheksystemdate()
        End If
        If ch = 5 Then
            checkforuser()
        End If

        If ch >= 10 And paidBox.CheckState = CheckState.Checked Then
            Timer1.Stop()
            Timer1.Enabled = False
        End If

        If ch = 30 And paidBox.CheckState = CheckState.Unchecked Then
            checklstdateused()
        End If

        If ch = 31 And paidBox.CheckState = CheckState.Unchecked Then
            savethedatoday()
        End If
        If ch = 1800 And paidBox.CheckState = CheckState.Unchecked Then
            OrderToolStripMenuItem.PerformClick()
            MsgBox("Time is expired. Buy online now" & Chr(13) & "if you wish to continue today.")
            End
        End If

    End Sub

    Public Sub cheksystemdate()

        ' Requires WebDateBrowser to have loaded its page by count 9; the page's body text is the
        ' date source.
        Dim websitetime As String = WebDateBrowser.Document.Body.OuterText.ToString()

        websitetime = Trim(websitetime)
        Dim len2 As Integer = Len((websitetime))
        ' m is the position of the first space; for a 23-character text whose first space is at 4,
        ' len2 becomes 19.
        Dim m As Integer = (InStr(websitetime, " "))
        Dim m1 As Integer = m - 1
        len2 = len2 - m1 - 1

        Dim websitetime2 As String = Microsoft.VisualBasic.Right(websitetime, len2)
        ' The last four characters are treated as the year and compared below with the system
        ' year.
        Dim year As String = Microsoft.VisualBasic.Right(websitetime, 4)
        Dim colon As Integer = InStr(websitetime, ":")

        ' Keeps the first len2 minus colon characters, where colon is the position of the first
        ' colon, and appends a space and the year.
        Dim wholedate As String = Microsoft.VisualBasic.Left(websitetime, len2 - colon) & " " & year.ToString


        Dim fspace As Integer = InStr(wholedate, " ")


        Dim len4 As Integer = Len(wholedate.ToString())

        len4 = len4 - fspace

        ' removeyear is wholedate without its first word; removedayofweek below is removeyear
        ' without its own first word.
        Dim removeyear As String = Microsoft.VisualBasic.Right(wholedate, len4)
        Dim fonespace As Integer = InStr(removeyear, " ")
        Dim len5 As Integer = Len(removeyear)
        len5 = len5 - fonespace

        Dim removedayofweek As String = Microsoft.VisualBasic.Right(removeyear, len5)
        Dim frspace As Integer = InStr(removedayofweek, " ")

        ' The first word of removedayofweek must match today's day number, or the process ends;
        ' when no space follows it, frspace is 0 and Left receives -1, which throws.
        Dim rmdayof7 As String = Microsoft.VisualBasic.Left(removedayofweek, frspace - 1)

        ' This string is what checklstdateused compares and savethedatoday encodes and stores
        ' later.
        dattdyTextBox.Text = removeyear.ToString()
        Dim todya As String = Today.Date.Day.ToString()

        If Not rmdayof7.ToString() = todya.ToString() Then
            MsgBox("What day is it?")
            End
        End If

        If Not Microsoft.VisualBasic.Right(Date.Today.Year.ToString(), 4).ToString() = year.ToString() Then

            Dim thsyr As Integer = Date.Today.Year
            Dim thesyr As String = thsyr.ToString()
            MsgBox("What year is it?")
            End
        End If


    End Sub
    ''' <summary>
    ''' Only the value "Yes" ticks autominCheckBox, which Form1_MouseDown reads; an empty value, "0"
    ''' or a missing key leaves the current setting.
    ''' </summary>
    Public Sub checkformin()
        ' Minimize with mouse click
        Dim key As RegistryKey
        Dim theans As String = ""
        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Minimize", False)
        If key Is Nothing Then
        Else
            theans = key.GetValue("Answer", 0).ToString()
            key.Close()
            If theans = "" Then
                Exit Sub
            ElseIf theans = "0" Then
                Exit Sub
            ElseIf theans = "Yes" Then
                autominCheckBox.CheckState = CheckState.Checked

            End If

        End If


    End Sub
    Public Sub checkforuser()
        Dim saveusr As RegistryKey
        Dim namesd As String
        saveusr = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Anti-Glare\\Username", False)
        ' Without a Username key the copy runs unregistered. Declining opens the order page when
        ' the browser folder exists, and in every case the remind form is shown.
        If saveusr Is Nothing Then

            WindowState = FormWindowState.Minimized

            Dim theErrors5 As String = "http://www.vendor.example/anti-glare.html"
            Dim theUnlockStr = "No program key found! Are you sure you want to" & Chr(13) & "continue unregistered? You can register online instantly."
            Dim theUnlockShow = "Continue Unregistered?"
            Dim button As Object = MsgBoxStyle.YesNo
            Dim answer As Object = MsgBox(CObj(theUnlockStr), CType(button, MsgBoxStyle), CObj(theUnlockShow))
            Dim DBFolder As String = "c:\Program Files\Internet Explorer"

            If answer = MsgBoxResult.No Then
                Dim result As Boolean = System.IO.Directory.Exists(DBFolder)

                If result.ToString() Then

                    Shell("c:\Program Files\Internet Explorer\iexplore.exe " & theErrors5.ToString(), vbMaximizedFocus)

                End If
            End If


            MsgBox("Anti-Glare will terminate in 15 minutes after starting when Anti-Glare is unregistered.")
            Dim rmnd As New remind
            rmnd.Show()
            Exit Sub
        Else

            ' The stored value plus ".txt" becomes localregval's text; remotelookup uses it both
            ' as the URL path and as the local file name.
            namesd = saveusr.GetValue("dkm5kd73vq7", 0).ToString()
            saveusr.Close()

            Dim locregfilewfiletxt As String = namesd.ToString() & ".txt"

            localregval.Text = ""
            localregval.Text = locregfilewfiletxt


            ' An empty value or the "0" read for a missing value skips the lookup, so paidBox
            ' stays unchecked.
            If namesd = "" Then

                Exit Sub
            ElseIf namesd = "0" Then

                Exit Sub
            Else
                remotelookup()


            End If

        End If


    End Sub
    Public Sub remotelookup()

        Dim siteurl As String = "http://www.vendor.example/".ToString()

        ' Any failure below, such as a failed request, an unwritable file or an escaped path,
        ' leaves paidBox unchanged. Errors jump to ErrorHands, where they are cleared silently.
        On Error GoTo ErrorHands
        Dim remotefullurl As String = siteurl.ToString() & localregval.Text.ToString() ' version 2.0
        Dim locbasedir As String = "C:\Program Files\Anti-Glare\"
        Dim locfulpath As String = Path.GetFullPath(Path.Combine(locbasedir, localregval.Text.ToString())) ' version 2.0
        ' Path.GetFullPath resolves ".." segments, so a name like "..\x.txt" resolves outside the
        ' install folder and the method returns without downloading.
        If Not locfulpath.StartsWith(locbasedir, StringComparison.OrdinalIgnoreCase) Then
            Exit Sub
        End If

        Dim req As System.Net.HttpWebRequest
        req = DirectCast(System.Net.HttpWebRequest.Create(remotefullurl), System.Net.HttpWebRequest)
        Dim resp As System.Net.HttpWebResponse
        resp = DirectCast(req.GetResponse(), System.Net.HttpWebResponse)
        Dim stream As System.IO.Stream = resp.GetResponseStream()
        ' New Byte(100000) gives 100001 bytes, because the bound is the last index; longer
        ' responses are cut off at that size.
        Dim buffer As Byte() = New Byte(100000) {}
        Dim fileStream As FileStream
        Dim rSize As Integer = buffer.Length
        Dim offset As Integer = 0

        ' A Read may return fewer bytes than requested, so reading continues until the buffer is
        ' full or Read returns 0 at end of stream.
        While rSize > 0
            Dim cont As Integer = stream.Read(buffer, offset, rSize)
            If cont = 0 Then
                Exit While
            End If

            offset += cont
            rSize -= cont
        End While

        fileStream = New FileStream(locfulpath.ToString(), FileMode.OpenOrCreate, FileAccess.Write)
        fileStream.Write(buffer, 0, offset)
        stream.Close()
        fileStream.Close()
        ' Reached only after both the download and the file write succeed; this is the point where
        ' the copy becomes registered.
        paidBox.CheckState = CheckState.Checked
        Exit Sub
ErrorHands:
        Err.Clear()
    End Sub

    Private Sub OrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderToolStripMenuItem.Click
        WindowState = FormWindowState.Minimized

        If Not System.IO.Directory.Exists("C:\Program Files\Internet Explorer") Then
            MsgBox("Internet Explorer not found. Please visit:" & Chr(13) & "http://www.vendor.example/anti-glare.html")
            Exit Sub
        End If

        Dim orderPage As String = "http://www.vendor.example/anti-glare.html"
        ' Shell launches the browser executable with the order page as its argument; the existence
        ' check above avoids a failed launch.
        Shell("C:\Program Files\Internet Explorer\iexplore.exe " & orderPage, vbNormalFocus)

    End Sub

    Private Sub UnlockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockToolStripMenuItem.Click

        WindowState = FormWindowState.Minimized

        Dim shsr = New secure
        shsr.Show()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ts As String = txtTime.Text
        Dim ti As Integer = CInt(ts)
        ti = ti + 1
        ' The Integer is converted to text on assignment; each assignment raises
        ' txtTime.TextChanged, which runs the schedule.
        txtTime.Text = ti
    End Sub

    Private Sub imgsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgsTimer.Tick
        Dim tsimg As String = imgTime.Text
        Dim tiimg As Integer = CInt(tsimg)
        tiimg = tiimg + 1
        ' Each tick raises imgTime.TextChanged, which decides whether the background changes.
        imgTime.Text = tiimg
    End Sub

    Private Sub imgTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgTime.TextChanged
        Dim folderPath As String = "C:\Program Files\Anti-Glare\Images\"

        ' Every file in the folder counts, whatever its extension; the order of GetFiles
        ' determines the rotation order.
        Dim fileEntries As Array = IO.Directory.GetFiles(folderPath)
        Dim fileName As String
        Dim numImgs As Integer = 0
        For Each fileName In fileEntries
            numImgs = numImgs + 1
        Next

        ' With no files the slideshow stops. With one file, that file is shown once and the timer
        ' stops.
        If numImgs = 0 Then
            imgsTimer.Stop()
            imgsTimer.Enabled = False
        ElseIf numImgs = 1 Then
            ' A file that isn't a picture leaves the background as it is.
            Try
                Dim img2 = Image.FromFile(fileEntries(0).ToString())
                ' Image.FromFile keeps the file locked until the image is disposed, so the
                ' previous background is disposed before it is replaced.
                If Me.BackgroundImage IsNot Nothing Then Me.BackgroundImage.Dispose()
                Me.BackgroundImage = img2
            Catch ex As OutOfMemoryException
            End Try
            imgsTimer.Stop()
            imgsTimer.Enabled = False

        ElseIf imgTime.Text.ToString() = inntervlTextBox.Text.ToString() Then

            Dim imgIndex As Integer = CInt(CntimgsTextBox.Text)
            ' Guards against the folder having shrunk since the index was stored, which would
            ' otherwise read past the end of fileEntries.
            If imgIndex >= fileEntries.Length Then imgIndex = 0
            Try
                Dim img2 = Image.FromFile(fileEntries(imgIndex).ToString())
                If Me.BackgroundImage IsNot Nothing Then Me.BackgroundImage.Dispose()
                Me.BackgroundImage = img2
            Catch ex As OutOfMemoryException
            End Try

            If imgIndex < fileEntries.Length Then
                imgIndex = imgIndex + 1
                If imgIndex = fileEntries.Length Then
                    CntimgsTextBox.Text = "0"
                    ' Setting imgTime to "0" raises TextChanged again; that nested call only
                    ' counts the files and does nothing more unless the interval is also "0".
                    imgTime.Text = "0"
                    Exit Sub
                Else
                    CntimgsTextBox.Text = imgIndex.ToString()
                    imgTime.Text = "0"
                End If

            End If

        End If

    End Sub
End Class
