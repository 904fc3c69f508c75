Imports System.IO
Imports System.Threading
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Stream
Imports System.Globalization

Public Class frm_RS485_Linemaster
    Private WithEvents Seriale As New SerialPort()
    Dim Contatore As Integer = 0
    Dim letturaInCorso As Boolean = False

#Region "Logging"

    Private Sub LoggaMisure()
        Try
            Dim logPath As String = Path.Combine(Application.StartupPath, "dataLog.txt")
            ' The file is opened in append mode and closed on every call, so it is not held open
            ' between readings.
            Using sw As StreamWriter = New StreamWriter(logPath, True, System.Text.Encoding.UTF8)
                ' In this format string, "/" and ":" are replaced by the current culture's date
                ' and time separators. Fields are separated by ";".
                sw.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss.fff") & ";" & txtBlueScaled.Text & ";" & txtRedScaled.Text & ";" & txtGreenScaled.Text)
            End Using
        Catch ex As Exception
            MessageBox.Show("Errore durante la scrittura del file di log:" & Environment.NewLine & ex.Message, "Errore log", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


    Private Sub InizializzaGrafico()
        ' Pulizia
        Chart1.Series.Clear()
        Chart1.ChartAreas.Clear()
        Chart1.Legends.Clear()

        ' Area Grafico
        Dim area As New ChartArea("AreaPrincipale")
        Chart1.ChartAreas.Add(area)

        ' Asse X
        area.AxisX.Title = "Tempo"

        ' Asse Y1: Valore blu
        area.AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
        area.AxisY.Title = txtBlueName.Text
        ' The Y limits come from the scale fields via CDbl, so these fields must hold numeric text
        ' when reading starts.
        area.AxisY.Minimum = CDbl(txtScaleMinBlue.Text)
        area.AxisY.Maximum = CDbl(txtScaleMaxBlue.Text)
        area.AxisY.MajorGrid.LineColor = Drawing.Color.LightGray

        ' Asse Y2: min e max tra rosso e verde
        area.AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
        area.AxisY2.Title = txtRedName.Text & " / " & txtGreenName.Text
        ' The secondary axis spans both red and green ranges. For example, red 0–100 and green
        ' 20–150 give 0–150.
        area.AxisY2.Minimum = Math.Min(CDbl(txtScaleMinRed.Text), CDbl(txtScaleMinGreen.Text))
        area.AxisY2.Maximum = Math.Max(CDbl(txtScaleMaxRed.Text), CDbl(txtScaleMaxGreen.Text))
        area.AxisY2.MajorGrid.Enabled = False

        ' Serie BLU
        Dim serieBlu As New Series("CurvaBlu")
        serieBlu.ChartType = SeriesChartType.Line
        serieBlu.ChartArea = "AreaPrincipale"
        serieBlu.YAxisType = AxisType.Primary
        serieBlu.Color = Drawing.Color.Blue
        serieBlu.BorderWidth = 2
        serieBlu.LegendText = txtBlueName.Text
        Chart1.Series.Add(serieBlu)

        ' Serie ROSSA
        Dim serieRossa As New Series("CurvaRossa")
        serieRossa.ChartType = SeriesChartType.Line
        serieRossa.ChartArea = "AreaPrincipale"
        serieRossa.YAxisType = AxisType.Secondary
        serieRossa.Color = Drawing.Color.Red
        serieRossa.BorderWidth = 2
        serieRossa.LegendText = txtRedName.Text
        Chart1.Series.Add(serieRossa)

        ' Serie VERDE
        Dim serieVerde As New Series("CurvaVerde")
        serieVerde.ChartType = SeriesChartType.Line
        serieVerde.ChartArea = "AreaPrincipale"
        serieVerde.YAxisType = AxisType.Secondary
        serieVerde.Color = Drawing.Color.Green
        serieVerde.BorderWidth = 2
        serieVerde.LegendText = txtGreenName.Text
        Chart1.Series.Add(serieVerde)

        ' Legenda (in alto a destra)
        Dim legenda As New Legend("Legenda")
        Chart1.Legends.Add(legenda)
    End Sub
    Private Sub AggiornaScaleY()
        Dim currentCulture As CultureInfo = CultureInfo.CurrentCulture

        ' Definisci gli stili che vuoi permettere nella conversione
        Dim stiliNumerici As NumberStyles = NumberStyles.AllowLeadingWhite Or
                                        NumberStyles.AllowTrailingWhite Or
                                        NumberStyles.AllowLeadingSign Or
                                        NumberStyles.AllowDecimalPoint Or
                                        NumberStyles.AllowThousands Or
                                        NumberStyles.AllowExponent

        ' Prova a convertire usando la cultura corrente
        Dim valoreY1Max As Double
        Dim valoreY2Min As Double
        Dim valoreY1Min As Double
        Dim valoreY2Max As Double

        ' Parsing follows the current culture. In a culture that uses comma decimals, "1.000"
        ' reads as 1000.
        If Not Double.TryParse(txtScaleY1Min.Text, stiliNumerici, currentCulture, valoreY1Min) Then
            Return
        End If

        If Not Double.TryParse(txtScaleY1Max.Text, stiliNumerici, currentCulture, valoreY1Max) Then
            Return
        End If

        If Not Double.TryParse(txtScaleY2Min.Text, stiliNumerici, currentCulture, valoreY2Min) Then
            Return
        End If

        If Not Double.TryParse(txtScaleY2Max.Text, stiliNumerici, currentCulture, valoreY2Max) Then
            Return
        End If

        ' Verifica ordine min < max
        If valoreY1Max <= valoreY1Min Then Return
        ' All four values are parsed and ordered before any axis changes, so one bad field leaves
        ' every limit unchanged. The next Start Reading resets the limits from the scale fields.
        If valoreY2Max <= valoreY2Min Then Return
        ' Applica al grafico
        With Chart1.ChartAreas("AreaPrincipale")
            .AxisY.Minimum = valoreY1Min
            .AxisY.Maximum = valoreY1Max
            .AxisY2.Minimum = valoreY2Min
            .AxisY2.Maximum = valoreY2Max
        End With

        ' Forza aggiornamento del grafico
        Chart1.Invalidate()
    End Sub

    Private Sub AggiornaScale()

        Dim min As Double, max As Double

        ' === BLU ===
        If Double.TryParse(txtScaleMinBlue.Text, min) AndAlso Double.TryParse(txtScaleMaxBlue.Text, max) AndAlso min < max Then
            Chart1.ChartAreas("AreaBlu").AxisY.Minimum = min
            Chart1.ChartAreas("AreaBlu").AxisY.Maximum = max
        End If

        ' === ROSSA ===
        If Double.TryParse(txtScaleMinRed.Text, min) AndAlso Double.TryParse(txtScaleMaxRed.Text, max) AndAlso min < max Then
            Chart1.ChartAreas("AreaRossa").AxisY2.Minimum = min
            Chart1.ChartAreas("AreaRossa").AxisY2.Maximum = max
        End If

        ' === VERDE ===
        If Double.TryParse(txtScaleMinGreen.Text, min) AndAlso Double.TryParse(txtScaleMaxGreen.Text, max) AndAlso min < max Then
            Chart1.ChartAreas("AreaVerde").AxisY2.Minimum = min
            Chart1.ChartAreas("AreaVerde").AxisY2.Maximum = max
        End If
        ' Aggiorna il nome delle serie
        Chart1.Series("Blue").LegendText = txtBlueName.Text
        Chart1.Series("Red").LegendText = txtRedName.Text
        Chart1.Series("Green").LegendText = txtGreenName.Text

    End Sub

#Region "Caricamento Form"

    Private Sub frm_RS485_Linemaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EnumeraPorteSeriali()

        ComboBoxBaud.Items.AddRange(New Object() {"600", "1200", "2400", "4800", "9600", "19200"})
        ComboBoxBaud.SelectedItem = "9600"

        ComboBoxParity.Items.AddRange(New Object() {"None", "Even"})
        ComboBoxParity.SelectedItem = "Even"

        cmbTimerInterval.Items.AddRange(New Object() {"2000", "3000", "4000", "5000", "6000", "7000", "8000", "9000", "10000"})
        cmbTimerInterval.SelectedItem = "2000"

        NumericUpDownIndirizzo.Minimum = 0
        ' Capping the address at 126 keeps SourceAddress + DestinationAddress, both Byte, at most
        ' 252. Their Byte sum then fits before FunctionCode widens it to Integer.
        NumericUpDownIndirizzo.Maximum = 126
        NumericUpDownIndirizzo.Value = 1

        txtScaleMaxBlue.Text = 100
        txtScaleMinBlue.Text = 0

        txtScaleMaxRed.Text = 100
        txtScaleMinRed.Text = 0

        txtScaleMaxGreen.Text = 100
        txtScaleMinGreen.Text = 0


    End Sub

#End Region

#Region "Invio Dati Generico"

    Private Sub cmdInviaDati_Click(sender As Object, e As EventArgs)

        ' === TEST ===
        Dim byteArray As Byte() = New Byte() {1, 2, 3, 4}
        InviaByte(byteArray)

    End Sub

#End Region

#Region "RS485 Linemaster"
    '   Connette alla periferica e legge lo unit address per costruire la stringa di richiesta indirizzo
    '   NB: pprima di chiamare questa sub effettuare enummerazione delle COM
    '   SINTASSI: btnConnect_Click  [Click Bottone di Connessione]

    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        If ComboBoxCOM.SelectedItem Is Nothing Then
            MessageBox.Show("Seleziona una porta COM.")
            Return
        End If

        Try
            ' chiudi se è aperta
            If Seriale.IsOpen Then Seriale.Close()

            ' configura la porta
            With Seriale
                .PortName = ComboBoxCOM.SelectedItem.ToString()
                ' Integer.Parse throws on non-numeric baud text. The Catch below logs the error
                ' and leaves the port closed.
                .BaudRate = Integer.Parse(ComboBoxBaud.Text)
                .DataBits = 8
                If ComboBoxParity.Text = "Even" Then
                    .Parity = Parity.Even
                Else
                    .Parity = Parity.None
                End If
                .StopBits = StopBits.One
                .Handshake = Handshake.None
                .ReadTimeout = 100
                .WriteTimeout = 1000
            End With
            Seriale.Open()
            ' lettura dello ST address
            Dim SourceAddress As Byte = Convert.ToByte(NumericUpDownIndirizzo.Value)
            Dim DestinationAddress As Byte = &H7E
            ' The checksum is (SA + DA + FC) And 255. With address 1 this is 1 + 126 + 78 = 205
            ' (0xCD). With address 126 it is 330 And 255 = 74.
            Const FunctionCode As Integer = &H4E
            ' pacchetto nel finestra di testo
            Dim pacchettoRS485 As Byte() = {&H10, SourceAddress, DestinationAddress, FunctionCode, (SourceAddress + DestinationAddress + FunctionCode) And &HFF, &H16}

            ' svuotamento buffer
            Seriale.DiscardInBuffer()
            txtLog.AppendText("TX: " & BitConverter.ToString(pacchettoRS485) & Environment.NewLine)
            Seriale.Write(pacchettoRS485, 0, pacchettoRS485.Length)

            ' lettura della risposta  pacchetto
            Dim bufferRisposta As New List(Of Byte)
            Dim sw As Stopwatch = New Stopwatch()
            sw.Start()

            ' The reply window always lasts the full 1000 ms. It does not stop early when the
            ' reply is complete.
            While sw.ElapsedMilliseconds < 1000
                If Seriale.BytesToRead > 0 Then
                    bufferRisposta.Add(Seriale.ReadByte())
                Else
                    Threading.Thread.Sleep(10)
                    ' DoEvents runs pending UI messages inside this loop, so other handlers such
                    ' as Timer1 ticks or button clicks can execute before it returns.
                    Application.DoEvents()
                End If
            End While
            If bufferRisposta.Count > 0 Then
                txtLog.AppendText("RX: " & BitConverter.ToString(bufferRisposta.ToArray()) & Environment.NewLine)
                ' NOTA:  decodifica del pacchetto in travaso dati con x3c 
                ' <0x10 ><SA><DA ><FC><Chk  ><0x16>
                ' <0x10> Header del pacchetto
                ' <SA  > Source Address    (1 byte il master (default) 2 il master di secondo livello)
                ' <DA  > Destination Address (unit address  1...31)
                ' <Chk > Formula di Control check
                ' <FC  > Function Code  (F in Hex)
                ' <0x16> flag di fine pacchetto
                ' LastVersion x6A (check Unit addr ver.1.0054) e x3C (check 0xD2 alg. const+addDest ->>> check (pr-ind+178) > 255 =check-255 else =check ]
                ' SA=Source Adress/Master Address DA=Unit Address
                ' Trasmissione    (PC):          [SA]= 10   [DA]=10    [FC]=78   [CLC+(Sa+Da+FC+0x10) AND 255]
                'Ricezione      (Linemaster):    [0x10] [SA]  [DA]= SA    [FC]=07   [CLC+(Sa+Da+FC+0x10) AND 255] [ LEN | LEN ] [ N byte ..... Nbyte ]
                If chkAutoConnect.Checked Then
                    ' Sleep blocks the UI thread for 1 s before starting the polling timer.
                    Threading.Thread.Sleep(1000)
                    btnStartReading.PerformClick()  ' AVVIA LETTURA MISURE
                End If
            Else
                txtLog.AppendText("Nessuna risposta." & Environment.NewLine)
            End If
        Catch ex As Exception
            txtLog.AppendText("ERRORE: " & ex.Message & Environment.NewLine)
        End Try
    End Sub
#End Region

#Region "Plot Grafico Trend"

    Private Sub aggiornaTrend()
        ' PLOT del grafico

        Chart1.Series("CurvaBlu").Points.AddY(CDbl(txtBlueScaled.Text))
        Chart1.Series("CurvaRossa").Points.AddY(CDbl(txtRedScaled.Text))
        Chart1.Series("CurvaVerde").Points.AddY(CDbl(txtGreenScaled.Text))

        ' Each series keeps at most 200 points. At a 2000 ms interval that is a 400 s window, and
        ' at 10000 ms it is 2000 s.
        Dim maxPunti As Integer = 200
        For Each serie As Series In Chart1.Series
            While serie.Points.Count > maxPunti
                serie.Points.RemoveAt(0)
            End While
        Next

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A tick that comes while leggiMisure still waits for its reply (its DoEvents runs ticks) is
        ' skipped, so one request and its reply are never mixed with another.
        If letturaInCorso Then Return
        letturaInCorso = True
        Try
            leggiMisure()
        Finally
            letturaInCorso = False
        End Try
    End Sub

#End Region

#Region "Playback e Stop"

    Private Sub btnStartReading_Click(sender As Object, e As EventArgs) Handles btnStartReading.Click

        ' The chart is rebuilt on every start, so stopping and starting discards the trend
        ' history. This must run before the timer, because aggiornaTrend looks series up by these
        ' names.
        InizializzaGrafico()
        Timer1.Interval = CInt(cmbTimerInterval.Text)
        Timer1.Enabled = True

    End Sub

    Private Sub btnStopReading_Click(sender As Object, e As EventArgs) Handles btnStopReading.Click
        Timer1.Enabled = False
    End Sub

#End Region

#Region "Funzione per scalare i valori 4..20mA su un range minimo"
    ''' <summary>
    ''' Note the argument order: pScaleMax comes before pScaleMin.
    ''' </summary>
    Private Function scala_4_20(pValIn As Double, pScaleMax As Double, pScaleMin As Double, ByRef pResult As Double) As Boolean
        On Error GoTo exit_func
        ' Linear map of 4..20 mA onto min..max. With min 0 and max 100, 12 mA gives 50. With min
        ' 145 and max 150, 12 mA gives 147.5. Input is not clamped, so 2 mA gives a value below
        ' min.
        pResult = ((pValIn - 4) / (20 - 4)) * (pScaleMax - pScaleMin) + pScaleMin
        scala_4_20 = True
        Exit Function
exit_func:
        scala_4_20 = False
    End Function

#End Region

#Region "Clear Log"

    Private Sub btnClearLog_Click(sender As Object, e As EventArgs) Handles btnClearLog.Click
        txtLog.Text = ""
    End Sub

#End Region

#Region "Invio Dati Generico"

    Private Sub InviaByte(dati As Byte())
        ' === FUNZIONE NON AUTOEXP ===
        ' Invia un array di byte sulla porta seriale aperta

        If Not Seriale.IsOpen Then Exit Sub

        Try
            Seriale.Write(dati, 0, dati.Length)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "Apertura e chiusura della porta seriale"

    Private Sub ApriPorta_Click(sender As Object, e As EventArgs) Handles ApriPorta.Click
        Try
            If Seriale.IsOpen Then Seriale.Close()
            With Seriale
                .PortName = ComboBoxCOM.Text
                .BaudRate = 9600
                .DataBits = 8
                .Parity = Parity.None
                .StopBits = StopBits.One
                .Handshake = Handshake.None
                .ReadTimeout = 1000 'read timeout
                .WriteTimeout = 1000 'send timeout
            End With
            Seriale.Open()
            txtLog.AppendText("Porta seriale aperta." & vbCrLf)
            If chkAutoConnect.Checked Then
                ' With auto-connect on, this chains to btnConnect, which closes the port and
                ' reopens it with the combo box baud and parity. The fixed 9600/None set here is
                ' then replaced.
                Threading.Thread.Sleep(1000)
                ' CONNESSIONE
                btnConnect.PerformClick()
            End If

        Catch ex As Exception
            txtLog.AppendText(ex.Message)
        End Try
    End Sub

    Private Sub ChiudiPorta_Click(sender As Object, e As EventArgs) Handles ChiudiPorta.Click
        If Seriale.IsOpen Then
            Seriale.Close()
        End If

    End Sub


    Private Sub EnumeraPorteSeriali()
        ' === FUNZIONE NON AUTOEXP ===
        ' Enumera le porte COM disponibili e le popola nella ComboBox
        ' Inoltre seleziona automaticamente la prima disponibile

        Try
            ComboBoxCOM.Items.Clear()

            Dim ports() As String = SerialPort.GetPortNames()
            ' Sorting is by string, so COM10 comes before COM2.
            Array.Sort(ports)

            For Each port As String In ports
                ComboBoxCOM.Items.Add(port)
            Next

            If ComboBoxCOM.Items.Count > 0 Then
                ComboBoxCOM.SelectedIndex = 0
            End If

            ' Auto-connect is switched on every time the ports are enumerated.
            chkAutoConnect.Checked = True

        Catch ex As Exception
            MessageBox.Show("Errore enumerazione porte seriali: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Lettura delle misure Colorimetriche"

    Private Sub leggiMisure()
        ' Front Door Address 
        ' NOTA:  decodifica del pacchetto in travaso dati con x3c 
        ' <a2><01><7e><15><1e><00><00><0c><00><00><00><00>.be.b1.32.b5.33..........<b5.34>

        ' === FUNZIONE NON AUTOEXP ===
        If Not Seriale.IsOpen Then
            MessageBox.Show("Apri prima la porta COM.")
            Return
        End If

        ' Unread input is discarded before each request, so bytes left from an earlier exchange
        ' cannot prefix this reply and break the 21-byte check.
        Try
            ' Costruzione richiesta
            Dim cmdRichiesta As Byte() = {&HA2, 1, &H7E, &H15, &H1E, 0, 0, &HC, 0, 0, 0, 0, &HBE, &H16}

            'Svuota i buffer prima di inviare
            Seriale.DiscardInBuffer()

            txtLog.AppendText("TX: " & BitConverter.ToString(cmdRichiesta) & Environment.NewLine)
            Seriale.Write(cmdRichiesta, 0, cmdRichiesta.Length)

            ' Lettura della risposta
            Dim buffer As New List(Of Byte)
            Dim sw As Stopwatch = Stopwatch.StartNew()
            Dim lastRead As Long = -1L

            ' The loop ends after 100 ms of silence once at least one byte has arrived, or after
            ' 2000 ms in any case. With no reply, it waits the full 2000 ms.
            While sw.ElapsedMilliseconds < 2000
                If Seriale.BytesToRead > 0 Then
                    buffer.Add(Seriale.ReadByte())
                    lastRead = sw.ElapsedMilliseconds
                Else
                    If buffer.Count > 0 AndAlso lastRead >= 0L AndAlso (sw.ElapsedMilliseconds - lastRead) >= 100L Then Exit While
                    Threading.Thread.Sleep(5)
                    Application.DoEvents()
                End If
            End While

            If buffer.Count = 0 Then
                txtLog.AppendText("Nessuna risposta alla lettura." & Environment.NewLine)
                Exit Sub
            End If

            ' A reply is accepted only as one 21-byte frame with 0x68 at bytes 0 and 3 and 0x16 at
            ' byte 20. Any leftover or extra byte changes the length and rejects the whole
            ' reading.
            Dim risposta() As Byte = buffer.ToArray()
            txtLog.AppendText("RX: " & BitConverter.ToString(risposta) & Environment.NewLine)

            ' === Verifica formato e checksum ===
            ' Formato atteso: <blocco da 21 byte che inizia con 0x68 e termina con 0x16>
            If risposta.Length <> 21 OrElse risposta(0) <> &H68 OrElse risposta(3) <> &H68 OrElse risposta(20) <> &H16 Then
                txtLog.AppendText("Telegramma non valido." & Environment.NewLine)
                Exit Sub
            End If
            ' Bytes 1 and 2 must both be 15, which is the count of bytes 4 to 18 that the checksum
            ' below covers.
            If risposta(1) <> &HF OrElse risposta(2) <> &HF Then
                txtLog.AppendText("Lunghezza telegramma inattesa." & Environment.NewLine)
                Exit Sub
            End If

            ' Calcola checksum dai byte 4..18 (somma)
            Dim somma As Integer = 0
            ' The checksum is the byte sum of 4 to 18 modulo 256. For example, a sum of 300 gives
            ' 300 And 255 = 44, which must equal byte 19.
            For i As Integer = 4 To 18
                somma = (somma + risposta(i)) And &HFF
            Next

            If somma <> risposta(19) Then
                txtLog.AppendText("Checksum errato." & Environment.NewLine)
                Exit Sub
            End If

            ' === Decodifica delle misure ===
            Dim f(2) As Single
            ' Offsets 7, 11 and 15 give three 4-byte Singles ending at byte 18. BitConverter reads
            ' them in the machine's byte order, which is little-endian on x86 and x64 Windows.
            For i As Integer = 0 To 2
                f(i) = BitConverter.ToSingle(risposta, 7 + i * 4)
            Next

            ' Widening a Single to Double can expose float noise, for example 12.1 becomes
            ' 12.1000003814697. Rounding to 3 decimals hides it.
            txtBlue.Text = Math.Round(CDbl(f(0)), 3).ToString()
            txtRed.Text = Math.Round(CDbl(f(1)), 3).ToString()
            txtGreen.Text = Math.Round(CDbl(f(2)), 3).ToString()
            ' Scala valori nella scala richiesta  
            ' L'unità che rappresenta 4 MA ( 4mA rappresenta 1 di regolazione ?) deve corrispondere ad un minimo che può essere <> 0
            ' esempio V minimo 145 v, massimo 150 v <<>> 145=4 150 = 20 
            Dim valScaled As Double

            ' CDbl throws on non-numeric scale text. The outer Catch then logs it, after the raw
            ' values have already been shown, and skips the trend and file log.
            If scala_4_20(f(0), CDbl(txtScaleMaxBlue.Text), CDbl(txtScaleMinBlue.Text), valScaled) Then
                txtBlueScaled.Text = Math.Round(valScaled, 3)
            End If

            If scala_4_20(f(1), CDbl(txtScaleMaxRed.Text), CDbl(txtScaleMinRed.Text), valScaled) Then
                txtRedScaled.Text = Math.Round(valScaled, 3)
            End If

            If scala_4_20(f(2), CDbl(txtScaleMaxGreen.Text), CDbl(txtScaleMinGreen.Text), valScaled) Then
                txtGreenScaled.Text = Math.Round(valScaled, 3)
            End If
            txtLog.AppendText("Checksum OK - Misure decodificate." & Environment.NewLine)

            ' PLOT DEL GRAFICO
            aggiornaTrend()

            'Scrittura del file di log
            If chkLogFile.Checked Then LoggaMisure()

        Catch ex As Exception
            txtLog.AppendText("Errore: " & ex.Message & Environment.NewLine)
        End Try

    End Sub


    Private Sub btnScaleApply_Click(sender As Object, e As EventArgs) Handles btnScaleApply.Click
        AggiornaScaleY()
    End Sub

#End Region

End Class
