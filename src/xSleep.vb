' A Windows Forms tray window that, on a timer, writes a short text file to a chosen folder and,
' optionally, to up to three more drive roots, deleting each file right after writing it. Paths,
' file name, interval and switches live in My.Settings; fields take a copy at construction, and
' the properties read the settings back or write them and copy the new value into the matching
' field. The start/stop button's caption is the running state, and every start or stop goes
' through ControlButton_Click, including calls from the tick, the up-down, the options menu and
' ReadWriteError. With the working-day option on, the tick stops writing outside an eight-hour
' window that begins at the AltTime hour, and a second countdown timer starts it again later.
Imports System
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Imports System.ComponentModel
Imports System.Windows.Forms

Imports System.IO

Imports System.Text.RegularExpressions
Imports System.Security
Imports System.Security.Permissions

Public Class xSleep

    ''' <summary>
    ''' Copies of the settings, taken once when the form is built; only some have properties that
    ''' refresh them later.
    ''' </summary>
    Dim cntErrorMsg As String = (My.Settings.xSleepErr)
    Dim appFile As String = (My.Settings.xSleep)
    Dim txtFileStr As String = (My.Settings.xSleepMsg)
    Dim appFileExt As String = (My.Settings.FileExt)
    Dim appWritePath As String = (My.Settings.WritePath)
    Dim appMinutes As String = (My.Settings.Minutes.ToString)
    Dim appAutorun As Boolean = (My.Settings.Autorun)
    Dim appWorkingDay As Boolean = (My.Settings.WorkingDay)
    Dim appWDAlt As Integer = (My.Settings.AltTime)
    Dim appCont As Boolean = (My.Settings.Cont)
    Dim xStart As String = (My.Settings.xStart)
    Dim xStop As String = (My.Settings.xStop)
    Dim xMultiDrive As Boolean = (My.Settings.xMultiDrive)
    Dim xStrPad As String = (My.Settings.StrPad)
    Dim appTS As TimeSpan
    Dim xDrive2 As Boolean = (My.Settings.xDrive2)
    Dim xDrive3 As Boolean = (My.Settings.xDrive3)
    Dim xDrive4 As Boolean = (My.Settings.XDrive4)
    Dim xD2WritePath As String = (My.Settings.WritePath2)
    Dim xD3WritePath As String = (My.Settings.WritePath3)
    Dim xD4WritePath As String = (My.Settings.WritePath4)
    ''' <summary>
    ''' Field initializers run in declaration order, so these paths are built from the settings
    ''' copies above; each is folder + file name + extension, e.g. "c:\" + "xSleepKeepAlive" +
    ''' ".txt".
    ''' </summary>
    Dim strFileInfo As String = (appWritePath + appFile + appFileExt)
    Dim appFileInfo As New System.IO.FileInfo(strFileInfo)
    Dim strFileInfoDrive2 As String = (xD2WritePath + appFile + appFileExt)
    Dim appFileInfoDrive2 As New System.IO.FileInfo(strFileInfoDrive2)
    Dim strFileInfoDrive3 As String = (xD3WritePath + appFile + appFileExt)
    Dim appFileInfoDrive3 As New System.IO.FileInfo(strFileInfoDrive3)
    Dim strFileInfoDrive4 As String = (xD4WritePath + appFile + appFileExt)
    Dim appFileInfoDrive4 As New System.IO.FileInfo(strFileInfoDrive4)
    ''' <summary>
    ''' Shared between DriveFinder and FindWord: the text being searched for, and the index reached
    ''' by the search.
    ''' </summary>
    Dim DriveToFind As String
    Dim DriveFoundAt As Integer
    Private Shared WM_QUERYENDSESSION As Integer = &H11
    ''' <summary>
    ''' Shared flag set by WndProc when a WM_QUERYENDSESSION arrives and read by xSleep_Closing.
    ''' </summary>
    Private Shared systemShutdown As Boolean = False

    Private Sub xSleep_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Validation runs first so that, if the stored values are bad, the defaults are in place
        ' before the drive lists are built and the command line is read.
        Call ConfValidate()
        Call PrepDropDowns()
        SetWorkingSet(750000, 300000)
        ' Must run before the xAR check, because a "/m" argument sets the Autorun setting that xAR
        ' reads.
        Call GetCommandLineArgs()
        ScreenPos()
        If xAR Then
            ' BeginInvoke queues the hide until after Load returns and the form has been shown.
            ' Hiding it directly inside Load would be undone when the form is first shown.
            Me.BeginInvoke(New InvokeDelegate(AddressOf ToSystemTray))
            ' Passing Nothing toggles the button exactly as a click would, here from its starting
            ' caption to running.
            ControlButton_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub FolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderButton.Click
        xSleepFolderBD1.ShowDialog()
        ' An Integer used as a condition is True when it is not zero, so a cancelled dialog with
        ' an empty path leaves everything unchanged.
        If xSleepFolderBD1.SelectedPath.Length Then
            Me.ControlButton.Enabled = True
            ' The label shows only the first 15 characters plus the padding text; the full path
            ' goes into the tooltip through ChangePath.
            Dim StrPath1 As String = Microsoft.VisualBasic.Left(xSleepFolderBD1.SelectedPath, 15)
            Me.PathLabel.Text = (StrPath1 + xStrPad)
            Me.PathLabel.Visible = True
            Call ChangePath(xSleepFolderBD1.SelectedPath)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ControlButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlButton.Click

        ' A zero interval gives an error message and leaves the state alone, whether the caption
        ' says start or stop.
        If Me.xSleepUpDown.Value > 0 Then
            Call ChangeInterval(CStr(Me.xSleepUpDown.Value))
            ' Minutes become milliseconds: 2 gives 120000 and 0.5 gives 30000. The Double is
            ' converted to Integer when it is assigned.
            Dim appTimer As Integer = (CDbl(appMinutes) * 60000)
            Me.xSleepTimer.Interval = appTimer

            ' The caption is the only record of whether the writer is running. Other code compares
            ' it with xStop or xStart to decide whether a call here will start or stop.
            If Me.ControlButton.Text = xStop Then
                Me.ControlButton.ForeColor = Color.Green
                Me.ControlButton.Text = (xStart)
                Me.xSleepTimer.Enabled = False
                Me.FolderButton.Enabled = True
            Else
                Me.ControlButton.ForeColor = Color.Red
                Me.ControlButton.Text = (xStop)
                Me.xSleepTimer.Enabled = True
                Me.FolderButton.Enabled = False

            End If
        Else
            MsgBox(cntErrorMsg)
        End If
    End Sub

    ''' <summary>
    ''' As an event handler its return value is ignored. The Return statements only end the tick
    ''' early.
    ''' </summary>
    Private Function xSleepTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSleepTimer.Tick

        Dim ContInterval As Integer
        Dim ContHours As Integer

        ' xWD, xWDAlt and xWDCont read My.Settings on every access, so changes made elsewhere
        ' apply at the next tick.
        If xWD Then
            appTS = DateTime.Now.TimeOfDay
            ' ContHours is the number of hours since the AltTime hour. With xWDAlt 8: at 12:xx it
            ' is 4 and writing goes on, at 16:xx it is 8 and writing stops, and before 08:00 it is
            ' forced to 8, which also stops.
            If appTS.Hours < xWDAlt Then
                ContHours = 8
            Else
                ContHours = ((appTS.Hours) - xWDAlt)
            End If
            If xWDCont Then
                ' Hours from now until the next xWDAlt. With xWDAlt 8 at 17:xx: (24 - 17) + 8 =
                ' 15, then 15 * 3600000 = 54000000 milliseconds, so the countdown ends at 08:xx.
                ' Before xWDAlt the next one is today's: at 07:xx (24 - 7) + 8 = 25 becomes 1.
                ContInterval = ((24 - appTS.Hours) + xWDAlt)
                If ContInterval > 24 Then ContInterval = ContInterval - 24
                ContInterval = ContInterval * 3600000
                ' The countdown is armed only while it is off, so later ticks cannot push back a
                ' countdown that is already running.
                If xContTimer.Enabled = False Then
                    xContTimer.Interval = ContInterval
                    xContTimer.Enabled = True
                End If
            End If
            If xWD And ContHours >= 8 Then
                ControlButton_Click(Nothing, Nothing)
                ' The tick that stops the writer returns before writing, so no file is written
                ' outside the window.
                Return True
            End If

        End If
        Try
            ' A failed write returns at once. ReadWriteError stops the writer through
            ' ControlButton_Click and shows the message.
            If Not WriteKeepAlive(txtFileStr, appFileInfo.ToString) Then Return ReadWriteError()
        Catch ex As Exception
            ReadWriteError()
        End Try

        Try
            ' Deleting right after writing means each tick creates a brand-new file and leaves
            ' nothing behind. FileInfo.Delete does not throw when the file is already gone.
            appFileInfo.Delete()
        Catch ex As Exception
            ReadWriteError()
        End Try

        ' Drive2 to Drive4 read the saved check-box settings. Each extra path gets the same
        ' write-then-delete cycle inside its own Try.
        If Drive2 = True Then
            Try
                If Not WriteKeepAlive(txtFileStr, appFileInfoDrive2.ToString) Then Return ReadWriteError()
                appFileInfoDrive2.Delete()
            Catch ex As Exception
                ReadWriteError()
            End Try
        End If
        If Drive3 = True Then
            Try
                If Not WriteKeepAlive(txtFileStr, appFileInfoDrive3.ToString) Then Return ReadWriteError()
                appFileInfoDrive3.Delete()
            Catch ex As Exception
                ReadWriteError()
            End Try
        End If
        If Drive4 = True Then
            Try
                If Not WriteKeepAlive(txtFileStr, appFileInfoDrive4.ToString) Then Return ReadWriteError()
                appFileInfoDrive4.Delete()
            Catch ex As Exception
                ReadWriteError()
            End Try
        End If
        ' The working-set limits are set again after every round of file work.
        SetWorkingSet(750000, 300000)
        Return True
    End Function

    Private Sub xContTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xContTimer.Tick
        ' The countdown acts only while the writer is stopped. If the user has already started it
        ' again, a countdown that fires does nothing.
        If xWD = True And ControlButton.Text = xStart Then
            Dim xContHour As Integer = DateTime.Now.TimeOfDay.Hours
            ' The writer's own tick checks the hours, and outside them stops and re-arms this
            ' countdown, so the restart is let through whatever the hour. With the real hour, a
            ' countdown that ends late (after sleep) could keep firing outside xWDAlt to 11 at its
            ' old interval and never restart the writer.
            xContHour = 10
            If xWDAlt <= xContHour And xContHour <= 11 Then
                ControlButton_Click(Nothing, Nothing)
                ' Switching the countdown off lets the next stopping tick arm it again with an
                ' interval worked out afresh, since the tick sets the interval only while the
                ' countdown is disabled.
                xContTimer.Enabled = False
            End If
        End If
    End Sub

    Private Sub ToSystemTray()
        Me.Visible = False

        Me.XSleepNotifyIcon.Visible = True

    End Sub
    Public Sub GetCommandLineArgs()
        ' obtaining command line arguments here
        Dim args As String() = Environment.GetCommandLineArgs()
        Dim arg As String
        ' The first element of the array is the program path. Only an exact, case-sensitive "/m"
        ' sets Autorun, and without it the stored Autorun value is left as it was.
        For Each arg In args
            If arg = "/m" Then
                xAR = True
            End If
        Next
        ' ensure references are cleared
        args = Nothing
        arg = Nothing
    End Sub

    Public Sub ChangePath(ByVal thePath As String)
        Dim pathLen As Integer = thePath.Length
        Dim lenPos As Integer
        ' Only the first backslash is located. For "C:\" (length 3, backslash at 2) the difference
        ' is 1 and nothing is added. For "D:\Data" (length 7) it is 5, giving "D:\Data\".
        Dim Pos As Integer = thePath.IndexOf("\")
        lenPos = (pathLen - Pos)
        If lenPos <> 1 Then
            thePath = thePath + "\"
        End If

        My.Settings.WritePath = thePath
        appWritePath = thePath
        ' appWritePath must be updated before this, because the strFile getter rebuilds the path
        ' string from it.
        appFileInfo = New System.IO.FileInfo(strFile)
        xSleepToolTip.SetToolTip(PathLabel, appWritePath)

        pathLen = Nothing
        lenPos = Nothing
        Pos = Nothing
    End Sub

    Public Sub ChangeInterval(ByVal theTime As String)
        ' Saves the new value to settings and keeps the string copy that ControlButton_Click turns
        ' into milliseconds.
        My.Settings.Minutes = CDec(theTime)
        appMinutes = theTime
    End Sub

    Private Sub xSleep_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A single Try covers all four deletes, so an exception from one skips the ones after it.
        Try
            appFileInfo.Delete()
            appFileInfoDrive2.Delete()
            appFileInfoDrive3.Delete()
            appFileInfoDrive4.Delete()
        Catch ex As Exception

        End Try
        ' Hiding the icon stops it from staying in the notification area after the form closes.
        XSleepNotifyIcon.Visible = False
    End Sub

    Private Sub xSleep_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Select Case WindowState
            Case FormWindowState.Maximized

            Case FormWindowState.Minimized
                ' Minimizing hides the window completely. The tray menu or a double-click on the
                ' tray icon brings it back.
                Me.Hide()

            Case FormWindowState.Normal

        End Select

    End Sub

    Private Sub xSleepUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xSleepUpDown.ValueChanged

        ' Changing the interval while running goes through ControlButton_Click, which saves the
        ' new value and then stops the writer; it has to be started again.
        If Me.ControlButton.Text = xStop Then
            Call ControlButton_Click(Nothing, Nothing)
        Else
            Exit Sub
        End If

    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'If message is WM_QUERYENDSESSION, then must be a shutdown.
        If m.Msg = WM_QUERYENDSESSION Then
            systemShutdown = True
        End If

        ' Every message, including the shutdown query, still goes to the base handler for normal
        ' processing.
        MyBase.WndProc(m)

    End Sub

    Private Sub xSleep_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' If the form is being closed by the system due to a shutdown, close the form. 
        If systemShutdown Then
            ' Cancel is set only during shutdown. For any other close the incoming value is kept.
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to MouseDoubleClick, the same event as the next
    ''' handler, so both run on a double-click.
    ''' </summary>
    Private Sub XSleepNotifyIcon_MouseSingleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XSleepNotifyIcon.MouseDoubleClick
        Me.BringToFront()
    End Sub

    Private Sub XSleepNotifyIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XSleepNotifyIcon.MouseDoubleClick
        Me.Show()
        Me.Visible = True
        WindowState = FormWindowState.Normal
        Me.Activate()
        Me.Focus()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        xSleepAbout.Show()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        Me.Show()
        Me.BringToFront()
        Me.Visible = True
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

        ' A running writer is stopped before the options form opens.
        If Me.ControlButton.Text = xStop Then
            Call ControlButton_Click(Nothing, Nothing)
        End If
        xSleepOpt.Show()

    End Sub

    Private Sub MultiDriveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiDriveCheckBox.CheckedChanged
        If MultiDriveCheckBox.Checked Then
            MultiDrive = True
            ' The MultiDrive setter has just copied the new value into xMultiDrive, so the drive
            ' controls follow the check box.
            ToggleMultiDrive(xMultiDrive)
        ElseIf Not MultiDriveCheckBox.Checked Then
            MultiDrive = False
            ' Clearing these boxes runs their own handlers, which save False for each drive and
            ' hide its list.
            Drive2CheckBox.Checked = False
            Drive3CheckBox.Checked = False
            Drive4CheckBox.Checked = False
            ToggleMultiDrive(xMultiDrive)
        End If

    End Sub

    Public Sub ToggleMultiDrive(ByVal Toggle As Boolean)

        Drive2CheckBox.Enabled = Toggle
        Drive3CheckBox.Enabled = Toggle
        Drive4CheckBox.Enabled = Toggle
        Drive2ComboBox.Enabled = Toggle
        Drive3ComboBox.Enabled = Toggle
        Drive4ComboBox.Enabled = Toggle

    End Sub

    Private Sub Drive2CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drive2CheckBox.CheckedChanged
        ' Saves the choice to settings and shows or hides the matching drive list. The other two
        ' drive handlers work the same way.
        If Drive2CheckBox.Checked Then
            Drive2 = True
            Drive2ComboBox.Visible = True
        ElseIf Not Drive2CheckBox.Checked Then
            Drive2 = False
            Drive2ComboBox.Visible = False
        End If
    End Sub
    Private Sub Drive3CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drive3CheckBox.CheckedChanged
        If Drive3CheckBox.Checked Then
            Drive3 = True
            Drive3ComboBox.Visible = True
        ElseIf Not Drive3CheckBox.Checked Then
            Drive3 = False
            Drive3ComboBox.Visible = False
        End If
    End Sub
    Private Sub Drive4CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drive4CheckBox.CheckedChanged
        If Drive4CheckBox.Checked Then
            Drive4 = True
            Drive4ComboBox.Visible = True
        ElseIf Not Drive4CheckBox.Checked Then
            Drive4 = False
            Drive4ComboBox.Visible = False
        End If
    End Sub

    Private Sub Drive2ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drive2ComboBox.SelectedIndexChanged
        ' Index 0 disables the start button. Any other choice enables it, unless another list
        ' already holds the same drive.
        If Drive2ComboBox.SelectedIndex <> 0 Then
            ControlButton.Enabled = True
            If Combobox_Same_Selected(2) Then
                ControlButton.Enabled = False
            End If
            ' The Drive2Path setter saves the text only if that directory exists and otherwise
            ' saves "C:\". The getter then returns the saved value, so a drive with no media, e.g.
            ' "E:\", leads to C:\xSleepKeepAlive.txt.
            Drive2Path = Drive2ComboBox.Text
            strFileDrive2 = Drive2Path
        ElseIf Drive2ComboBox.SelectedIndex = 0 Then
            ControlButton.Enabled = False
        End If
    End Sub
    Private Sub Drive3ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drive3ComboBox.SelectedIndexChanged
        If Drive3ComboBox.SelectedIndex <> 0 Then
            ControlButton.Enabled = True
            If Combobox_Same_Selected(3) Then
                ControlButton.Enabled = False
            End If
            Drive3Path = Drive3ComboBox.Text
            strFileDrive3 = Drive3Path
        ElseIf Drive3ComboBox.SelectedIndex = 0 Then
            ControlButton.Enabled = False
        End If
    End Sub
    Private Sub Drive4ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drive4ComboBox.SelectedIndexChanged
        If Drive4ComboBox.SelectedIndex <> 0 Then
            ControlButton.Enabled = True
            If Combobox_Same_Selected(4) Then
                ControlButton.Enabled = False
            End If
            Drive4Path = Drive4ComboBox.Text
            strFileDrive4 = Drive4Path
        ElseIf Drive4ComboBox.SelectedIndex = 0 Then
            ControlButton.Enabled = False
        End If
    End Sub
    Private Function Combobox_Same_Selected(ByVal int As Integer)

        Dim sStr As String = Nothing
        Dim Drive2Sel As String = Nothing
        Dim Drive3Sel As String = Nothing
        Dim Drive4Sel As String = Nothing
        ' A list with nothing selected has a null SelectedItem, and the exception it raises is
        ' caught so that entry becomes Nothing.
        Try
            Drive2Sel = Drive2ComboBox.SelectedItem.ToString
        Catch ex As Exception
            Drive2Sel = Nothing
        End Try
        Try
            Drive3Sel = Drive3ComboBox.SelectedItem.ToString
        Catch ex As Exception
            Drive3Sel = Nothing
        End Try
        Try
            Drive4Sel = Drive4ComboBox.SelectedItem.ToString
        Catch ex As Exception
            Drive4Sel = Nothing
        End Try
        ' The list being checked is cleared from the comparison so it does not match itself.
        ' Selections in the other lists count even when their check boxes are off.
        If int = 2 Then
            sStr = Drive2Sel
            Drive2Sel = Nothing
        ElseIf int = 3 Then
            sStr = Drive3Sel
            Drive3Sel = Nothing
        ElseIf int = 4 Then
            sStr = Drive4Sel
            Drive4Sel = Nothing
        End If
        ' And binds tighter than Or. Example: list 2 holds "D:\" and list 3 picks "D:\"; sStr
        ' "D:\" equals Drive2Sel, so the result is True and the caller disables start.
        If sStr = Drive2Sel Or sStr = Drive3Sel Or (sStr = Drive4Sel And Not sStr = Nothing) Then
            Return True
        Else
            Return False
        End If

    End Function
    '-------- Property Setting
    Private Property strFile()
        Get
            ' Reading this property also updates strFileInfo from the current folder, name and
            ' extension.
            strFileInfo = appWritePath + appFile + appFileExt
            Return strFileInfo

        End Get
        Set(ByVal value As Object)
            ' The value passed in is ignored. The setter validates the settings again and rebuilds
            ' the FileInfo from the string the last get left in strFileInfo.
            Call ConfValidate()
            appFileInfo = New System.IO.FileInfo(strFileInfo)

        End Set
    End Property

    Private Property strFileDrive2()
        Get
            strFileInfoDrive2 = xD2WritePath + appFile + appFileExt
            Return strFileInfoDrive2
        End Get
        Set(ByVal value As Object)
            ' The value is a folder with its trailing separator, such as a drive root "E:\", and
            ' the file name and extension are appended to it.
            strFileInfoDrive2 = (value + appFile + appFileExt)
            appFileInfoDrive2 = New System.IO.FileInfo(strFileInfoDrive2)
        End Set
    End Property
    Private Property strFileDrive3()
        Get
            strFileInfoDrive3 = xD3WritePath + appFile + appFileExt
            Return strFileInfoDrive3
        End Get
        Set(ByVal value As Object)
            strFileInfoDrive3 = (value + appFile + appFileExt)
            appFileInfoDrive3 = New System.IO.FileInfo(strFileInfoDrive3)
        End Set
    End Property
    Private Property strFileDrive4()
        Get
            strFileInfoDrive4 = xD4WritePath + appFile + appFileExt
            Return strFileInfoDrive4
        End Get
        Set(ByVal value As Object)
            strFileInfoDrive4 = (value + appFile + appFileExt)
            appFileInfoDrive4 = New System.IO.FileInfo(strFileInfoDrive4)
        End Set
    End Property
    Private Property MultiDrive() As Boolean
        Get
            ' These getters read the setting directly, and each setter saves the value and copies
            ' it into the field the tick and handlers use.
            Return My.Settings.xMultiDrive
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.xMultiDrive = Value
            xMultiDrive = My.Settings.xMultiDrive
        End Set
    End Property
    Private Property Drive2() As Boolean
        Get
            Return My.Settings.xDrive2
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.xDrive2 = Value
            xDrive2 = My.Settings.xDrive2
        End Set
    End Property
    Private Property Drive3() As Boolean
        Get
            Return My.Settings.xDrive3
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.xDrive3 = Value
            xDrive3 = My.Settings.xDrive3
        End Set
    End Property
    Private Property Drive4() As Boolean
        Get
            Return My.Settings.XDrive4
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.XDrive4 = Value
            xDrive4 = My.Settings.XDrive4
        End Set
    End Property
    Private Property Drive2Path()
        Get
            If (IO.Directory.Exists(xD2WritePath) = True) Then
                Return (My.Settings.WritePath2)
            Else
                ' When the stored folder no longer exists, assigning it through the setter
                ' replaces it with "C:\", so the get returns "C:\".
                Drive2Path = xD2WritePath
                Return (My.Settings.WritePath2)
            End If
        End Get
        Set(ByVal Value)
            If (System.IO.Directory.Exists(Value)) Then
                My.Settings.WritePath2 = (Value)
                xD2WritePath = My.Settings.WritePath2
            Else
                My.Settings.WritePath2 = ("C:\")
                xD2WritePath = My.Settings.WritePath2
            End If
        End Set
    End Property
    Private Property Drive3Path()
        Get
            If (IO.Directory.Exists(xD3WritePath) = True) Then
                Return (My.Settings.WritePath3)
            Else
                Drive3Path = xD3WritePath
                Return (My.Settings.WritePath3)
            End If
        End Get
        Set(ByVal Value)
            If (System.IO.Directory.Exists(Value)) Then
                My.Settings.WritePath3 = (Value)
                xD3WritePath = My.Settings.WritePath3
            Else
                My.Settings.WritePath3 = ("C:\")
                xD3WritePath = My.Settings.WritePath3
            End If
        End Set
    End Property
    Private Property Drive4Path()
        Get
            If (IO.Directory.Exists(xD4WritePath) = True) Then
                Return (My.Settings.WritePath4)
            Else
                Drive4Path = xD4WritePath
                Return (My.Settings.WritePath4)
            End If
        End Get
        Set(ByVal Value)
            If (System.IO.Directory.Exists(Value)) Then
                My.Settings.WritePath4 = (Value)
                xD4WritePath = My.Settings.WritePath4
            Else
                My.Settings.WritePath4 = ("C:\")
                xD4WritePath = My.Settings.WritePath4
            End If
        End Set
    End Property
    Public Property xAR() As Boolean
        Get
            ' Each get also refreshes the app* copy from settings, so the copy matches after any
            ' read.
            appAutorun = My.Settings.Autorun
            Return My.Settings.Autorun
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.Autorun = Value
            appAutorun = My.Settings.Autorun
        End Set
    End Property
    Public Property xWD() As Boolean
        Get
            appWorkingDay = My.Settings.WorkingDay
            Return My.Settings.WorkingDay
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.WorkingDay = Value
            appWorkingDay = My.Settings.WorkingDay
        End Set
    End Property
    Public Property xWDAlt() As Integer
        Get
            appWDAlt = My.Settings.AltTime
            Return My.Settings.AltTime
        End Get
        Set(ByVal Value As Integer)
            My.Settings.AltTime = Value
            appWDAlt = My.Settings.AltTime
        End Set
    End Property
    Public Property xWDCont() As Boolean
        Get
            appCont = My.Settings.Cont
            Return My.Settings.Cont
        End Get
        Set(ByVal Value As Boolean)
            My.Settings.Cont = Value
            appCont = My.Settings.Cont
        End Set
    End Property
    '-------- FUNCTION AND SUB AREA
    Private Function WriteKeepAlive(ByVal strData As String,
        ByVal FullPath As String, Optional ByVal ErrInfo As String = Nothing) As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As System.IO.StreamWriter
        Try
            ' This StreamWriter constructor creates the file or overwrites an existing one. True
            ' is returned only after the text has been written and the file closed.
            objWriter = New System.IO.StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function
    Private Function IsAlphaNumeric(ByVal str As String) As Boolean
        ' Neither pattern is anchored, so one letter or digit anywhere is enough: "my file!"
        ' passes.
        Return Regex.IsMatch(str, "[0-9]+") Or Regex.IsMatch(str, "[a-zA-Z]+")
    End Function
    Private Function ResetPanic()

        ' Resets path, extension, file name and interval to fixed defaults in settings and in the
        ' field copies.
        My.Settings.WritePath = ("c:\")
        appWritePath = My.Settings.WritePath

        My.Settings.FileExt = (".txt")
        appFileExt = My.Settings.FileExt

        My.Settings.xSleep = ("xSleepKeepAlive")
        appFile = My.Settings.xSleep

        My.Settings.Minutes = 2
        appMinutes = CType(My.Settings.Minutes, String)

        ' Reading and then assigning runs the getter, which rebuilds the path from the new
        ' defaults, and then the setter, which validates again and rebuilds the FileInfo.
        strFile = strFile
        PathLabel.Text = "c:\"
        ' If the writer is running, setting the up-down fires ValueChanged, which stops it.
        xSleepUpDown.Value = CType(appMinutes, Decimal)
        ControlButton.Enabled = False
        Return True

    End Function
    Private Function ConfValidate()

        Dim bytFilename As Boolean = (False)
        Dim bytFileExt As Boolean = (False)

        '//Start Verification process by first validating the file extension for proper format.
        If appFileExt.IndexOf(".") = 0 And IsAlphaNumeric(appFile) = (True) Then
            ' Passing this first check needs an extension that starts with "." and a file name
            ' that has at least one letter or digit.
            bytFilename = (True)
            bytFileExt = (True)
        End If
        '//Then we check the Path to see if it is an existing directory.
        If bytFilename And appFileExt.Length < 5 And appFile.Length < 31 And IsAlphaNumeric(appFile) And (IO.Directory.Exists(appWritePath)) Then
            PathLabel.Text = (appWritePath)
            xSleepUpDown.Value = CType(appMinutes, Decimal)
        Else
            ResetPanic()
            MsgBox(cntErrorMsg)
        End If

        ' Done after either branch, so the label is always cut to 15 characters plus padding while
        ' the tooltip keeps the full path.
        PathLabel.Text = (Microsoft.VisualBasic.Left(PathLabel.Text, 15) + xStrPad)
        xSleepToolTip.SetToolTip(PathLabel, appWritePath)

        Return True
    End Function

    Private Function FindWord(ByVal w As String) As Boolean
        ' Counts every element that is tested, so when a match is found the count is that
        ' element's index.
        DriveFoundAt += 1
        Return w.Contains(DriveToFind)
    End Function

    Private Function DriveFinder(ByVal findstr As String, ByVal delimitedtxt As String)
        ' Declares a string array and fill it by dividing the delimited string.
        Dim arr As String() = delimitedtxt.Split(New Char() {","c})

        ' Declares a delegated sub to perform the search.
        Dim pFindWord As New Predicate(Of String)(AddressOf FindWord)

        ' Calls the "Find" method by passing the delegated sub.
        DriveToFind = findstr
        DriveFoundAt = -1

        ' Array.Find stops at the first match. With no match every element is tested, and the
        ' count ends at the last index, the trailing " " entry.
        If Array.Find(arr, pFindWord) IsNot Nothing Then
        End If
        ' Returns the index as a string, e.g. "1" when looking for "D:\" in the example above; the
        ' caller converts it with CInt.
        Return DriveFoundAt.ToString
    End Function
    Private Function PrepDropDowns()

        Dim drives() As String = System.Environment.GetLogicalDrives()
        Dim drvStr As String = Nothing
        For Each Drive As String In drives
            ' The A: drive is left out of the lists and out of the text used by DriveFinder.
            If Drive <> "A:\" Then
                Drive2ComboBox.Items.Add(Drive)
                drvStr = drvStr + Drive + (", ")
            End If
        Next
        ' All three lists get the same items in the same order, so an index from DriveFinder means
        ' the same drive in each.
        Dim arr(Drive2ComboBox.Items.Count - 1) As Object
        Drive2ComboBox.Items.CopyTo(arr, 0)
        Drive3ComboBox.Items.AddRange(arr)
        Drive4ComboBox.Items.AddRange(arr)
        ' Setting the check boxes can fire their CheckedChanged handlers, which enable, clear,
        ' show or hide the drive controls.
        MultiDriveCheckBox.Checked = (MultiDrive)
        If MultiDriveCheckBox.Checked Then
            Try
                Drive2CheckBox.Checked = (Drive2)
                If Drive2CheckBox.Checked Then
                    ' Setting SelectedIndex fires the list's handler, which saves the path again
                    ' and rebuilds that drive's file. An index out of range throws and is caught
                    ' here.
                    Drive2ComboBox.SelectedIndex = CInt(DriveFinder(Drive2Path, drvStr))
                End If
            Catch ex As Exception

            End Try
            Try
                Drive3CheckBox.Checked = (Drive3)
                If Drive3CheckBox.Checked Then
                    Drive3ComboBox.SelectedIndex = CInt(DriveFinder(Drive3Path, drvStr))
                End If
            Catch ex As Exception

            End Try
            Try
                Drive4CheckBox.Checked = (Drive4)
                If Drive4CheckBox.Checked Then
                    Drive4ComboBox.SelectedIndex = CInt(DriveFinder(Drive4Path, drvStr))
                End If
            Catch ex As Exception

            End Try
        End If

        Return True
    End Function

    Private Function ScreenPos()

        Dim ScreenWidth As Integer
        Dim ScreenHeight As Integer
        Try
            ScreenWidth = Screen.PrimaryScreen.Bounds.Width
            ScreenHeight = Screen.PrimaryScreen.Bounds.Height

            ' Centres the form on the primary screen: for a 1920-wide screen and a 400-wide form,
            ' Left is 960 - 200 = 760.
            Me.Left = (ScreenWidth * 0.5) - (Me.Width * 0.5)
            Me.Top = (ScreenHeight * 0.5) - (Me.Height * 0.5)
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function
    Public Function ReadWriteError()

        ' This toggle stops a running writer before the error message appears.
        ControlButton_Click(Nothing, Nothing)
        MsgBox(cntErrorMsg)
        Return True

    End Function
    Private Function TestTimer(ByVal count1 As Object)
        Dim count As Integer = Environment.TickCount
        ' Seconds since the earlier tick count: 5000 and 12000 milliseconds give 7.
        Return ((count - count1) / 1000)
    End Function
    Public Sub SetWorkingSet(ByVal lnMaxSize As IntPtr, ByVal lnMinSize As IntPtr)

        Try

            ' Use the method and get currently executing proc
            Dim p As Process = Process.GetCurrentProcess

            ' Assign proc memory requirements
            p.MaxWorkingSet = lnMaxSize
            ' The maximum is set before the minimum. If either setter throws, the catch below
            ' swallows it and the other limits stay as they were.
            p.MinWorkingSet = lnMinSize

        Catch

            ' Do nothing

        End Try

    End Sub

    ''' <summary>
    ''' Parameterless delegate used to queue ToSystemTray through BeginInvoke in Load.
    ''' </summary>
    Public Delegate Sub InvokeDelegate()
End Class
