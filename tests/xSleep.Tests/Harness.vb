Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Starts the program's main window as My.Application does and drives it as a user would.
Friend Module Harness

    Friend ReadOnly Property Settings As Global.xSleep.My.MySettings
        Get
            Return Global.xSleep.My.Settings
        End Get
    End Property

    ' The previous run's windows are closed and no settings are saved yet; setup
    ' then changes them as an earlier run would have, and the main window starts.
    Friend Function NewStart(ByVal folder As String, Optional ByVal setup As Action = Nothing) As Global.xSleep.xSleep
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
        ' Windows always has C:\, where the program falls back to. Under Mono's MONO_IOMAP the
        ' program finds it as c:\ in the working folder.
        Directory.CreateDirectory("c:\")
        ' A first start: Mono's settings provider keeps no saved settings for this test run.
        Dim saved = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each company In Directory.GetDirectories(saved)
            For Each settingsFolder In Directory.GetDirectories(company, "xSleep.Tests_*")
                Directory.Delete(settingsFolder, True)
            Next
        Next
        Settings.Reload()
        Settings.WritePath = folder
        If setup IsNot Nothing Then setup()
        Dim main = Global.xSleep.My.MyProject.Forms.xSleep
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Friend Function OpenOptions(ByVal main As Global.xSleep.xSleep) As Global.xSleep.xSleepOpt
        main.OptionsToolStripMenuItem.PerformClick()
        Return Global.xSleep.My.MyProject.Forms.xSleepOpt
    End Function

    ' A new empty folder, with the separator at its end as a drive's root has.
    Friend Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "xSleepTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder & Path.DirectorySeparatorChar
    End Function

    ' Runs the action while a timer closes each modal window that it opens (message boxes, the
    ' folder dialog) and returns what they said.
    Friend Function CloseModals(ByVal action As Action) As List(Of String)
        Dim said As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If f.Modal Then
                        Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        said.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                        f.Close()
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return said
    End Function

    ' Raises an event of a timer, tray icon or application as Windows Forms would, through its On... method.
    Friend Sub Raise(ByVal source As Object, ByVal onMethod As String, ByVal ParamArray args As Object())
        source.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(source, args)
    End Sub

    Friend Sub Tick(ByVal timer As Timer)
        Raise(timer, "OnTick", EventArgs.Empty)
    End Sub
End Module

' Records the keep-alive file being written and deleted in one folder.
Friend Class KeepAliveEvents
    Implements IDisposable

    Private ReadOnly watcher As FileSystemWatcher
    Private ReadOnly seen As New List(Of WatcherChangeTypes)

    Friend Sub New(ByVal folder As String)
        watcher = New FileSystemWatcher(folder, "xSleepKeepAlive.txt")
        AddHandler watcher.Created, AddressOf Record
        AddHandler watcher.Deleted, AddressOf Record
        watcher.EnableRaisingEvents = True
    End Sub

    Private Sub Record(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        SyncLock seen
            seen.Add(e.ChangeType)
        End SyncLock
    End Sub

    ' Whether the file was created and deleted again, waiting up to the given time for the news.
    Friend Function WrittenAndDeleted(Optional ByVal seconds As Double = 3) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do
            SyncLock seen
                If seen.Contains(WatcherChangeTypes.Created) AndAlso seen.Contains(WatcherChangeTypes.Deleted) Then Return True
            End SyncLock
            Threading.Thread.Sleep(50)
        Loop While DateTime.Now < until
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        watcher.Dispose()
    End Sub
End Class
