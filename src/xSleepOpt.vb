' Options window that edits shared settings on the xSleep form and manages an autorun value under
' a registry key in HKEY_LOCAL_MACHINE. Load opens that key for writing, places the window near
' xSleep and copies xSleep's xAR, xWD, xWDAlt and xWDCont values into the controls. The checkbox
' handlers then write changes back to xSleep and to the registry, and the key is closed when the
' window closes.
Imports Microsoft.Win32

Public Class xSleepOpt
    'Regkeys control
    Dim xSleepHDAR As Microsoft.Win32.RegistryKey
    Dim xRegKey As String = My.Settings.RegKey
    Private Sub xSleepOpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If opening fails, xSleepHDAR stays Nothing, so later SetValue or DeleteValue calls
            ' throw and end in the elevation message box.
            xSleepHDAR = Registry.LocalMachine.OpenSubKey(xRegKey, True)
        Catch ex As Exception
        End Try

        ' Offsets the window 10 pixels right of and below the xSleep form.
        Me.Left = xSleep.Left + 10
        Me.Top = xSleep.Top + 10

        If xSleep.xAR = True Then
            ' Setting CheckState raises CheckStateChanged (under Mono too, where setting Checked does
            ' not), so the autorun value is rewritten in the registry on every load while xAR is True.
            AutoStartCheckBox.CheckState = CheckState.Checked
        End If

        If xSleep.xWD = True Then
            WDCheckBox.Checked = True
            ' Setting WDCheckBox.Checked here raises its CheckedChanged handler, which shows these
            ' controls. Assigning Value raises ValueChanged, so a stored xWDAlt of 3 is shown as
            ' 6.
            AltNumericUpDown.Value = xSleep.xWDAlt
            continuousCheckBox.Checked = xSleep.xWDCont
        End If
    End Sub
    Private Sub AutoStartCheckBox_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoStartCheckBox.CheckStateChanged
        If AutoStartCheckBox.Checked = True Then
            Try
                ' The executable path is wrapped in double quotes so a path containing spaces
                ' stays a single argument, and /m is appended after it.
                xSleepHDAR.SetValue("xSleep", (Chr(34) & Application.ExecutablePath & Chr(34) & " /m"))
                ' xAR changes only with the Run value, so it keeps telling whether autorun is set.
                xSleep.xAR = AutoStartCheckBox.Checked
            Catch ex As Exception
                MsgBox("Restart using 'Run as Administrator'.", , "Requires Elevation")
            End Try
            AutoStartCheckBox.Text = "Enabled"
        Else
            Try
                ' Passing False means no exception is raised when the value is already absent.
                xSleepHDAR.DeleteValue("xSleep", False)
                xSleep.xAR = AutoStartCheckBox.Checked
            Catch ex As Exception
                MsgBox("Restart using 'Run as Administrator'.", , "Requires Elevation")
            End Try
            AutoStartCheckBox.Text = "Disabled"
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Try
            ' xWDAlt is saved only through this button. Closing the window any other way keeps the
            ' previous number.
            xSleep.xWDAlt = Convert.ToInt32(AltNumericUpDown.Value)
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub WDCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WDCheckBox.CheckedChanged
        If WDCheckBox.Checked = True Then
            WDCheckBox.Text = "Enabled"
            AltWDLabel.Visible = True
            AltNumericUpDown.Visible = True
            AMLabel.Visible = True
            xSleepPictureBox.Image = My.Resources.alarmclock48
            xSleep.xWD = WDCheckBox.Checked
            continuousCheckBox.Visible = True
        Else
            WDCheckBox.Text = "Disabled"
            AltWDLabel.Visible = False
            AltNumericUpDown.Visible = False
            AMLabel.Visible = False
            xSleepPictureBox.Image = My.Resources.alarmclock48x
            xSleep.xWD = WDCheckBox.Checked
            continuousCheckBox.Visible = False
        End If
    End Sub

    Private Sub AltNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltNumericUpDown.ValueChanged
        ' Values below 6 are raised to 6. The assignment raises ValueChanged once more, and on
        ' that pass the check no longer matches.
        If AltNumericUpDown.Value < 6 Then
            AltNumericUpDown.Value = 6
        End If
    End Sub

    Private Sub continuousCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles continuousCheckBox.CheckedChanged
        If continuousCheckBox.Checked = True Then
            xSleep.xWDCont = True
        ElseIf continuousCheckBox.Checked = False Then
            xSleep.xWDCont = False
        End If
    End Sub

    Private Sub xSleepOpt_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The key is guarded against Nothing because opening it in Load may have failed.
        If xSleepHDAR IsNot Nothing Then xSleepHDAR.Close()
    End Sub

    Private Sub AutoStartCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoStartCheckBox.CheckedChanged

    End Sub

End Class
