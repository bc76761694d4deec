Imports System.Reflection
Public Class Probe
    <Fact>
    Public Sub Look()
        IO.Directory.CreateDirectory("c:\")
        Dim t As New Timer With {.Interval = 300}
        Dim seen As New Text.StringBuilder
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   seen.AppendLine(f.GetType().FullName & " | " & f.Text & Environment.StackTrace)
                                   For Each fi In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.AppendLine("  " & fi.Name & " = " & Convert.ToString(fi.GetValue(f)))
                                   Next
                                   If f.GetType().FullName.Contains("MessageBox") Then f.Close()
                               Next
                           End Sub
        t.Start()
        Global.xSleep.My.Settings.WritePath = "/nonexistent/"
        Dim x = Global.xSleep.My.MyProject.Forms.xSleep
        AddHandler Application.ThreadException, Sub(o, e) seen.AppendLine("EXC " & e.Exception.ToString)
        x.Show()
        Application.DoEvents()
        t.Stop()
        seen.AppendLine("label=" & x.PathLabel.Text & " start=" & x.ControlButton.Enabled & " cwd=" & Environment.CurrentDirectory & " thread=" & Threading.Thread.CurrentThread.ManagedThreadId)
        File.WriteAllText("/tmp/probe.txt", seen.ToString)
    End Sub
End Class
