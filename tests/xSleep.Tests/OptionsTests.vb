Imports Microsoft.Win32

''' <summary>
''' Checks the options window. Opening it stops a running writer. The Autorun box writes and removes
''' a Run value under the key named by RegKey, or asks for Administrator when that key can't be
''' opened. The Working Day box shows the start hour and continuous choice, which Close stores.
''' Against the current clock hour, that start hour decides whether a tick writes, stops or arms the
''' countdown that restarts the writer.
''' </summary>
Public Class OptionsTests

    ' A click on Autorun sets CheckState, which raises CheckStateChanged under Mono too.
    <Fact>
    Public Sub OptionsStopsTheWriterAndAutorunWritesAndDeletesTheRunValue()
        ' Windows always has the Run key; Mono's registry has it once it is made.
        Registry.LocalMachine.CreateSubKey(Settings.RegKey).Dispose()
        Dim main = NewStart(NewFolder())
        main.ControlButton.PerformClick()
        Dim options = OpenOptions(main)
        ' Opening options while running turns the button back to Start.
        Assert.Equal("Start", main.ControlButton.Text)
        Assert.True(options.Visible)

        ' Checking Autorun writes a value named xSleep holding the quoted executable path followed
        ' by /m, and sets Autorun.
        options.AutoStartCheckBox.CheckState = CheckState.Checked
        Using run = Registry.LocalMachine.OpenSubKey(Settings.RegKey)
            Assert.Equal(Chr(34) & Application.ExecutablePath & Chr(34) & " /m", run.GetValue("xSleep"))
        End Using
        Assert.True(Settings.Autorun)
        options.CloseButton.PerformClick()
        options = OpenOptions(main)
        ' Reopened, the box reads Enabled because Autorun is stored as on.
        Assert.Equal("Enabled", options.AutoStartCheckBox.Text)
        ' Working Day turns off while Autorun is on too.
        options.WDCheckBox.Checked = True
        ' Checking and then unchecking Working Day while Autorun is on leaves WorkingDay False and
        ' the text Disabled.
        options.WDCheckBox.Checked = False
        Assert.False(Settings.WorkingDay)
        Assert.Equal("Disabled", options.WDCheckBox.Text)

        ' Unchecking removes the value and clears Autorun.
        options.AutoStartCheckBox.CheckState = CheckState.Unchecked
        Using run = Registry.LocalMachine.OpenSubKey(Settings.RegKey)
            Assert.Null(run.GetValue("xSleep"))
        End Using
        Assert.False(Settings.Autorun)
    End Sub

    <Fact>
    Public Sub AutorunWhereTheKeyCanNotBeOpenedAsksForAdministrator()
        ' RegKey is set through the settings indexer to a key that is never created, so opening it
        ' fails.
        Dim main = NewStart(NewFolder(), Sub() Settings("RegKey") = "SOFTWARE\xSleepTests\NoSuchKey")
        Dim options = OpenOptions(main)
        ' The failure shows a single message asking to restart as Administrator.
        Dim said = CloseModals(Sub() options.AutoStartCheckBox.CheckState = CheckState.Checked)
        Assert.Equal({"Restart using 'Run as Administrator'."}, said)

        ' Turning it off there says so too, and Autorun stays on as the Run value does.
        Settings.Autorun = True
        ' Unchecking fails the same way and leaves Autorun on.
        said = CloseModals(Sub() options.AutoStartCheckBox.CheckState = CheckState.Unchecked)
        Assert.Equal({"Restart using 'Run as Administrator'."}, said)
        Assert.True(Settings.Autorun)
    End Sub

    <Fact>
    Public Sub WorkingDayShowsTheStartHourAndCloseStoresIt()
        Dim main = NewStart(NewFolder())
        Dim options = OpenOptions(main)
        options.WDCheckBox.Checked = True
        Assert.True(options.AltNumericUpDown.Visible AndAlso options.continuousCheckBox.Visible)
        Assert.True(Settings.WorkingDay)
        options.AltNumericUpDown.Value = 3
        ' Asking for 3 reads back 6, so the start hour cannot go below 6.
        Assert.Equal(6D, options.AltNumericUpDown.Value)
        options.AltNumericUpDown.Value = 8
        options.continuousCheckBox.Checked = True
        Assert.True(Settings.Cont)
        options.CloseButton.PerformClick()
        ' Close stores the hour in AltTime and disposes the window.
        Assert.Equal(8, Settings.AltTime)
        Assert.True(options.IsDisposed)

        options = OpenOptions(main)
        Assert.Equal({True, True}, {options.WDCheckBox.Checked, options.continuousCheckBox.Checked})
        Assert.Equal(8D, options.AltNumericUpDown.Value)
    End Sub

    <Fact>
    Public Sub InsideTheWorkingDayATickWritesOutsideItStopsAndWritesNothing()
        Dim folder = NewFolder()
        Dim main = NewStart(folder, Sub() Settings.WorkingDay = True)
        main.ControlButton.PerformClick()
        Using events As New KeepAliveEvents(folder)
            ' A start hour equal to the current hour counts as inside the working day, so the tick
            ' writes and the timer keeps running.
            Settings.AltTime = DateTime.Now.Hour
            Tick(main.xSleepTimer)
            Assert.True(events.WrittenAndDeleted())
            Assert.True(main.xSleepTimer.Enabled)
        End Using
        Using events As New KeepAliveEvents(folder)
            ' A start hour after the current one is outside it: the tick stops the timer and
            ' writes nothing, and the watcher waits only 1 second.
            Settings.AltTime = DateTime.Now.Hour + 1
            Tick(main.xSleepTimer)
            Assert.False(main.xSleepTimer.Enabled)
            Assert.False(events.WrittenAndDeleted(1))
        End Using
        ' Without Continuous, the countdown timer stays off.
        Assert.False(main.xContTimer.Enabled)
    End Sub

    <Fact>
    Public Sub ContinuousArmsTheCountdownToTheNextMorningInMillisecondsAndItRestartsTheWriter()
        Dim hour = DateTime.Now.Hour
        Dim main = NewStart(NewFolder(),
            Sub()
                Settings.WorkingDay = True
                Settings.Cont = True
                Settings.AltTime = hour + 1
            End Sub)
        main.ControlButton.PerformClick()
        Tick(main.xSleepTimer)
        ' Outside the day the tick stops the writer and arms xContTimer; its 3600000 ms is the
        ' 1-hour gap times 3600000, with the minutes already past the hour not taken off.
        Assert.False(main.xSleepTimer.Enabled)
        Assert.True(main.xContTimer.Enabled)
        ' Before the start hour the next one is today's, an hour away.
        Assert.Equal(3600000, main.xContTimer.Interval)

        Settings.AltTime = 8
        ' A tick of the countdown turns the writer timer back on and the countdown off.
        Tick(main.xContTimer)
        Assert.True(main.xSleepTimer.Enabled)
        Assert.False(main.xContTimer.Enabled)
    End Sub
End Class
