<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CloseBtn As System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.textNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Connect = New System.Windows.Forms.Button
        Me.Disconnect = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.textAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.AddressConnect = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.chkEnableNum0 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.trackPhase0 = New System.Windows.Forms.TrackBar
        Me.trackDuty0 = New System.Windows.Forms.TrackBar
        Me.trackFreq0 = New System.Windows.Forms.TrackBar
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.textPhase0 = New System.Windows.Forms.TextBox
        Me.textDuty0 = New System.Windows.Forms.TextBox
        Me.textCur0 = New System.Windows.Forms.TextBox
        Me.textNum0 = New System.Windows.Forms.TextBox
        Me.textFreq0 = New System.Windows.Forms.TextBox
        Me.chkPwm0 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.chkEnableNum1 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.trackPhase1 = New System.Windows.Forms.TrackBar
        Me.trackDuty1 = New System.Windows.Forms.TrackBar
        Me.trackFreq1 = New System.Windows.Forms.TrackBar
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.textPhase1 = New System.Windows.Forms.TextBox
        Me.textDuty1 = New System.Windows.Forms.TextBox
        Me.textCur1 = New System.Windows.Forms.TextBox
        Me.textNum1 = New System.Windows.Forms.TextBox
        Me.textFreq1 = New System.Windows.Forms.TextBox
        Me.chkPwm1 = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.chkEnableNum2 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.trackPhase2 = New System.Windows.Forms.TrackBar
        Me.trackDuty2 = New System.Windows.Forms.TrackBar
        Me.trackFreq2 = New System.Windows.Forms.TrackBar
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.textPhase2 = New System.Windows.Forms.TextBox
        Me.textDuty2 = New System.Windows.Forms.TextBox
        Me.textCur2 = New System.Windows.Forms.TextBox
        Me.textNum2 = New System.Windows.Forms.TextBox
        Me.textFreq2 = New System.Windows.Forms.TextBox
        Me.chkPwm2 = New System.Windows.Forms.CheckBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CloseBtn = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.trackPhase0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackDuty0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackFreq0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.trackPhase1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackDuty1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackFreq1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.trackPhase2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackDuty2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackFreq2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CloseBtn
        '
        CloseBtn.Location = New System.Drawing.Point(411, 12)
        CloseBtn.Name = "CloseBtn"
        CloseBtn.Size = New System.Drawing.Size(75, 23)
        CloseBtn.TabIndex = 255
        CloseBtn.Text = "終了"
        CloseBtn.UseVisualStyleBackColor = True
        AddHandler CloseBtn.Click, AddressOf Me.CloseBtn_Click
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.Disconnect)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(393, 131)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "装置への接続と切断"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.textNumber)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Connect)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 50)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "装置番号(Number)を指定して接続"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "装置番号"
        '
        'textNumber
        '
        Me.textNumber.Location = New System.Drawing.Point(74, 22)
        Me.textNumber.MaxLength = 5
        Me.textNumber.Name = "textNumber"
        Me.textNumber.Size = New System.Drawing.Size(37, 19)
        Me.textNumber.TabIndex = 0
        Me.textNumber.Text = "0"
        Me.textNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(117, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "(指定が無い場合0とします)"
        '
        'Connect
        '
        Me.Connect.Location = New System.Drawing.Point(256, 20)
        Me.Connect.Name = "Connect"
        Me.Connect.Size = New System.Drawing.Size(54, 23)
        Me.Connect.TabIndex = 2
        Me.Connect.Text = "接続"
        Me.Connect.UseVisualStyleBackColor = True
        '
        'Disconnect
        '
        Me.Disconnect.Enabled = False
        Me.Disconnect.Location = New System.Drawing.Point(332, 90)
        Me.Disconnect.Name = "Disconnect"
        Me.Disconnect.Size = New System.Drawing.Size(54, 23)
        Me.Disconnect.TabIndex = 2
        Me.Disconnect.Text = "切断"
        Me.Disconnect.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.textAddress)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.AddressConnect)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 50)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "アドレスまたはUSBシリアルを指定して接続"
        '
        'textAddress
        '
        Me.textAddress.Location = New System.Drawing.Point(74, 18)
        Me.textAddress.MaxLength = 255
        Me.textAddress.Name = "textAddress"
        Me.textAddress.Size = New System.Drawing.Size(176, 19)
        Me.textAddress.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "アドレス/SN"
        '
        'AddressConnect
        '
        Me.AddressConnect.Location = New System.Drawing.Point(256, 16)
        Me.AddressConnect.Name = "AddressConnect"
        Me.AddressConnect.Size = New System.Drawing.Size(54, 23)
        Me.AddressConnect.TabIndex = 2
        Me.AddressConnect.Text = "接続"
        Me.AddressConnect.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.chkEnableNum0)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.trackPhase0)
        Me.GroupBox4.Controls.Add(Me.trackDuty0)
        Me.GroupBox4.Controls.Add(Me.trackFreq0)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.textPhase0)
        Me.GroupBox4.Controls.Add(Me.textDuty0)
        Me.GroupBox4.Controls.Add(Me.textCur0)
        Me.GroupBox4.Controls.Add(Me.textNum0)
        Me.GroupBox4.Controls.Add(Me.textFreq0)
        Me.GroupBox4.Controls.Add(Me.chkPwm0)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 159)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(474, 116)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "0ch. - PA2/TIOCA0から出力されます"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(356, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 12)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "/"
        '
        'chkEnableNum0
        '
        Me.chkEnableNum0.AutoSize = True
        Me.chkEnableNum0.Enabled = False
        Me.chkEnableNum0.Location = New System.Drawing.Point(152, 18)
        Me.chkEnableNum0.Name = "chkEnableNum0"
        Me.chkEnableNum0.Size = New System.Drawing.Size(117, 16)
        Me.chkEnableNum0.TabIndex = 7
        Me.chkEnableNum0.Text = "パルス数を指定する"
        Me.chkEnableNum0.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "位相"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "デューティ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "周波数"
        '
        'trackPhase0
        '
        Me.trackPhase0.AutoSize = False
        Me.trackPhase0.Enabled = False
        Me.trackPhase0.Location = New System.Drawing.Point(61, 90)
        Me.trackPhase0.Maximum = 100
        Me.trackPhase0.Name = "trackPhase0"
        Me.trackPhase0.Size = New System.Drawing.Size(306, 19)
        Me.trackPhase0.TabIndex = 5
        Me.trackPhase0.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'trackDuty0
        '
        Me.trackDuty0.AutoSize = False
        Me.trackDuty0.Enabled = False
        Me.trackDuty0.Location = New System.Drawing.Point(61, 65)
        Me.trackDuty0.Maximum = 100
        Me.trackDuty0.Name = "trackDuty0"
        Me.trackDuty0.Size = New System.Drawing.Size(306, 19)
        Me.trackDuty0.TabIndex = 3
        Me.trackDuty0.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackDuty0.Value = 50
        '
        'trackFreq0
        '
        Me.trackFreq0.AutoSize = False
        Me.trackFreq0.Enabled = False
        Me.trackFreq0.Location = New System.Drawing.Point(61, 40)
        Me.trackFreq0.Maximum = 100000
        Me.trackFreq0.Minimum = 50
        Me.trackFreq0.Name = "trackFreq0"
        Me.trackFreq0.Size = New System.Drawing.Size(306, 19)
        Me.trackFreq0.TabIndex = 1
        Me.trackFreq0.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackFreq0.Value = 10000
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(447, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "%"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(447, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "%"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(447, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "回"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(447, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Hz"
        '
        'textPhase0
        '
        Me.textPhase0.Enabled = False
        Me.textPhase0.Location = New System.Drawing.Point(373, 90)
        Me.textPhase0.Name = "textPhase0"
        Me.textPhase0.Size = New System.Drawing.Size(69, 19)
        Me.textPhase0.TabIndex = 6
        Me.textPhase0.Text = "0.0"
        Me.textPhase0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textDuty0
        '
        Me.textDuty0.Enabled = False
        Me.textDuty0.Location = New System.Drawing.Point(373, 65)
        Me.textDuty0.Name = "textDuty0"
        Me.textDuty0.Size = New System.Drawing.Size(69, 19)
        Me.textDuty0.TabIndex = 4
        Me.textDuty0.Text = "50.0"
        Me.textDuty0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textCur0
        '
        Me.textCur0.Location = New System.Drawing.Point(281, 15)
        Me.textCur0.Name = "textCur0"
        Me.textCur0.ReadOnly = True
        Me.textCur0.Size = New System.Drawing.Size(69, 19)
        Me.textCur0.TabIndex = 2
        Me.textCur0.Text = "0"
        Me.textCur0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textNum0
        '
        Me.textNum0.Enabled = False
        Me.textNum0.Location = New System.Drawing.Point(373, 15)
        Me.textNum0.Name = "textNum0"
        Me.textNum0.Size = New System.Drawing.Size(69, 19)
        Me.textNum0.TabIndex = 2
        Me.textNum0.Text = "1"
        Me.textNum0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textFreq0
        '
        Me.textFreq0.Enabled = False
        Me.textFreq0.Location = New System.Drawing.Point(373, 40)
        Me.textFreq0.Name = "textFreq0"
        Me.textFreq0.Size = New System.Drawing.Size(69, 19)
        Me.textFreq0.TabIndex = 2
        Me.textFreq0.Text = "10000"
        Me.textFreq0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPwm0
        '
        Me.chkPwm0.AutoSize = True
        Me.chkPwm0.Enabled = False
        Me.chkPwm0.Location = New System.Drawing.Point(6, 18)
        Me.chkPwm0.Name = "chkPwm0"
        Me.chkPwm0.Size = New System.Drawing.Size(140, 16)
        Me.chkPwm0.TabIndex = 0
        Me.chkPwm0.Text = "このチャンネルを使用する"
        Me.chkPwm0.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.chkEnableNum1)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.trackPhase1)
        Me.GroupBox5.Controls.Add(Me.trackDuty1)
        Me.GroupBox5.Controls.Add(Me.trackFreq1)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.textPhase1)
        Me.GroupBox5.Controls.Add(Me.textDuty1)
        Me.GroupBox5.Controls.Add(Me.textCur1)
        Me.GroupBox5.Controls.Add(Me.textNum1)
        Me.GroupBox5.Controls.Add(Me.textFreq1)
        Me.GroupBox5.Controls.Add(Me.chkPwm1)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 281)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(474, 116)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "1ch. - PA4/TIOCA1から出力されます"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(356, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 12)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "/"
        '
        'chkEnableNum1
        '
        Me.chkEnableNum1.AutoSize = True
        Me.chkEnableNum1.Enabled = False
        Me.chkEnableNum1.Location = New System.Drawing.Point(152, 18)
        Me.chkEnableNum1.Name = "chkEnableNum1"
        Me.chkEnableNum1.Size = New System.Drawing.Size(117, 16)
        Me.chkEnableNum1.TabIndex = 7
        Me.chkEnableNum1.Text = "パルス数を指定する"
        Me.chkEnableNum1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "位相"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 12)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "デューティ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "周波数"
        '
        'trackPhase1
        '
        Me.trackPhase1.AutoSize = False
        Me.trackPhase1.Enabled = False
        Me.trackPhase1.Location = New System.Drawing.Point(61, 90)
        Me.trackPhase1.Maximum = 100
        Me.trackPhase1.Name = "trackPhase1"
        Me.trackPhase1.Size = New System.Drawing.Size(306, 19)
        Me.trackPhase1.TabIndex = 5
        Me.trackPhase1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'trackDuty1
        '
        Me.trackDuty1.AutoSize = False
        Me.trackDuty1.Enabled = False
        Me.trackDuty1.Location = New System.Drawing.Point(61, 65)
        Me.trackDuty1.Maximum = 100
        Me.trackDuty1.Name = "trackDuty1"
        Me.trackDuty1.Size = New System.Drawing.Size(306, 19)
        Me.trackDuty1.TabIndex = 3
        Me.trackDuty1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackDuty1.Value = 50
        '
        'trackFreq1
        '
        Me.trackFreq1.AutoSize = False
        Me.trackFreq1.Enabled = False
        Me.trackFreq1.Location = New System.Drawing.Point(61, 40)
        Me.trackFreq1.Maximum = 100000
        Me.trackFreq1.Minimum = 50
        Me.trackFreq1.Name = "trackFreq1"
        Me.trackFreq1.Size = New System.Drawing.Size(306, 19)
        Me.trackFreq1.TabIndex = 1
        Me.trackFreq1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackFreq1.Value = 10000
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(447, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "%"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(447, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(447, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "回"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(447, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Hz"
        '
        'textPhase1
        '
        Me.textPhase1.Enabled = False
        Me.textPhase1.Location = New System.Drawing.Point(373, 90)
        Me.textPhase1.Name = "textPhase1"
        Me.textPhase1.Size = New System.Drawing.Size(69, 19)
        Me.textPhase1.TabIndex = 6
        Me.textPhase1.Text = "0.0"
        Me.textPhase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textDuty1
        '
        Me.textDuty1.Enabled = False
        Me.textDuty1.Location = New System.Drawing.Point(373, 65)
        Me.textDuty1.Name = "textDuty1"
        Me.textDuty1.Size = New System.Drawing.Size(69, 19)
        Me.textDuty1.TabIndex = 4
        Me.textDuty1.Text = "50.0"
        Me.textDuty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textCur1
        '
        Me.textCur1.Location = New System.Drawing.Point(281, 15)
        Me.textCur1.Name = "textCur1"
        Me.textCur1.ReadOnly = True
        Me.textCur1.Size = New System.Drawing.Size(69, 19)
        Me.textCur1.TabIndex = 2
        Me.textCur1.Text = "0"
        Me.textCur1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textNum1
        '
        Me.textNum1.Enabled = False
        Me.textNum1.Location = New System.Drawing.Point(373, 15)
        Me.textNum1.Name = "textNum1"
        Me.textNum1.Size = New System.Drawing.Size(69, 19)
        Me.textNum1.TabIndex = 2
        Me.textNum1.Text = "1"
        Me.textNum1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textFreq1
        '
        Me.textFreq1.Enabled = False
        Me.textFreq1.Location = New System.Drawing.Point(373, 40)
        Me.textFreq1.Name = "textFreq1"
        Me.textFreq1.Size = New System.Drawing.Size(69, 19)
        Me.textFreq1.TabIndex = 2
        Me.textFreq1.Text = "10000"
        Me.textFreq1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPwm1
        '
        Me.chkPwm1.AutoSize = True
        Me.chkPwm1.Enabled = False
        Me.chkPwm1.Location = New System.Drawing.Point(6, 18)
        Me.chkPwm1.Name = "chkPwm1"
        Me.chkPwm1.Size = New System.Drawing.Size(140, 16)
        Me.chkPwm1.TabIndex = 0
        Me.chkPwm1.Text = "このチャンネルを使用する"
        Me.chkPwm1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.chkEnableNum2)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.trackPhase2)
        Me.GroupBox6.Controls.Add(Me.trackDuty2)
        Me.GroupBox6.Controls.Add(Me.trackFreq2)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.textPhase2)
        Me.GroupBox6.Controls.Add(Me.textDuty2)
        Me.GroupBox6.Controls.Add(Me.textCur2)
        Me.GroupBox6.Controls.Add(Me.textNum2)
        Me.GroupBox6.Controls.Add(Me.textFreq2)
        Me.GroupBox6.Controls.Add(Me.chkPwm2)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 403)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(474, 116)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "2ch. - PA6/TIOCA2から出力されます"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(356, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 12)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "/"
        '
        'chkEnableNum2
        '
        Me.chkEnableNum2.AutoSize = True
        Me.chkEnableNum2.Enabled = False
        Me.chkEnableNum2.Location = New System.Drawing.Point(152, 18)
        Me.chkEnableNum2.Name = "chkEnableNum2"
        Me.chkEnableNum2.Size = New System.Drawing.Size(117, 16)
        Me.chkEnableNum2.TabIndex = 7
        Me.chkEnableNum2.Text = "パルス数を指定する"
        Me.chkEnableNum2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 93)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "位相"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 12)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "デューティ"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "周波数"
        '
        'trackPhase2
        '
        Me.trackPhase2.AutoSize = False
        Me.trackPhase2.Enabled = False
        Me.trackPhase2.Location = New System.Drawing.Point(61, 90)
        Me.trackPhase2.Maximum = 100
        Me.trackPhase2.Name = "trackPhase2"
        Me.trackPhase2.Size = New System.Drawing.Size(306, 19)
        Me.trackPhase2.TabIndex = 5
        Me.trackPhase2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'trackDuty2
        '
        Me.trackDuty2.AutoSize = False
        Me.trackDuty2.Enabled = False
        Me.trackDuty2.Location = New System.Drawing.Point(61, 65)
        Me.trackDuty2.Maximum = 100
        Me.trackDuty2.Name = "trackDuty2"
        Me.trackDuty2.Size = New System.Drawing.Size(306, 19)
        Me.trackDuty2.TabIndex = 3
        Me.trackDuty2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackDuty2.Value = 50
        '
        'trackFreq2
        '
        Me.trackFreq2.AutoSize = False
        Me.trackFreq2.Enabled = False
        Me.trackFreq2.Location = New System.Drawing.Point(61, 40)
        Me.trackFreq2.Maximum = 100000
        Me.trackFreq2.Minimum = 50
        Me.trackFreq2.Name = "trackFreq2"
        Me.trackFreq2.Size = New System.Drawing.Size(306, 19)
        Me.trackFreq2.TabIndex = 1
        Me.trackFreq2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackFreq2.Value = 10000
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(447, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "%"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(447, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 12)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(447, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "回"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(447, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(18, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Hz"
        '
        'textPhase2
        '
        Me.textPhase2.Enabled = False
        Me.textPhase2.Location = New System.Drawing.Point(373, 90)
        Me.textPhase2.Name = "textPhase2"
        Me.textPhase2.Size = New System.Drawing.Size(69, 19)
        Me.textPhase2.TabIndex = 6
        Me.textPhase2.Text = "0.0"
        Me.textPhase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textDuty2
        '
        Me.textDuty2.Enabled = False
        Me.textDuty2.Location = New System.Drawing.Point(373, 65)
        Me.textDuty2.Name = "textDuty2"
        Me.textDuty2.Size = New System.Drawing.Size(69, 19)
        Me.textDuty2.TabIndex = 4
        Me.textDuty2.Text = "50.0"
        Me.textDuty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textCur2
        '
        Me.textCur2.Location = New System.Drawing.Point(281, 15)
        Me.textCur2.Name = "textCur2"
        Me.textCur2.ReadOnly = True
        Me.textCur2.Size = New System.Drawing.Size(69, 19)
        Me.textCur2.TabIndex = 2
        Me.textCur2.Text = "0"
        Me.textCur2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textNum2
        '
        Me.textNum2.Enabled = False
        Me.textNum2.Location = New System.Drawing.Point(373, 15)
        Me.textNum2.Name = "textNum2"
        Me.textNum2.Size = New System.Drawing.Size(69, 19)
        Me.textNum2.TabIndex = 2
        Me.textNum2.Text = "1"
        Me.textNum2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textFreq2
        '
        Me.textFreq2.Enabled = False
        Me.textFreq2.Location = New System.Drawing.Point(373, 40)
        Me.textFreq2.Name = "textFreq2"
        Me.textFreq2.Size = New System.Drawing.Size(69, 19)
        Me.textFreq2.TabIndex = 2
        Me.textFreq2.Text = "10000"
        Me.textFreq2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPwm2
        '
        Me.chkPwm2.AutoSize = True
        Me.chkPwm2.Enabled = False
        Me.chkPwm2.Location = New System.Drawing.Point(6, 18)
        Me.chkPwm2.Name = "chkPwm2"
        Me.chkPwm2.Size = New System.Drawing.Size(140, 16)
        Me.chkPwm2.TabIndex = 0
        Me.chkPwm2.Text = "このチャンネルを使用する"
        Me.chkPwm2.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Enabled = False
        Me.btnStart.Location = New System.Drawing.Point(412, 102)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 23)
        Me.btnStart.TabIndex = 1
        Me.btnStart.Text = "出力開始"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(412, 130)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 2
        Me.btnStop.Text = "出力停止"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 532)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(CloseBtn)
        Me.Controls.Add(Me.GroupBox3)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "PwmSample"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.trackPhase0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackDuty0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackFreq0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.trackPhase1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackDuty1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackFreq1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.trackPhase2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackDuty2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackFreq2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents textNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Connect As System.Windows.Forms.Button
    Friend WithEvents Disconnect As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents textAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AddressConnect As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPwm0 As System.Windows.Forms.CheckBox
    Friend WithEvents textFreq0 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents textPhase0 As System.Windows.Forms.TextBox
    Friend WithEvents textDuty0 As System.Windows.Forms.TextBox
    Friend WithEvents trackFreq0 As System.Windows.Forms.TrackBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents trackPhase0 As System.Windows.Forms.TrackBar
    Friend WithEvents trackDuty0 As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents trackPhase1 As System.Windows.Forms.TrackBar
    Friend WithEvents trackDuty1 As System.Windows.Forms.TrackBar
    Friend WithEvents trackFreq1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents textPhase1 As System.Windows.Forms.TextBox
    Friend WithEvents textDuty1 As System.Windows.Forms.TextBox
    Friend WithEvents textFreq1 As System.Windows.Forms.TextBox
    Friend WithEvents chkPwm1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents trackPhase2 As System.Windows.Forms.TrackBar
    Friend WithEvents trackDuty2 As System.Windows.Forms.TrackBar
    Friend WithEvents trackFreq2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents textPhase2 As System.Windows.Forms.TextBox
    Friend WithEvents textDuty2 As System.Windows.Forms.TextBox
    Friend WithEvents textFreq2 As System.Windows.Forms.TextBox
    Friend WithEvents chkPwm2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents chkEnableNum0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableNum1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableNum2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents textCur0 As System.Windows.Forms.TextBox
    Friend WithEvents textNum0 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents textCur1 As System.Windows.Forms.TextBox
    Friend WithEvents textNum1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents textCur2 As System.Windows.Forms.TextBox
    Friend WithEvents textNum2 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
