''' <summary>
''' Drives the main window from a fresh start in each test. NewStart clears the saved settings,
''' applies any setup, sets the write folder and shows the form. Each test then clicks controls,
''' raises timer ticks by hand, and checks labels, settings and the keep-alive file that a watcher
''' sees created and deleted. CloseModals closes the message boxes and returns their texts, so a
''' test can check which message appeared. The tests share the one default form instance and
''' settings object, and the harness turns off parallel runs.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartShowsTheSavedFolderOrFallsBackToTheDefaults()
        Dim folder = NewFolder()
        Dim main = NewStart(folder)
        ' Left keeps the folder's first 15 characters, so the label shows a temp folder path cut
        ' short with three dots after it.
        Assert.Equal(Left(folder, 15) & "...", main.PathLabel.Text)
        Assert.True(main.ControlButton.Enabled)

        ' A folder that doesn't exist, given after setup has set Minutes to 7, produces exactly
        ' one error message.
        Dim said = CloseModals(Sub() main = NewStart(folder & "gone" & Path.DirectorySeparatorChar, Sub() Settings.Minutes = 7))
        Assert.Equal({Settings.xSleepErr}, said)
        ' Path, extension and file name all fall back to their defaults, not only the missing
        ' folder.
        Assert.Equal({"c:\", ".txt", "xSleepKeepAlive"}, {Settings.WritePath, Settings.FileExt, Settings.xSleep})
        ' The 7 from setup is gone too, because the interval is back to its default of 2.
        Assert.Equal(2D, main.xSleepUpDown.Value)
        Assert.Equal("c:\...", main.PathLabel.Text)
        ' After the fallback to c:\ the Start button stays disabled.
        Assert.False(main.ControlButton.Enabled)
    End Sub

    <Fact>
    Public Sub PathStoresTheChosenFolderWhereTheWriterGoesAndCancelChangesNothing()
        Dim main = NewStart(NewFolder())
        ' With SelectedPath empty, closing the folder dialog leaves the stored path and the label
        ' as they were.
        main.xSleepFolderBD1.SelectedPath = ""
        Dim before = {Settings.WritePath, main.PathLabel.Text}
        Assert.Single(CloseModals(Sub() main.FolderButton.PerformClick()))
        Assert.Equal(before, {Settings.WritePath, main.PathLabel.Text})

        Dim chosen = NewFolder() & "a folder with a long name"
        Directory.CreateDirectory(chosen)
        ' With a folder selected, the same closed dialog stores that folder.
        main.xSleepFolderBD1.SelectedPath = chosen
        Assert.Single(CloseModals(Sub() main.FolderButton.PerformClick()))
        ' WritePath gains a trailing backslash, so a file name can be appended to it directly.
        Assert.Equal(chosen & "\", Settings.WritePath)
        Assert.Equal(Left(chosen, 15) & "...", main.PathLabel.Text)
        ' The tooltip holds the full path that the label cuts short.
        Assert.Equal(chosen & "\", main.xSleepToolTip.GetToolTip(main.PathLabel))
        Assert.True(main.ControlButton.Enabled)

        ' Start, then a hand-raised tick, shows the writer goes to the chosen folder and not to
        ' the one NewStart set.
        main.ControlButton.PerformClick()
        Using events As New KeepAliveEvents(chosen)
            Tick(main.xSleepTimer)
            Assert.True(events.WrittenAndDeleted())
        End Using
    End Sub

    <Fact>
    Public Sub IntervalIsStoredAtStartAndAChangeWhileRunningStops()
        Dim main = NewStart(NewFolder())
        ' The value is set before Start, and the click stores it and sets the interval: 5 minutes
        ' times 60000 gives 300000 ms.
        main.xSleepUpDown.Value = 5
        main.ControlButton.PerformClick()
        Assert.Equal(5D, Settings.Minutes)
        Assert.Equal(5 * 60000, main.xSleepTimer.Interval)

        ' Changing the value while running stops the timer, resets the button and stores the new
        ' value at once.
        main.xSleepUpDown.Value = 7
        Assert.False(main.xSleepTimer.Enabled)
        Assert.Equal("Start", main.ControlButton.Text)
        Assert.Equal(7D, Settings.Minutes)
    End Sub

    <Fact>
    Public Sub StartWritesAndDeletesOnEachTickAndStopUndoesIt()
        Dim folder = NewFolder()
        Dim main = NewStart(folder)
        main.ControlButton.PerformClick()
        Assert.Equal("Stop", main.ControlButton.Text)
        Assert.Equal(Color.Red, main.ControlButton.ForeColor)
        Assert.False(main.FolderButton.Enabled)
        Assert.True(main.xSleepTimer.Enabled)
        ' The default 2 minutes gives 2 times 60000, which is 120000 ms.
        Assert.Equal(2 * 60000, main.xSleepTimer.Interval)
        ' The watcher exists before the tick, so it catches both the creation and the deletion;
        ' afterwards the file is absent.
        Using events As New KeepAliveEvents(folder)
            Tick(main.xSleepTimer)
            Assert.True(events.WrittenAndDeleted())
        End Using
        Assert.False(File.Exists(folder & "xSleepKeepAlive.txt"))

        ' A second click stops: green Start, the folder button enabled again and the timer off.
        main.ControlButton.PerformClick()
        Assert.Equal("Start", main.ControlButton.Text)
        Assert.Equal(Color.Green, main.ControlButton.ForeColor)
        Assert.True(main.FolderButton.Enabled)
        Assert.False(main.xSleepTimer.Enabled)
    End Sub

    <Fact>
    Public Sub ATickIntoAFolderThatIsGoneStopsAndSaysSo()
        Dim folder = NewFolder()
        Dim main = NewStart(folder)
        main.ControlButton.PerformClick()
        ' With the folder deleted while running, the next tick shows the error once, stops the
        ' timer and resets the button.
        Directory.Delete(folder)
        Dim said = CloseModals(Sub() Tick(main.xSleepTimer))
        Assert.Equal({Settings.xSleepErr}, said)
        Assert.False(main.xSleepTimer.Enabled)
        Assert.Equal("Start", main.ControlButton.Text)
    End Sub

    <Fact>
    Public Sub MultiDriveWritesToTheChosenDrivesAndRefusesTheFirstOrTheSameDrive()
        Dim main = NewStart(NewFolder())
        main.MultiDriveCheckBox.Checked = True
        Assert.True(main.Drive2CheckBox.Enabled AndAlso main.Drive3CheckBox.Enabled AndAlso main.Drive4CheckBox.Enabled)
        main.Drive2CheckBox.Checked = True
        Assert.True(main.Drive2ComboBox.Visible)
        ' The drop-down lists every logical drive except A:\.
        Assert.Equal(Environment.GetLogicalDrives().Where(Function(d) d <> "A:\"), main.Drive2ComboBox.Items.Cast(Of String))

        ' Two more drives, as a machine that has them lists them.
        Dim drive2 = NewFolder(), drive3 = NewFolder()
        ' The two temp folders are appended to each list, so indexes 1 and 2 pick them only if the
        ' list held a single drive before.
        For Each list In {main.Drive2ComboBox, main.Drive3ComboBox, main.Drive4ComboBox}
            list.Items.AddRange({drive2, drive3})
        Next
        main.Drive2ComboBox.SelectedIndex = 1
        Assert.Equal(drive2, Settings.WritePath2)
        Assert.True(main.ControlButton.Enabled)
        main.Drive3CheckBox.Checked = True
        ' Index 1 repeats drive 2's folder and index 0 is the list's first entry; each disables
        ' Start, while the distinct index 2 enables it again.
        main.Drive3ComboBox.SelectedIndex = 1
        Assert.False(main.ControlButton.Enabled)
        main.Drive3ComboBox.SelectedIndex = 0
        Assert.False(main.ControlButton.Enabled)
        main.Drive3ComboBox.SelectedIndex = 2
        Assert.True(main.ControlButton.Enabled)
        Assert.Equal(drive3, Settings.WritePath3)

        ' One tick writes and deletes the file in both extra folders.
        main.ControlButton.PerformClick()
        Using events2 As New KeepAliveEvents(drive2), events3 As New KeepAliveEvents(drive3)
            Tick(main.xSleepTimer)
            Assert.True(events2.WrittenAndDeleted())
            Assert.True(events3.WrittenAndDeleted())
        End Using

        ' Unticking multi-drive clears and disables the drive boxes and sets all four stored flags
        ' to False.
        main.MultiDriveCheckBox.Checked = False
        Assert.False(main.Drive2CheckBox.Checked OrElse main.Drive3CheckBox.Checked OrElse main.Drive2CheckBox.Enabled)
        Assert.Equal({False, False, False, False}, {Settings.xMultiDrive, Settings.xDrive2, Settings.xDrive3, Settings.xDrive4})
    End Sub

    <Fact>
    Public Sub TickedDrivesAndTheirChoicesComeBackAtTheNextStart()
        ' The first listed drive is one the combo box holds, so Load can select it.
        Dim firstDrive = Environment.GetLogicalDrives().First(Function(d) d <> "A:\")
        ' Setup stores choices as an earlier run would have; Load must tick multi-drive and drive
        ' 3 and select its path, leaving drive 2 unticked.
        Dim main = NewStart(NewFolder(),
            Sub()
                Settings.xMultiDrive = True
                Settings.xDrive3 = True
                Settings.WritePath3 = firstDrive
            End Sub)
        Assert.True(main.MultiDriveCheckBox.Checked)
        Assert.False(main.Drive2CheckBox.Checked)
        Assert.True(main.Drive3CheckBox.Checked)
        Assert.Equal(firstDrive, main.Drive3ComboBox.SelectedItem)
    End Sub

    <Fact>
    Public Sub AnAutorunStartHidesInTheTrayAndRuns()
        ' /m sets Autorun before Load reads it; the test host's own command line can't carry /m.
        Dim main = NewStart(NewFolder(), Sub() Settings.Autorun = True)
        ' Another DoEvents runs the queued window messages before visibility is checked.
        Application.DoEvents()
        Assert.False(main.Visible)
        Assert.True(main.XSleepNotifyIcon.Visible)
        Assert.Equal("Stop", main.ControlButton.Text)
        Assert.True(main.xSleepTimer.Enabled)
    End Sub

    <Fact>
    Public Sub TrayBringsTheHiddenWindowBackAndExits()
        Dim main = NewStart(NewFolder(), Sub() Settings.Autorun = True)
        Application.DoEvents()
        Assert.False(main.Visible)
        ' A left double-click raised on the tray icon shows the window again in Normal state.
        Raise(main.XSleepNotifyIcon, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(main.Visible)
        Assert.Equal(FormWindowState.Normal, main.WindowState)

        main.Hide()
        ' The tray menu's Show item also brings the window back, and the Exit item ending in 1
        ' disposes it.
        main.ShowToolStripMenuItem.PerformClick()
        Assert.True(main.Visible)
        main.ExitToolStripMenuItem1.PerformClick()
        Assert.True(main.IsDisposed)
        ' A tray icon still shown when the window goes keeps Mono's process from ending.
        Assert.False(main.XSleepNotifyIcon.Visible)
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutWindow()
        Dim main = NewStart(NewFolder())
        main.AboutToolStripMenuItem.PerformClick()
        Dim about = Global.xSleep.My.MyProject.Forms.xSleepAbout
        Assert.True(about.Visible)
        Assert.StartsWith("Version ", about.VersionLabel.Text)
        about.OKButton.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitDeletesTheKeepAliveFilesAndTheChangedSettingsComeBack()
        ' One folder for each of the four write paths; after Start each gets a keep-alive file
        ' written by hand, so Exit has a file to delete in every folder.
        Dim folders = {NewFolder(), NewFolder(), NewFolder(), NewFolder()}
        Dim main = NewStart(folders(0),
            Sub()
                Settings.WritePath2 = folders(1)
                Settings.WritePath3 = folders(2)
                Settings.WritePath4 = folders(3)
            End Sub)
        main.xSleepUpDown.Value = 9
        main.ControlButton.PerformClick()
        For Each folder In folders
            File.WriteAllText(folder & "xSleepKeepAlive.txt", "")
        Next
        ' The other Exit item also disposes the window, and the file is gone from all four
        ' folders.
        main.ExitToolStripMenuItem.PerformClick()
        Assert.True(main.IsDisposed)
        Assert.DoesNotContain(folders, Function(folder) File.Exists(folder & "xSleepKeepAlive.txt"))

        ' The program's end, as My.Application raises it, saves what the run changed.
        Raise(Global.xSleep.My.MyProject.Application, "OnShutdown")
        ' Reload reads what the shutdown saved: 9 minutes and the first folder come back, while
        ' the file name and extension keep their defaults.
        Settings.Reload()
        Assert.Equal(9D, Settings.Minutes)
        Assert.Equal({folders(0), "xSleepKeepAlive", ".txt"}, {Settings.WritePath, Settings.xSleep, Settings.FileExt})
    End Sub
End Class
