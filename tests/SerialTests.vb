' Open/Close Serial, Connect and the reading cycle, through the serial line stand-in that tests/run.sh
' makes; the test plays the unit on the device end. Paths that end in a modal message box are left out.
Public Class SerialTests
    Inherits FormTest

    Private Const LinePort As String = "/dev/ttyACM0"
    Private ReadOnly device As New SerialPort("/tmp/linemaster-device", 9600)

    Public Sub New()
        device.Open()
        Window.chkAutoConnect.Checked = False
        Window.ComboBoxCOM.SelectedItem = LinePort
    End Sub

    Public Overrides Sub Dispose()
        Window.ChiudiPorta.PerformClick()
        device.Close()
        MyBase.Dispose()
    End Sub

    Private ReadOnly Property Port As SerialPort
        Get
            ' Reads the window's private _Seriale field by name; if that field is renamed,
            ' GetField returns Nothing and the GetValue call throws NullReferenceException.
            Return CType(GetType(frm_RS485_Linemaster).GetField("_Seriale", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), SerialPort)
        End Get
    End Property

    ' Takes the next request on the device end, answers it with reply (none when Nothing) and stops the
    ' reading timer, so that one tick makes one reading.
    Private Function Answer(reply As Byte()) As Task(Of Byte())
        Return Task.Run(Function()
                            Dim request As New List(Of Byte)
                            device.ReadTimeout = 8000
                            request.Add(CByte(device.ReadByte()))
                            device.ReadTimeout = 50
                            Try
                                Do
                                    request.Add(CByte(device.ReadByte()))
                                Loop
                            Catch ex As TimeoutException
                            End Try
                            If reply IsNot Nothing Then device.Write(reply, 0, reply.Length)
                            ' This runs on a pool thread, so the timer is stopped through the
                            ' window's message queue; that takes effect when PumpUntil next runs
                            ' DoEvents.
                            Window.BeginInvoke(New MethodInvoker(Sub() Window.Timer1.Enabled = False))
                            Return request.ToArray()
                        End Function)
    End Function

    ' A reply frame as the unit sends it, for three mA values.
    Private Shared Function Frame(blue As Single, red As Single, green As Single) As Byte()
        ' Header 68 0F 0F 68, then 01 7E 15, the same bytes 1 to 3 as in the expected read
        ' request. Three Singles follow (19 bytes so far), then the checksum at index 19 and the
        ' end byte 16, 21 bytes in all.
        Dim bytes As New List(Of Byte) From {&H68, &HF, &HF, &H68, 1, &H7E, &H15}
        For Each value As Single In {blue, red, green}
            bytes.AddRange(BitConverter.GetBytes(value))
        Next
        ' The checksum is the byte sum of everything after the four-byte header, that is bytes 4
        ' to 18, And FF.
        bytes.Add(CByte(bytes.Skip(4).Sum(Function(b) CInt(b)) And &HFF))
        bytes.Add(&H16)
        Return bytes.ToArray()
    End Function

    Private Function ReadOnce(reply As Byte(), logged As String) As Byte()
        ' Answer starts before the click, so the device end is already listening; Result then
        ' waits for the task, which ends after the reply is written.
        Dim request As Task(Of Byte()) = Answer(reply)
        Window.btnStartReading.PerformClick()
        PumpUntil(Function() Window.txtLog.Text.Contains(logged))
        Return request.Result
    End Function

    <Fact>
    Public Sub OpenSerialThenCloseSerial()
        Window.ApriPorta.PerformClick()
        Assert.Equal("Porta seriale aperta." & vbCrLf, Window.txtLog.Text)
        Assert.True(Port.IsOpen)
        Assert.Equal({"/dev/ttyACM0", "9600", "None"}, {Port.PortName, Port.BaudRate.ToString(), Port.Parity.ToString()})

        Window.ChiudiPorta.PerformClick()
        Assert.False(Port.IsOpen)
    End Sub

    <Fact>
    Public Sub ConnectSendsTheAddressFrameAndLogsTheAnswer()
        Window.NumericUpDownIndirizzo.Value = 5
        Window.ComboBoxBaud.SelectedItem = "19200"
        ' For address 5 the request's checksum is 05 + 7E + 4E = 5 + 126 + 78 = 209 = D1, and the
        ' answer's is 5 + 5 + 7 + 16 = 33 = 21.
        Dim request As Task(Of Byte()) = Answer({&H10, 5, 5, 7, &H21, &H16})
        Window.btnConnect.PerformClick()
        Assert.Equal(New Byte() {&H10, 5, &H7E, &H4E, &HD1, &H16}, request.Result)
        Assert.Equal({19200, Parity.Even}, {Port.BaudRate, Port.Parity})
        Assert.Equal("TX: 10-05-7E-4E-D1-16" & Environment.NewLine & "RX: 10-05-05-07-21-16" & Environment.NewLine, Window.txtLog.Text)

        Window.btnClearLog.PerformClick()
        ' No answer is written, so the window's own wait runs out and it logs that no answer came.
        request = Answer(Nothing)
        Window.btnConnect.PerformClick()
        Assert.EndsWith("Nessuna risposta." & Environment.NewLine, Window.txtLog.Text)
    End Sub

    <Fact>
    Public Sub ReadingShowsScalesPlotsAndLogsTheMeasures()
        Window.txtScaleMaxBlue.Text = "200"
        Window.txtScaleMinBlue.Text = "100"
        Window.txtScaleMaxGreen.Text = "50"
        Window.txtScaleMinGreen.Text = "-50"
        Window.ApriPorta.PerformClick()
        Dim logFile As String = Path.Combine(Application.StartupPath, "dataLog.txt")
        ' dataLog.txt stays between runs, so the count before the reading is the baseline for the
        ' one line it must add.
        Dim linesBefore As Integer = If(File.Exists(logFile), File.ReadAllLines(logFile).Length, 0)

        ' The expected values fit a linear 4 … 20 mA scale: blue (12 − 4) / 16 = 0.5 of 100 … 200
        ' gives 150, red 0.25 of the default 0 … 100 gives 25, green 0.78125 of −50 … 50 gives
        ' 28.125.
        Dim request As Byte() = ReadOnce(Frame(12, 8, 16.5), "Checksum OK")
        Assert.Equal(New Byte() {&HA2, 1, &H7E, &H15, &H1E, 0, 0, &HC, 0, 0, 0, 0, &HBE, &H16}, request)
        Assert.Equal({"12", "8", "16.5"}, {Window.txtBlue.Text, Window.txtRed.Text, Window.txtGreen.Text})
        Assert.Equal({"150", "25", "28.125"}, {Window.txtBlueScaled.Text, Window.txtRedScaled.Text, Window.txtGreenScaled.Text})
        Assert.All(Window.Chart1.Series, Sub(s) Assert.Equal(1, s.Points.Count))
        Dim lines As String() = File.ReadAllLines(logFile)
        Assert.Equal(linesBefore + 1, lines.Length)
        Assert.EndsWith(";150;25;28.125", lines.Last())

        ' With a decimal comma the trend keeps the fraction that the scaled field shows.
        Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        ' Under it-IT the scaled field shows a decimal comma, yet the chart point must still be
        ' 28.125 with its fraction kept.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Window.btnClearLog.PerformClick()
            ReadOnce(Frame(12, 8, 16.5), "Checksum OK")
            Assert.Equal("28,125", Window.txtGreenScaled.Text)
            Assert.Equal(28.125, Window.Chart1.Series("CurvaVerde").Points(0))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ReadingRejectsFaultyAnswers()
        Window.ApriPorta.PerformClick()
        Dim badChecksum As Byte() = Frame(12, 8, 16)
        ' Index 19 is the checksum byte; adding one, wrapped by And FF, makes it disagree with the
        ' sum.
        badChecksum(19) = CByte((badChecksum(19) + 1) And &HFF)
        Dim badLengthBytes As Byte() = Frame(12, 8, 16)
        badLengthBytes(1) = &HE
        Dim faults As New Dictionary(Of String, Byte()) From {
            {"Checksum errato.", badChecksum},
            {"Telegramma non valido.", Frame(12, 8, 16).Take(20).ToArray()},
            {"Lunghezza telegramma inattesa.", badLengthBytes},
            {"Nessuna risposta alla lettura.", Nothing}}
        ' Each fault gets its own reading; none may add a chart point or fill the mA fields.
        For Each fault As KeyValuePair(Of String, Byte()) In faults
            ReadOnce(fault.Value, fault.Key)
            Assert.All(Window.Chart1.Series, Sub(s) Assert.Equal(0, s.Points.Count))
            Assert.Equal("", Window.txtBlue.Text)
        Next
    End Sub
End Class
