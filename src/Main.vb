Public Class Main

    <STAThread()> _
    Public Shared Sub Main()
        'make sure that only one instance runs
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            Exit Sub
        End If
        Dim _Hex As Object = CreateObject("NorleVio.Hex.Main")
        _Hex.Go()
        _Hex.SetInfo("ADMIN", 0, "ADMIN")
        Dim _na As String
        _na = _Hex.HexSetting("news_msgs", True)
        If (_na Is Nothing) Then _na = "25"
        Dim _sa As Integer = Integer.Parse(_na)
        Dim _sh As String
        _sh = _Hex.HexSetting("news_int", True)
        If (_sh Is Nothing) Then _sh = "10"
        Dim _st As Integer = Integer.Parse(_sh)
        Dim _hn As Object = CreateObject("NorleVio.Hex.Newsletter")
        While _hn.RunSend(_sa)
            ' news_int is in seconds and Sleep takes milliseconds, so the default 10 pauses 10000 ms.
            Threading.Thread.Sleep(_st * 1000)
        End While
        _hn.CheckOrphans()
        _hn.Close()
        _Hex.Close()
    End Sub
End Class
