Imports Microsoft.VisualStudio.TestTools.UnitTesting

<TestClass>
Public Class MainTest
    <TestMethod>
    Public Sub SendsTheQueueInBatches()
        ' The stub's RunSend reads and rewrites news_queue.txt in the working directory, so the
        ' test seeds it with three entries first.
        IO.File.WriteAllLines("news_queue.txt", {"a", "b", "c"})
        ' The stub's HexSetting returns environment variables, so these values are what a lookup
        ' of these setting names gets.
        Environment.SetEnvironmentVariable("news_msgs", "2")
        Environment.SetEnvironmentVariable("news_int", "0")
        Dim _out As New IO.StringWriter()
        Console.SetOut(_out)
        NorleVio.Hex.NewsSend.Main.Main()
        ' Output lines are joined with | so the check covers both the order and the number of
        ' batches, here a b then c.
        Assert.AreEqual("sent a b|sent c|", _out.ToString().Replace(Environment.NewLine, "|"))
    End Sub
End Class
