Public Class Main

    <STAThread()> _
    Public Shared Sub Main()
        'make sure that only one instance runs
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            ' UBound above 0 means two or more processes share this name, so another copy is
            ' already running and this one quits.
            Exit Sub
        End If
        Dim _Hex As Object = CreateObject("NorleVio.Hex.Main")
        _Hex.Go()
        _Hex.SetInfo("ADMIN", 0, "ADMIN")
        Dim _msgs As String
        _msgs = _Hex.HexSetting("news_msgs", True)
        If (_msgs Is Nothing) Then _msgs = "25"
        ' A missing setting falls back to 25, and Integer.Parse throws on non-numeric text.
        Dim _batch As Integer = Integer.Parse(_msgs)
        Dim _wait As String
        _wait = _Hex.HexSetting("news_int", True)
        If (_wait Is Nothing) Then _wait = "10"
        Dim _secs As Integer = Integer.Parse(_wait)
        Dim _hn As Object = CreateObject("NorleVio.Hex.Newsletter")
        While _hn.RunSend(_batch)
            ' Sleeps between batches while RunSend returns True; the default 10 gives 10000 ms.
            Threading.Thread.Sleep(_secs * 1000)
        End While
        ' Reached only once RunSend returns False.
        _hn.CheckOrphans()
        _hn.Close()
        _Hex.Close()
    End Sub
End Class
