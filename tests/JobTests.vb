Imports System.Net
Imports System.Threading
Imports System.Net.Sockets
Imports System.Text
Imports Anti_Glare

' One test a job of shared/JOBS.md, through the program's own classes as the program joins them:
' the overlay is My.Forms.Form1, its menu items are clicked, the Settings window acts on it.
Public Class JobTests

    ''' <summary>
    ''' Stores every saved setting before the overlay is made, because Ui.Overlay runs the form's
    ''' Load, and that is where these values are read back.
    ''' </summary>
    <Fact>
    Public Sub Job01_Start_restores_saved_settings()
        ClearRegistry()
        Store("Desktop", "Color A", "255") : Store("Desktop", "Color R", "10")
        Store("Desktop", "Color G", "20") : Store("Desktop", "Color B", "30")
        Store("Brightness", "Opcty", "0.8")
        Store("Minimize", "Answer", "Yes")
        Store("Images", "Display", "True") : Store("Image Speed", "Secs", "3")
        Dim overlay = Ui.Overlay()
        ' Colours are compared through ToArgb, because Color equality also compares whether the
        ' colour is named, and that could differ between the stored colour and the one built here.
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), Ui.Get(Function() overlay.BackColor.ToArgb()))
        ' The third argument is a precision of 2 decimal places, so 0.8 matches however the
        ' opacity was rounded on the way back.
        Assert.Equal(0.8, Ui.Get(Function() overlay.Opacity), 2)
        Assert.True(Ui.Get(Function() overlay.autominCheckBox.Checked))
        Assert.True(Ui.Get(Function() overlay.imgsCheckBox.Checked AndAlso overlay.imgsTimer.Enabled))
        Assert.Equal("3", Ui.Get(Function() overlay.inntervlTextBox.Text))
        ' The three window values are joined into one string so that a single wait covers all of
        ' them; the window manager applies them in its own time.
        Assert.Equal("True None Maximized", Ui.Eventually(Function() overlay.TopMost & " " & overlay.FormBorderStyle.ToString() & " " & overlay.WindowState.ToString(), "True None Maximized"))
    End Sub

    ''' <summary>
    ''' Checking the box, unchecking it and checking it again must still announce the disabled
    ''' warning only once, so the key is made only the first time.
    ''' </summary>
    <Fact>
    Public Sub Job02_Notice_window_Yes_closes_it_and_Dont_show_again_creates_the_key_once()
        ClearRegistry()
        Ui.Overlay()
        Dim notice = Ui.OpenForm(Of notefy)()
        Assert.Contains("Folder Security", notice.Text)
        Ui.Run(Sub()
                   notice.CheckBox1.Checked = True
                   notice.CheckBox1.Checked = False
                   notice.CheckBox1.Checked = True
               End Sub)
        ' Gives the dialog watcher, which ticks every 100 ms, time to report the message boxes
        ' before they are counted.
        Thread.Sleep(500)
        Assert.Equal(1, Ui.Messages.Where(Function(m) m.Contains("This warning message is disabled.")).Count())
        Ui.Run(Sub() notice.YesButton.PerformClick())
        Assert.Null(Ui.OpenForm(Of notefy)())
        ' Making the overlay anew runs Load again; the notice stays closed because of the key
        ' stored above.
        Ui.Overlay()
        Assert.Null(Ui.OpenForm(Of notefy)())
    End Sub

    <Fact>
    Public Sub Job02_Notice_window_No_quits_the_program()
        ' The driver clicks No once its fourth tick has passed, at about one second; the program
        ' has to end by itself, with code 0.
        Dim run = Child("notice-no")
        Assert.Equal(0, run.ExitCode)
    End Sub

    <Fact>
    Public Sub Job03_Color_menu_sets_the_overlay_colour()
        ' The dialog watcher answers the colour dialog with OK, so the colour set beforehand is
        ' the one the dialog returns.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub()
                   overlay.ColorDialog1.Color = Color.Crimson
                   overlay.ColorToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal(Color.Crimson.ToArgb(), Ui.Get(Function() overlay.BackColor.ToArgb()))
    End Sub

    <Fact>
    Public Sub Job04_Darker_adds_a_tenth_and_Lighter_takes_a_tenth_off()
        ' With no stored brightness the overlay starts at 0.6. Darker adds 0.1 to give 0.7, then
        ' Lighter takes 0.9 of that to give 0.63.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub() overlay.DarkerToolStripMenuItem.PerformClick())
        Assert.Equal(0.7, Ui.Get(Function() overlay.Opacity), 2)
        Ui.Run(Sub() overlay.LighterToolStripMenuItem.PerformClick())
        Assert.Equal(0.63, Ui.Get(Function() overlay.Opacity), 2)
        Assert.Equal(Keys.Control Or Keys.D, overlay.DarkerToolStripMenuItem.ShortcutKeys)
        Assert.Equal(Keys.Control Or Keys.L, overlay.LighterToolStripMenuItem.ShortcutKeys)
    End Sub

    <Fact>
    Public Sub Job05_Minimize_from_the_menu_and_from_a_click_with_auto_minimize()
        ' The overlay is minimized from the menu and restored by a left button release; once
        ' auto-minimize is on, a left button press minimizes it. Each state is awaited because the
        ' window manager applies it in its own time.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub() overlay.MinimizeToolStripMenuItem.PerformClick())
        Assert.Equal(FormWindowState.Minimized, Ui.Eventually(Function() overlay.WindowState, FormWindowState.Minimized))
        Ui.Run(Sub() Ui.MouseUp(overlay, MouseButtons.Left))
        Assert.Equal(FormWindowState.Maximized, Ui.Eventually(Function() overlay.WindowState, FormWindowState.Maximized))
        Ui.Run(Sub()
                   overlay.autominCheckBox.Checked = True
                   Ui.MouseDown(overlay, MouseButtons.Left)
               End Sub)
        Assert.Equal(FormWindowState.Minimized, Ui.Eventually(Function() overlay.WindowState, FormWindowState.Minimized))
    End Sub

    <Fact>
    Public Sub Job05_Left_click_passes_through_the_overlay()
        ' The child starts with an empty registry, so the opacity is 0.6. The output must show a
        ' left-button down (flag 2) and then an up (flag 4) at 20,20, the point Ui.MouseDown
        ' sends, and the opacity must be unchanged.
        Dim run = Child("left-click")
        Assert.Matches("mouse_event 2 20 20 0 0[\s\S]*mouse_event 4 20 20 0 0", run.Output)
        Assert.Contains("opacity before 0.6 after 0.6", run.Output)
    End Sub

    <Fact>
    Public Sub Job06_Help_opens_quick_help_and_its_Exit_closes_it()
        ' Help opens the quick-help window, whose text mentions Settings, and that window's own
        ' Done item closes it.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub() overlay.HelpToolStripMenuItem.PerformClick())
        Dim help = Ui.OpenForm(Of zhelp)()
        Assert.Contains("Settings", help.RichTextBox1.Text)
        Ui.Run(Sub() help.DoneToolStripMenuItem1.PerformClick())
        Assert.Null(Ui.OpenForm(Of zhelp)())
    End Sub

    <Fact>
    Public Sub Job07_Order_without_Internet_Explorer_shows_the_address()
        ' Ui.Seen finds the address in the text of a reported message box.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub() overlay.OrderToolStripMenuItem.PerformClick())
        Assert.True(Ui.Seen("http://www.vendor.example/anti-glare.html"))
    End Sub

    <Fact>
    Public Sub Job08_Unlock_wrong_code_changes_nothing_and_Cancel_clears_it()
        ' Two wrong presses raise the try count to 2 and write no user name; Cancel then clears
        ' the code and hides the window.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub() overlay.UnlockToolStripMenuItem.PerformClick())
        Dim unlock = Ui.OpenForm(Of secure)()
        Ui.Run(Sub()
                   unlock.firstnamebox.Text = "Ann"
                   unlock.codeentrybox.Text = "wrong"
                   unlock.Button1.PerformClick()
                   unlock.Button1.PerformClick()
               End Sub)
        Assert.Equal("2", Ui.Get(Function() unlock.counttries.Text))
        Assert.Null(Registry.CurrentUser.OpenSubKey("SOFTWARE\Anti-Glare\Username"))
        Ui.Run(Sub() unlock.Button2.PerformClick())
        Assert.Equal("", Ui.Get(Function() unlock.codeentrybox.Text))
        Assert.False(Ui.Get(Function() unlock.Visible))
    End Sub

    <Fact>
    Public Sub Job08_Unlock_fifth_press_logs_off_and_exits()
        ' The driver presses the unlock button five times. The fifth press must issue a log-off
        ' with the arguments -l -t 00, and the program must then exit with code 0.
        Dim run = Child("unlock")
        Assert.Contains("log-off request: -l -t 00", run.Output)
        Assert.Equal(0, run.ExitCode)
    End Sub

    <Fact>
    Public Sub Job09a_Settings_Lighter_and_Darker_buttons_change_the_overlay()
        ' The Settings buttons act on Form1's default instance. Ui.Overlay made that instance on
        ' this same thread, so it is the overlay under test.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Ui.Run(Sub() window.LighterButton.PerformClick())
        Assert.Equal(0.54, Ui.Get(Function() overlay.Opacity), 2)
        Ui.Run(Sub() window.DarkerButton.PerformClick())
        Assert.Equal(0.64, Ui.Get(Function() overlay.Opacity), 2)
    End Sub

    <Fact>
    Public Sub Job09b_Save_current_color()
        ' Checking the box stores the overlay's colour as four decimal strings, alpha first, under
        ' Desktop.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Ui.Run(Sub()
                   overlay.BackColor = Color.FromArgb(255, 1, 2, 3)
                   window.CheckBox1.Checked = True
               End Sub)
        Assert.Equal({"255", "1", "2", "3"}, {Stored("Desktop", "Color A"), Stored("Desktop", "Color R"), Stored("Desktop", "Color G"), Stored("Desktop", "Color B")})
        Assert.True(Ui.Seen("Current color saved sucessfully!"))
    End Sub

    <Fact>
    Public Sub Job09c_Save_current_brightness_and_unchecking_resets_it()
        ' The brightness is saved from the overlay's current opacity. Unchecking stores exactly
        ' the text 0.6, whatever the opacity is at that moment.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Ui.Run(Sub()
                   overlay.Opacity = 0.8
                   window.britenessCheckBox.Checked = True
               End Sub)
        Assert.Equal(0.8, CDbl(Stored("Brightness", "Opcty")), 2)
        Ui.Run(Sub() window.britenessCheckBox.Checked = False)
        Assert.Equal("0.6", Stored("Brightness", "Opcty"))
    End Sub

    <Fact>
    Public Sub Job09d_Minimize_with_mouse_clicks()
        ' Setting Checked from code still raises CheckedChanged while the handler's four-second
        ' wait keeps the box disabled. The registry write comes before that wait, so it is already
        ' done when Ui.Run returns. The stored answers differ in case: Yes and NO.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Ui.Run(Sub() window.autominCheckBox.Checked = True)
        Assert.Equal("Yes", Stored("Minimize", "Answer"))
        Assert.True(Ui.Get(Function() overlay.autominCheckBox.Checked))
        Ui.Run(Sub() window.autominCheckBox.Checked = False)
        Assert.Equal("NO", Stored("Minimize", "Answer"))
        Assert.False(Ui.Get(Function() overlay.autominCheckBox.Checked))
    End Sub

    <Fact>
    Public Sub Job09e_Start_with_Windows_writes_and_removes_the_Run_value()
        ' ClearRegistry removes the whole Run key first, so the value here can only be the one
        ' this checkbox writes.
        ClearRegistry()
        Dim window = Ui.Settings(Ui.Overlay())
        Ui.Run(Sub() window.CheckBox2.Checked = True)
        Assert.Contains("anti-glare.exe", CStr(RunValue()))
        Ui.Run(Sub() window.CheckBox2.Checked = False)
        Assert.Null(RunValue())
    End Sub

    <Fact>
    Public Sub Job09f_View_images_starts_the_rotation_and_Enter_saves_the_delay()
        ' Two pictures are placed so that the rotation has a next one to show.
        ClearRegistry()
        Pictures("a.png", "b.png")
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Ui.Run(Sub() window.imgsCheckBox.Checked = True)
        Assert.Equal("True", Stored("Images", "Display"))
        ' Checking View images must at once start the timer and put a picture on the overlay.
        Assert.True(Ui.Get(Function() overlay.imgsCheckBox.Checked AndAlso overlay.imgsTimer.Enabled AndAlso overlay.BackgroundImage IsNot Nothing))
        ' Five seconds counted: the new delay of 4 counts from 0 and the next picture comes.
        Ui.Run(Sub()
                   ' The key goes in through OnKeyDown, as the window system delivers it, because
                   ' the delay is saved on Enter.
                   overlay.imgTime.Text = "5"
                   window.inntervlTextBox.Text = "4"
                   Ui.Send(window.inntervlTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
               End Sub)
        Assert.Equal("4", Stored("Image Speed", "Secs"))
        Assert.Equal("4", Ui.Get(Function() overlay.inntervlTextBox.Text))
        ' The counter is read until it becomes 1, since the next picture comes from a timer tick.
        Assert.Equal("1", Ui.Eventually(Function() overlay.CntimgsTextBox.Text, "1"))
        ' A first file that isn't a picture: the rotation starts all the same.
        Pictures()
        ' The folder now holds only a file that is not a picture. Toggling the box restarts the
        ' rotation: the timer runs but no background image is set.
        File.WriteAllText(Path.Combine(ImagesFolder, "desktop.ini"), "[.ShellClassInfo]")
        Ui.Run(Sub() window.imgsCheckBox.Checked = False)
        Ui.Run(Sub() window.imgsCheckBox.Checked = True)
        Assert.True(Ui.Get(Function() overlay.imgsTimer.Enabled AndAlso overlay.BackgroundImage Is Nothing))
        ' Stops the rotation started above before the test ends.
        Ui.Run(Sub() overlay.imgsTimer.Stop())
    End Sub

    <Fact>
    Public Sub Job09g_Use_one_image_sets_the_background_and_shows_when_the_window_opens()
        ' The dialog watcher types the queued full path into the file dialog and presses Open.
        ' That path is then expected both in the registry and as the overlay's background.
        ClearRegistry()
        Pictures("one.png")
        Dim picture As String = Path.GetFullPath(Path.Combine(ImagesFolder, "one.png"))
        Dim overlay = Ui.Overlay()
        Dim window = Ui.Settings(overlay)
        Dialogs.Answers.Enqueue(picture)
        Ui.Run(Sub() window.FavritCheckBox.Checked = True)
        Assert.Equal(picture, Stored("Images", "Favorite"))
        Assert.NotNull(Ui.Get(Function() overlay.BackgroundImage))
        Ui.Run(Sub() window.FavritCheckBox.Checked = False)
        ' Unchecking stores the word none and removes the background.
        Assert.Equal("none", Stored("Images", "Favorite"))
        Assert.Null(Ui.Get(Function() overlay.BackgroundImage))
        ' A favourite stored before the windows open must already be shown in the Settings text
        ' box when it appears.
        Store("Images", "Favorite", picture)
        window = Ui.Settings(Ui.Overlay())
        Assert.Equal(picture, Ui.Get(Function() window.FavriteTextBox.Text))
    End Sub

    <Fact>
    Public Sub Job09h_Import_images_copies_the_files_and_skips_names_already_there()
        ' The temporary folder holds a new picture and a different file under the name that
        ' already exists in Images.
        ClearRegistry()
        Pictures("same.png")
        Dim mine As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Picture(Path.Combine(mine, "new.png"))
        File.WriteAllText(Path.Combine(mine, "same.png"), "not the one in the folder")
        Dim before As Byte() = File.ReadAllBytes(Path.Combine(ImagesFolder, "same.png"))
        Dim window = Ui.Settings(Ui.Overlay())
        ' Two quoted paths in one name box select both files at once. The unchanged bytes of
        ' same.png show that a name already present is skipped rather than overwritten.
        Dialogs.Answers.Enqueue("""" & Path.Combine(mine, "new.png") & """ """ & Path.Combine(mine, "same.png") & """")
        Ui.Run(Sub() window.CpyImgesToolStripMenuItem.PerformClick())
        Assert.True(File.Exists(Path.Combine(ImagesFolder, "new.png")))
        Assert.Equal(before, File.ReadAllBytes(Path.Combine(ImagesFolder, "same.png")))
        Assert.True(Ui.Seen("Files imported sucessfully!"))
    End Sub

    <Fact>
    Public Sub Job09i_Exit_asks_and_Yes_closes_the_Settings_window()
        ' Dialogs gives a message box the queued DialogResult when one is at the head of the
        ' queue. No must leave Settings open; Yes must close it.
        ClearRegistry()
        Dim window = Ui.Settings(Ui.Overlay())
        Dialogs.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub() window.ExitToolStripMenuItem.PerformClick())
        Assert.NotNull(Ui.OpenForm(Of controller)())
        Dialogs.Answers.Enqueue(DialogResult.Yes)
        Ui.Run(Sub() window.ExitToolStripMenuItem.PerformClick())
        Assert.True(Ui.Seen("Close settings?"))
        Assert.Null(Ui.OpenForm(Of controller)())
    End Sub

    <Fact>
    Public Sub Job10_Image_rotation_shows_the_next_picture_and_stops_on_one_or_none()
        ' With three pictures and a two-second delay, reaching 2 on the count shows the picture
        ' with index 1 and resets the count to 0.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Pictures("a.png", "b.png", "c.png")
        Ui.Run(Sub()
                   overlay.inntervlTextBox.Text = "2"
                   overlay.imgsTimer.Start()
                   overlay.imgTime.Text = "2"
               End Sub)
        Assert.Equal("1", Ui.Get(Function() overlay.CntimgsTextBox.Text))
        Assert.Equal("0", Ui.Get(Function() overlay.imgTime.Text))
        Assert.True(Ui.Get(Function() overlay.imgsTimer.Enabled AndAlso overlay.BackgroundImage IsNot Nothing))
        ' A folder that lost the next picture.
        Pictures("a.png", "b.png")
        ' The timer is stopped, so only the text change acts. With the counter at 2 and just two
        ' pictures left, the counter ends at 1.
        Ui.Run(Sub()
                   overlay.imgsTimer.Stop()
                   overlay.CntimgsTextBox.Text = "2"
                   overlay.imgTime.Text = "2"
               End Sub)
        Assert.Equal("1", Ui.Get(Function() overlay.CntimgsTextBox.Text))
        ' Files that aren't pictures are passed over.
        Pictures()
        ' When the folder holds only files that are not pictures, the counter ends at 0.
        File.WriteAllText(Path.Combine(ImagesFolder, "desktop.ini"), "[.ShellClassInfo]")
        File.WriteAllText(Path.Combine(ImagesFolder, "Thumbs.db"), "")
        Ui.Run(Sub() overlay.imgTime.Text = "2")
        Assert.Equal("0", Ui.Get(Function() overlay.CntimgsTextBox.Text))
        File.Delete(Path.Combine(ImagesFolder, "Thumbs.db"))
        ' With a single file left that is not a picture, the rotation stops.
        Ui.Run(Sub()
                   overlay.imgsTimer.Start()
                   overlay.imgTime.Text = "3"
               End Sub)
        Assert.False(Ui.Get(Function() overlay.imgsTimer.Enabled))
        Ui.Run(Sub() overlay.imgsTimer.Start())
        ' With one picture, that picture is set as the background and the timer stops; with an
        ' empty folder, the timer stops too.
        Pictures("only.png")
        Ui.Run(Sub() overlay.imgTime.Text = "1")
        Assert.False(Ui.Get(Function() overlay.imgsTimer.Enabled))
        Assert.NotNull(Ui.Get(Function() overlay.BackgroundImage))
        Pictures()
        Ui.Run(Sub()
                   overlay.imgsTimer.Start()
                   overlay.imgTime.Text = "2"
               End Sub)
        Assert.False(Ui.Get(Function() overlay.imgsTimer.Enabled))
    End Sub

    <Fact>
    Public Sub Job11_Unregistered_start_asks_then_warns_and_shows_the_reminder()
        ' No is queued for the question about continuing unregistered. The warning that follows is
        ' answered with OK, and then the reminder window is open.
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        Dialogs.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub() overlay.txtTime.Text = "5")
        Assert.True(Ui.Seen("Continue Unregistered?"))
        Assert.True(Ui.Seen("terminate in 15 minutes"))
        Assert.NotNull(Ui.OpenForm(Of remind)())
        Assert.False(Ui.Get(Function() overlay.paidBox.Checked))
    End Sub

    <Fact>
    Public Sub Job11_Stored_name_is_looked_up_and_refused()
        ' A stored name is looked up as that name followed by .txt. The lookup is refused, so
        ' paidBox stays unchecked, and the unregistered question is never asked.
        ClearRegistry()
        Store("Username", "dkm5kd73vq7", "AnnLee")
        Dim overlay = Ui.Overlay()
        Ui.Run(Sub() overlay.txtTime.Text = "5")
        Assert.Equal("AnnLee.txt", Ui.Get(Function() overlay.localregval.Text))
        Assert.False(Ui.Seen("Continue Unregistered?"))
        Assert.False(Ui.Get(Function() overlay.paidBox.Checked))
    End Sub

    <Fact>
    Public Sub Job11_Date_check_passes_on_the_served_date_and_the_date_is_stored()
        ClearRegistry()
        Dim overlay = Ui.Overlay()
        ' Setting the trial count to 9 runs the date check. The date text begins with the month
        ' and day and ends with the year.
        Ui.Run(Sub() overlay.txtTime.Text = "9")
        Dim today As String = Ui.Get(Function() overlay.dattdyTextBox.Text)
        Assert.StartsWith(Date.Today.ToString("MMM d", Globalization.CultureInfo.InvariantCulture), today)
        Assert.EndsWith(Date.Today.Year.ToString(), today)
        ' By count 31 the date has been stored, as Base64 of its UTF-8 bytes. No dialog may have
        ' opened along the way.
        Ui.Run(Sub() overlay.txtTime.Text = "31")
        Assert.Equal(today, Encoding.UTF8.GetString(Convert.FromBase64String(CStr(Stored("Date", "lstdateis")))))
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub Job11_Date_that_differs_from_the_machines_quits()
        ' Port 0 lets the system choose a free port. Every request, whatever it holds, gets the
        ' same answer, and Stop ends the loop through a SocketException.
        Dim server As New TcpListener(IPAddress.Loopback, 0)
        server.Start()
        Dim serving As New Thread(Sub()
                                      Try
                                          Do
                                              Using client As TcpClient = server.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                                                  Dim request(4096) As Byte
                                                  stream.Read(request, 0, request.Length)
                                                  ' The body is one day behind the machine's clock, in
                                                  ' the date page's form. It has no body tag, so the
                                                  ' page text the engine keeps is the whole body,
                                                  ' trimmed.
                                                  Dim body As String = Date.Now.AddDays(-1).ToString("ddd MMM d HH:mm:ss +00 yyyy", Globalization.CultureInfo.InvariantCulture)
                                                  Dim answer As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & body)
                                                  stream.Write(answer, 0, answer.Length)
                                              End Using
                                          Loop
                                      Catch ex As SocketException
                                      End Try
                                  End Sub) With {.IsBackground = True}
        serving.Start()
        ' The http_proxy value sends the child program's request to this local server.
        Dim run = Child("date-check", "http://127.0.0.1:" & CType(server.LocalEndpoint, IPEndPoint).Port)
        server.Stop()
        Assert.Contains("What day is it?", run.Output)
        Assert.Equal(0, run.ExitCode)
    End Sub

    <Fact>
    Public Sub Job11_Second_run_the_same_day_quits_at_30_seconds()
        ' The driver stores today's date before count 29, then sets the count to 29. The check
        ' that follows finds the date already used and quits.
        Dim run = Child("used-today")
        Assert.Contains("already been used today", run.Output)
        Assert.Equal(0, run.ExitCode)
    End Sub

    <Fact>
    Public Sub Job11_Time_expires_at_1800_seconds()
        ' The driver sets the count to 1799, so the next tick reaches 1800 and ends the trial.
        Dim run = Child("expire")
        Assert.Contains("Time is expired", run.Output)
        Assert.Equal(0, run.ExitCode)
    End Sub

    <Fact>
    Public Sub Job12_Reminder_counts_down_and_closes_at_0()
        ' The reminder is made inside Ui.Get, so it belongs to the thread that runs the forms'
        ' message loop.
        Dim reminder As remind = Ui.Get(Function() New remind())
        Ui.Run(Sub()
                   reminder.Show()
                   reminder.txtTime.Text = "2"
               End Sub)
        Assert.Equal("1", Ui.Eventually(Function() reminder.txtTime.Text, "1"))
        ' From 2 the reminder's own timer counts down to 1 and then, at 0, closes and disposes the
        ' window.
        Assert.True(Ui.Eventually(Function() reminder.IsDisposed, True))
    End Sub

    <Fact>
    Public Sub Job13_Exit_from_the_menu_ends_the_program()
        ' The driver clicks Exit on the overlay's menu; the program has to end with code 0.
        Dim run = Child("exit")
        Assert.Equal(0, run.ExitCode)
    End Sub

End Class
