' The jobs that need no device: Start, Start Reading's chart, Stop Reading, Apply Scale and Clear Log.
' Each test stops the timer before pumping messages: a tick with no open port shows a modal message box.
Public Class WindowTests
    Inherits FormTest

    <Fact>
    Public Sub StartFillsTheSettings()
        Assert.Equal(16, Window.Icon.Width)
        Dim ports As String() = SerialPort.GetPortNames()
        ' The ports are expected in sorted order, with the first one selected, or none (−1) when
        ' the machine has no port.
        Array.Sort(ports)
        Assert.Equal(ports, Window.ComboBoxCOM.Items.Cast(Of String)())
        Assert.Equal(If(ports.Length > 0, 0, -1), Window.ComboBoxCOM.SelectedIndex)
        Assert.Equal({"600", "1200", "2400", "4800", "9600", "19200"}, Window.ComboBoxBaud.Items.Cast(Of String)())
        Assert.Equal("9600", Window.ComboBoxBaud.Text)
        Assert.Equal({"None", "Even"}, Window.ComboBoxParity.Items.Cast(Of String)())
        Assert.Equal("Even", Window.ComboBoxParity.Text)
        ' There are nine interval choices; the last is 10000 ms, and 2000 ms is selected at start.
        Assert.Equal(9, Window.cmbTimerInterval.Items.Count)
        Assert.Equal("10000", Window.cmbTimerInterval.Items(8))
        Assert.Equal("2000", Window.cmbTimerInterval.Text)
        Assert.Equal({0D, 126D, 1D}, {Window.NumericUpDownIndirizzo.Minimum, Window.NumericUpDownIndirizzo.Maximum, Window.NumericUpDownIndirizzo.Value})
        Assert.Equal({"100", "0", "100", "0", "100", "0"}, {Window.txtScaleMaxBlue.Text, Window.txtScaleMinBlue.Text,
                     Window.txtScaleMaxRed.Text, Window.txtScaleMinRed.Text, Window.txtScaleMaxGreen.Text, Window.txtScaleMinGreen.Text})
        Assert.True(Window.chkAutoConnect.Checked)
    End Sub

    <Fact>
    Public Sub StartReadingBuildsTheChartAndStartsTheTimer()
        Window.txtScaleMaxBlue.Text = "80"
        Window.txtScaleMinBlue.Text = "20"
        Window.txtScaleMaxRed.Text = "50"
        Window.txtScaleMaxGreen.Text = "150"
        Window.txtScaleMinGreen.Text = "10"
        Window.txtBlueName.Text = "Flow"
        Window.txtRedName.Text = "Temp"
        Window.txtGreenName.Text = "Level"
        Window.cmbTimerInterval.SelectedItem = "3000"

        Window.btnStartReading.PerformClick()
        Assert.True(Window.Timer1.Enabled)
        ' The timer is stopped at once, before anything pumps messages, so no tick runs with the
        ' port closed.
        Window.Timer1.Enabled = False
        Assert.Equal(3000, Window.Timer1.Interval)

        Dim area As ChartArea = Assert.Single(Window.Chart1.ChartAreas)
        Assert.Equal("AreaPrincipale", area.Name)
        ' Y takes the blue scale, 20 … 80. Y2 spans both secondary series, from the lower of red's
        ' 0 and green's 10 to the higher of red's 50 and green's 150, giving 0 … 150.
        Assert.Equal({20.0, 80.0, 0.0, 150.0}, {area.AxisY.Minimum, area.AxisY.Maximum, area.AxisY2.Minimum, area.AxisY2.Maximum})
        ' Y2's title joins the red and green names with a slash.
        Assert.Equal({"Flow", "Temp / Level"}, {area.AxisY.Title, area.AxisY2.Title})
        Dim series As Series() = Window.Chart1.Series.ToArray()
        ' Blue goes on the primary axis, red and green on the secondary one.
        Assert.Equal({"CurvaBlu Blue Primary", "CurvaRossa Red Secondary", "CurvaVerde Green Secondary"},
                     series.Select(Function(s) s.Name & " " & s.Color.Name & " " & s.YAxisType.ToString()))
        Assert.Equal({"Flow", "Temp", "Level"}, series.Select(Function(s) s.LegendText))
        Assert.Single(Window.Chart1.Legends)
    End Sub

    <Fact>
    Public Sub StopReadingStopsTheTimer()
        Window.btnStartReading.PerformClick()
        Window.btnStopReading.PerformClick()
        Assert.False(Window.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub ApplyScaleSetsBothAxesOrNone()
        Window.btnStartReading.PerformClick()
        Window.Timer1.Enabled = False
        Dim area As ChartArea = Window.Chart1.ChartAreas("AreaPrincipale")
        Dim limits As Func(Of Double()) = Function() {area.AxisY.Minimum, area.AxisY.Maximum, area.AxisY2.Minimum, area.AxisY2.Maximum}

        Window.txtScaleY1Min.Text = "10"
        Window.txtScaleY1Max.Text = "90"
        Window.txtScaleY2Min.Text = "5"
        Window.txtScaleY2Max.Text = "55"
        Window.btnScaleApply.PerformClick()
        ' Four valid limits apply to both axes at once.
        Assert.Equal({10.0, 90.0, 5.0, 55.0}, limits())

        Window.txtScaleY1Max.Text = "50"
        Window.txtScaleY2Max.Text = "5"
        Window.btnScaleApply.PerformClick()
        ' Y1 10 … 50 would be valid on its own, but Y2 with its maximum equal to its minimum is
        ' refused, so neither axis changes.
        Assert.Equal({10.0, 90.0, 5.0, 55.0}, limits())

        Window.txtScaleY2Max.Text = "abc"
        Window.btnScaleApply.PerformClick()
        ' Text that is not a number is refused the same way, again leaving all four limits as they
        ' were.
        Assert.Equal({10.0, 90.0, 5.0, 55.0}, limits())
    End Sub

    <Fact>
    Public Sub ClearLogEmptiesTheLog()
        ' The line is written straight into the log box, so clearing is checked without any serial
        ' traffic.
        Window.txtLog.AppendText("TX: 10-01-7E-4E-CD-16" & Environment.NewLine)
        Window.btnClearLog.PerformClick()
        Assert.Equal("", Window.txtLog.Text)
    End Sub
End Class
