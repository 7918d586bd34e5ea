' Stand-in for the NorleVio Hex COM library.
Namespace Global.NorleVio.Hex
    Public Class Main
        Public Sub Go()
        End Sub
        Public Sub SetInfo(_user As String, _id As Integer, _group As String)
        End Sub
        Public Function HexSetting(_name As String, _cached As Boolean) As String
            Return Environment.GetEnvironmentVariable(_name)
        End Function
        Public Sub Close()
        End Sub
    End Class

    Public Class Newsletter
        Public Function RunSend(_count As Integer) As Boolean
            Dim _queue = IO.File.ReadAllLines("news_queue.txt")
            Console.WriteLine("sent " & String.Join(" ", _queue.Take(_count)))
            IO.File.WriteAllLines("news_queue.txt", _queue.Skip(_count))
            Return _queue.Length > _count
        End Function
        Public Sub CheckOrphans()
        End Sub
        Public Sub Close()
        End Sub
    End Class
End Namespace
