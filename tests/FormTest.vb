' The window, as the program shows it, for each test; the tests share one message loop, so they run in turn.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class FormTest
    Implements IDisposable

    Friend ReadOnly Window As New frm_RS485_Linemaster()

    Protected Sub New()
        Window.Show()
        Application.DoEvents()
    End Sub

    ' Runs the message loop, timer ticks included, until the condition holds.
    Protected Sub PumpUntil(condition As Func(Of Boolean))
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not condition() AndAlso sw.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(condition(), "Timed out; log:" & Environment.NewLine & Window.txtLog.Text)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Window.Timer1.Enabled = False
        Window.Dispose()
    End Sub
End Class
