<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_RS485_Linemaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_RS485_Linemaster))
        Me.ApriPorta = New System.Windows.Forms.Button()
        Me.ChiudiPorta = New System.Windows.Forms.Button()
        Me.ComboBoxCOM = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBaud = New System.Windows.Forms.ComboBox()
        Me.ComboBoxParity = New System.Windows.Forms.ComboBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.NumericUpDownIndirizzo = New System.Windows.Forms.NumericUpDown()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.btnStartReading = New System.Windows.Forms.Button()
        Me.txtBlue = New System.Windows.Forms.TextBox()
        Me.txtRed = New System.Windows.Forms.TextBox()
        Me.txtGreen = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnClearLog = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnStopReading = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbTimerInterval = New System.Windows.Forms.ComboBox()
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox()
        Me.txtScaleMaxBlue = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtScaleMinBlue = New System.Windows.Forms.TextBox()
        Me.txtScaleMinRed = New System.Windows.Forms.TextBox()
        Me.txtScaleMaxRed = New System.Windows.Forms.TextBox()
        Me.txtScaleMinGreen = New System.Windows.Forms.TextBox()
        Me.txtScaleMaxGreen = New System.Windows.Forms.TextBox()
        Me.txtBlueScaled = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtRedScaled = New System.Windows.Forms.TextBox()
        Me.txtGreenScaled = New System.Windows.Forms.TextBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.txtGreenName = New System.Windows.Forms.TextBox()
        Me.txtRedName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBlueName = New System.Windows.Forms.TextBox()
        Me.txtScaleY1Max = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtScaleY1Min = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtScaleY2Min = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtScaleY2Max = New System.Windows.Forms.TextBox()
        Me.btnScaleApply = New System.Windows.Forms.Button()
        Me.chkLogFile = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDownIndirizzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ApriPorta
        '
        Me.ApriPorta.Location = New System.Drawing.Point(134, 10)
        Me.ApriPorta.Name = "ApriPorta"
        Me.ApriPorta.Size = New System.Drawing.Size(75, 23)
        Me.ApriPorta.TabIndex = 0
        Me.ApriPorta.Text = "Open Serial"
        Me.ApriPorta.UseVisualStyleBackColor = True
        '
        'ChiudiPorta
        '
        Me.ChiudiPorta.Location = New System.Drawing.Point(215, 10)
        Me.ChiudiPorta.Name = "ChiudiPorta"
        Me.ChiudiPorta.Size = New System.Drawing.Size(75, 23)
        Me.ChiudiPorta.TabIndex = 1
        Me.ChiudiPorta.Text = "Close Serial"
        Me.ChiudiPorta.UseVisualStyleBackColor = True
        '
        'ComboBoxCOM
        '
        Me.ComboBoxCOM.FormattingEnabled = True
        Me.ComboBoxCOM.Location = New System.Drawing.Point(70, 10)
        Me.ComboBoxCOM.Name = "ComboBoxCOM"
        Me.ComboBoxCOM.Size = New System.Drawing.Size(58, 21)
        Me.ComboBoxCOM.TabIndex = 3
        '
        'ComboBoxBaud
        '
        Me.ComboBoxBaud.FormattingEnabled = True
        Me.ComboBoxBaud.Location = New System.Drawing.Point(70, 37)
        Me.ComboBoxBaud.Name = "ComboBoxBaud"
        Me.ComboBoxBaud.Size = New System.Drawing.Size(58, 21)
        Me.ComboBoxBaud.TabIndex = 5
        '
        'ComboBoxParity
        '
        Me.ComboBoxParity.FormattingEnabled = True
        Me.ComboBoxParity.Location = New System.Drawing.Point(70, 64)
        Me.ComboBoxParity.Name = "ComboBoxParity"
        Me.ComboBoxParity.Size = New System.Drawing.Size(58, 21)
        Me.ComboBoxParity.TabIndex = 6
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(134, 35)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnConnect.TabIndex = 7
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'NumericUpDownIndirizzo
        '
        Me.NumericUpDownIndirizzo.Location = New System.Drawing.Point(70, 91)
        Me.NumericUpDownIndirizzo.Name = "NumericUpDownIndirizzo"
        Me.NumericUpDownIndirizzo.Size = New System.Drawing.Size(58, 20)
        Me.NumericUpDownIndirizzo.TabIndex = 8
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(333, 9)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(263, 124)
        Me.txtLog.TabIndex = 9
        '
        'btnStartReading
        '
        Me.btnStartReading.Location = New System.Drawing.Point(134, 64)
        Me.btnStartReading.Name = "btnStartReading"
        Me.btnStartReading.Size = New System.Drawing.Size(87, 23)
        Me.btnStartReading.TabIndex = 10
        Me.btnStartReading.Text = "Start Reading"
        Me.btnStartReading.UseVisualStyleBackColor = True
        '
        'txtBlue
        '
        Me.txtBlue.Location = New System.Drawing.Point(857, 40)
        Me.txtBlue.Name = "txtBlue"
        Me.txtBlue.Size = New System.Drawing.Size(67, 20)
        Me.txtBlue.TabIndex = 11
        '
        'txtRed
        '
        Me.txtRed.Location = New System.Drawing.Point(857, 66)
        Me.txtRed.Name = "txtRed"
        Me.txtRed.Size = New System.Drawing.Size(67, 20)
        Me.txtRed.TabIndex = 12
        '
        'txtGreen
        '
        Me.txtGreen.Location = New System.Drawing.Point(857, 94)
        Me.txtGreen.Name = "txtGreen"
        Me.txtGreen.Size = New System.Drawing.Size(67, 20)
        Me.txtGreen.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "COM Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Baud Rate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Parity"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Address"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(611, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Blue"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(611, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Red"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(611, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Green"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(302, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Log"
        '
        'btnClearLog
        '
        Me.btnClearLog.Location = New System.Drawing.Point(182, 93)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 23)
        Me.btnClearLog.TabIndex = 22
        Me.btnClearLog.Text = "Clear Log"
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'btnStopReading
        '
        Me.btnStopReading.Location = New System.Drawing.Point(227, 64)
        Me.btnStopReading.Name = "btnStopReading"
        Me.btnStopReading.Size = New System.Drawing.Size(87, 23)
        Me.btnStopReading.TabIndex = 23
        Me.btnStopReading.Text = "Stop Reading"
        Me.btnStopReading.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Interval"
        '
        'cmbTimerInterval
        '
        Me.cmbTimerInterval.FormattingEnabled = True
        Me.cmbTimerInterval.Location = New System.Drawing.Point(70, 117)
        Me.cmbTimerInterval.Name = "cmbTimerInterval"
        Me.cmbTimerInterval.Size = New System.Drawing.Size(58, 21)
        Me.cmbTimerInterval.TabIndex = 24
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.AutoSize = True
        Me.chkAutoConnect.Location = New System.Drawing.Point(215, 39)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.Size = New System.Drawing.Size(91, 17)
        Me.chkAutoConnect.TabIndex = 26
        Me.chkAutoConnect.Text = "Auto Connect"
        Me.chkAutoConnect.UseVisualStyleBackColor = True
        '
        'txtScaleMaxBlue
        '
        Me.txtScaleMaxBlue.Location = New System.Drawing.Point(723, 40)
        Me.txtScaleMaxBlue.Name = "txtScaleMaxBlue"
        Me.txtScaleMaxBlue.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleMaxBlue.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(720, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Scale Max"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(787, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Scale Min"
        '
        'txtScaleMinBlue
        '
        Me.txtScaleMinBlue.Location = New System.Drawing.Point(790, 40)
        Me.txtScaleMinBlue.Name = "txtScaleMinBlue"
        Me.txtScaleMinBlue.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleMinBlue.TabIndex = 30
        '
        'txtScaleMinRed
        '
        Me.txtScaleMinRed.Location = New System.Drawing.Point(790, 66)
        Me.txtScaleMinRed.Name = "txtScaleMinRed"
        Me.txtScaleMinRed.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleMinRed.TabIndex = 32
        '
        'txtScaleMaxRed
        '
        Me.txtScaleMaxRed.Location = New System.Drawing.Point(723, 66)
        Me.txtScaleMaxRed.Name = "txtScaleMaxRed"
        Me.txtScaleMaxRed.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleMaxRed.TabIndex = 31
        '
        'txtScaleMinGreen
        '
        Me.txtScaleMinGreen.Location = New System.Drawing.Point(790, 94)
        Me.txtScaleMinGreen.Name = "txtScaleMinGreen"
        Me.txtScaleMinGreen.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleMinGreen.TabIndex = 34
        '
        'txtScaleMaxGreen
        '
        Me.txtScaleMaxGreen.Location = New System.Drawing.Point(723, 94)
        Me.txtScaleMaxGreen.Name = "txtScaleMaxGreen"
        Me.txtScaleMaxGreen.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleMaxGreen.TabIndex = 33
        '
        'txtBlueScaled
        '
        Me.txtBlueScaled.Location = New System.Drawing.Point(656, 40)
        Me.txtBlueScaled.Name = "txtBlueScaled"
        Me.txtBlueScaled.Size = New System.Drawing.Size(61, 20)
        Me.txtBlueScaled.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(854, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "mA"
        '
        'txtRedScaled
        '
        Me.txtRedScaled.Location = New System.Drawing.Point(656, 66)
        Me.txtRedScaled.Name = "txtRedScaled"
        Me.txtRedScaled.Size = New System.Drawing.Size(61, 20)
        Me.txtRedScaled.TabIndex = 37
        '
        'txtGreenScaled
        '
        Me.txtGreenScaled.Location = New System.Drawing.Point(656, 94)
        Me.txtGreenScaled.Name = "txtGreenScaled"
        Me.txtGreenScaled.Size = New System.Drawing.Size(61, 20)
        Me.txtGreenScaled.TabIndex = 38
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(15, 144)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(976, 350)
        Me.Chart1.TabIndex = 39
        Me.Chart1.Text = "Chart1"
        '
        'txtGreenName
        '
        Me.txtGreenName.Location = New System.Drawing.Point(930, 94)
        Me.txtGreenName.Name = "txtGreenName"
        Me.txtGreenName.Size = New System.Drawing.Size(61, 20)
        Me.txtGreenName.TabIndex = 43
        '
        'txtRedName
        '
        Me.txtRedName.Location = New System.Drawing.Point(930, 66)
        Me.txtRedName.Name = "txtRedName"
        Me.txtRedName.Size = New System.Drawing.Size(61, 20)
        Me.txtRedName.TabIndex = 42
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(927, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Name"
        '
        'txtBlueName
        '
        Me.txtBlueName.Location = New System.Drawing.Point(930, 40)
        Me.txtBlueName.Name = "txtBlueName"
        Me.txtBlueName.Size = New System.Drawing.Size(61, 20)
        Me.txtBlueName.TabIndex = 40
        '
        'txtScaleY1Max
        '
        Me.txtScaleY1Max.Location = New System.Drawing.Point(86, 500)
        Me.txtScaleY1Max.Name = "txtScaleY1Max"
        Me.txtScaleY1Max.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleY1Max.TabIndex = 45
        Me.txtScaleY1Max.Text = "100"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 503)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Scale Y1 Max"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 529)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Scale Y1 Min"
        '
        'txtScaleY1Min
        '
        Me.txtScaleY1Min.Location = New System.Drawing.Point(86, 526)
        Me.txtScaleY1Min.Name = "txtScaleY1Min"
        Me.txtScaleY1Min.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleY1Min.TabIndex = 48
        Me.txtScaleY1Min.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(851, 533)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Scale Y2 Min"
        '
        'txtScaleY2Min
        '
        Me.txtScaleY2Min.Location = New System.Drawing.Point(930, 530)
        Me.txtScaleY2Min.Name = "txtScaleY2Min"
        Me.txtScaleY2Min.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleY2Min.TabIndex = 52
        Me.txtScaleY2Min.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(851, 507)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "Scale Y2 Max"
        '
        'txtScaleY2Max
        '
        Me.txtScaleY2Max.Location = New System.Drawing.Point(930, 504)
        Me.txtScaleY2Max.Name = "txtScaleY2Max"
        Me.txtScaleY2Max.Size = New System.Drawing.Size(61, 20)
        Me.txtScaleY2Max.TabIndex = 50
        Me.txtScaleY2Max.Text = "100"
        '
        'btnScaleApply
        '
        Me.btnScaleApply.Location = New System.Drawing.Point(446, 519)
        Me.btnScaleApply.Name = "btnScaleApply"
        Me.btnScaleApply.Size = New System.Drawing.Size(87, 23)
        Me.btnScaleApply.TabIndex = 54
        Me.btnScaleApply.Text = "Apply Scale"
        Me.btnScaleApply.UseVisualStyleBackColor = True
        '
        'chkLogFile
        '
        Me.chkLogFile.AutoSize = True
        Me.chkLogFile.Checked = True
        Me.chkLogFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogFile.Location = New System.Drawing.Point(182, 119)
        Me.chkLogFile.Name = "chkLogFile"
        Me.chkLogFile.Size = New System.Drawing.Size(82, 17)
        Me.chkLogFile.TabIndex = 56
        Me.chkLogFile.Text = "DataLogger"
        Me.chkLogFile.UseVisualStyleBackColor = True
        '
        'frm_RS485_Linemaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 563)
        Me.Controls.Add(Me.chkLogFile)
        Me.Controls.Add(Me.btnScaleApply)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtScaleY2Min)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtScaleY2Max)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtScaleY1Min)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtScaleY1Max)
        Me.Controls.Add(Me.txtGreenName)
        Me.Controls.Add(Me.txtRedName)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtBlueName)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.txtGreenScaled)
        Me.Controls.Add(Me.txtRedScaled)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtBlueScaled)
        Me.Controls.Add(Me.txtScaleMinGreen)
        Me.Controls.Add(Me.txtScaleMaxGreen)
        Me.Controls.Add(Me.txtScaleMinRed)
        Me.Controls.Add(Me.txtScaleMaxRed)
        Me.Controls.Add(Me.txtScaleMinBlue)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtScaleMaxBlue)
        Me.Controls.Add(Me.chkAutoConnect)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbTimerInterval)
        Me.Controls.Add(Me.btnStopReading)
        Me.Controls.Add(Me.btnClearLog)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtGreen)
        Me.Controls.Add(Me.txtRed)
        Me.Controls.Add(Me.txtBlue)
        Me.Controls.Add(Me.btnStartReading)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.NumericUpDownIndirizzo)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.ComboBoxParity)
        Me.Controls.Add(Me.ComboBoxBaud)
        Me.Controls.Add(Me.ComboBoxCOM)
        Me.Controls.Add(Me.ChiudiPorta)
        Me.Controls.Add(Me.ApriPorta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_RS485_Linemaster"
        Me.Text = " Linemaster 203 RS485"
        CType(Me.NumericUpDownIndirizzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ApriPorta As System.Windows.Forms.Button
    Friend WithEvents ChiudiPorta As System.Windows.Forms.Button
    Friend WithEvents ComboBoxCOM As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxParity As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownIndirizzo As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents btnStartReading As System.Windows.Forms.Button
    Friend WithEvents txtBlue As System.Windows.Forms.TextBox
    Friend WithEvents txtRed As System.Windows.Forms.TextBox
    Friend WithEvents txtGreen As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnStopReading As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTimerInterval As System.Windows.Forms.ComboBox
    Friend WithEvents chkAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents txtScaleMaxBlue As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtScaleMinBlue As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleMinRed As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleMaxRed As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleMinGreen As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleMaxGreen As System.Windows.Forms.TextBox
    Friend WithEvents txtBlueScaled As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtRedScaled As System.Windows.Forms.TextBox
    Friend WithEvents txtGreenScaled As System.Windows.Forms.TextBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents txtGreenName As System.Windows.Forms.TextBox
    Friend WithEvents txtRedName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBlueName As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleY1Max As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtScaleY1Min As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtScaleY2Min As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtScaleY2Max As System.Windows.Forms.TextBox
    Friend WithEvents btnScaleApply As System.Windows.Forms.Button
    Friend WithEvents chkLogFile As System.Windows.Forms.CheckBox
End Class
