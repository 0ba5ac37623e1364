<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CloseBtn As System.Windows.Forms.Button
        Me.textNumber = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Connect = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.textAddress = New System.Windows.Forms.TextBox
        Me.AddressConnect = New System.Windows.Forms.Button
        Me.Disconnect = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.P10 = New System.Windows.Forms.CheckBox
        Me.P11 = New System.Windows.Forms.CheckBox
        Me.P12 = New System.Windows.Forms.CheckBox
        Me.P13 = New System.Windows.Forms.CheckBox
        Me.P14 = New System.Windows.Forms.CheckBox
        Me.P15 = New System.Windows.Forms.CheckBox
        Me.P16 = New System.Windows.Forms.CheckBox
        Me.P17 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.textP1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.textP2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.P27 = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.P26 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.P25 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.P22 = New System.Windows.Forms.CheckBox
        Me.P20 = New System.Windows.Forms.CheckBox
        Me.P24 = New System.Windows.Forms.CheckBox
        Me.P23 = New System.Windows.Forms.CheckBox
        Me.P21 = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.textP5 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.P51 = New System.Windows.Forms.CheckBox
        Me.P53 = New System.Windows.Forms.CheckBox
        Me.P52 = New System.Windows.Forms.CheckBox
        Me.P50 = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.P4O = New System.Windows.Forms.RadioButton
        Me.P4I = New System.Windows.Forms.RadioButton
        Me.textP4 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.P47 = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.P46 = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.P45 = New System.Windows.Forms.CheckBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.P40 = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.P41 = New System.Windows.Forms.CheckBox
        Me.P43 = New System.Windows.Forms.CheckBox
        Me.P44 = New System.Windows.Forms.CheckBox
        Me.P42 = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.PAO = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.PAI = New System.Windows.Forms.RadioButton
        Me.Label45 = New System.Windows.Forms.Label
        Me.textPA = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.PA7 = New System.Windows.Forms.CheckBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.PA6 = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.PA5 = New System.Windows.Forms.CheckBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.PA2 = New System.Windows.Forms.CheckBox
        Me.PA0 = New System.Windows.Forms.CheckBox
        Me.PA4 = New System.Windows.Forms.CheckBox
        Me.PA3 = New System.Windows.Forms.CheckBox
        Me.PA1 = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.textPOUT = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.POUT7 = New System.Windows.Forms.CheckBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.POUT6 = New System.Windows.Forms.CheckBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.POUT5 = New System.Windows.Forms.CheckBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.POUT0 = New System.Windows.Forms.CheckBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.POUT1 = New System.Windows.Forms.CheckBox
        Me.POUT3 = New System.Windows.Forms.CheckBox
        Me.POUT4 = New System.Windows.Forms.CheckBox
        Me.POUT2 = New System.Windows.Forms.CheckBox
        Me.Label54 = New System.Windows.Forms.Label
        CloseBtn = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseBtn
        '
        CloseBtn.Location = New System.Drawing.Point(411, 12)
        CloseBtn.Name = "CloseBtn"
        CloseBtn.Size = New System.Drawing.Size(59, 23)
        CloseBtn.TabIndex = 10
        CloseBtn.Text = "終了"
        CloseBtn.UseVisualStyleBackColor = True
        AddHandler CloseBtn.Click, AddressOf Me.CloseBtn_Click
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "装置番号"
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "アドレス/SN"
        '
        'textAddress
        '
        Me.textAddress.Location = New System.Drawing.Point(74, 18)
        Me.textAddress.MaxLength = 255
        Me.textAddress.Name = "textAddress"
        Me.textAddress.Size = New System.Drawing.Size(176, 19)
        Me.textAddress.TabIndex = 0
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.Disconnect)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(393, 131)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "装置への接続と切断"
        '
        'P10
        '
        Me.P10.AutoSize = True
        Me.P10.Location = New System.Drawing.Point(132, 30)
        Me.P10.Name = "P10"
        Me.P10.Size = New System.Drawing.Size(15, 14)
        Me.P10.TabIndex = 7
        Me.P10.TabStop = False
        Me.P10.UseVisualStyleBackColor = True
        '
        'P11
        '
        Me.P11.AutoSize = True
        Me.P11.Location = New System.Drawing.Point(114, 30)
        Me.P11.Name = "P11"
        Me.P11.Size = New System.Drawing.Size(15, 14)
        Me.P11.TabIndex = 7
        Me.P11.TabStop = False
        Me.P11.UseVisualStyleBackColor = True
        '
        'P12
        '
        Me.P12.AutoSize = True
        Me.P12.Location = New System.Drawing.Point(96, 30)
        Me.P12.Name = "P12"
        Me.P12.Size = New System.Drawing.Size(15, 14)
        Me.P12.TabIndex = 7
        Me.P12.TabStop = False
        Me.P12.UseVisualStyleBackColor = True
        '
        'P13
        '
        Me.P13.AutoSize = True
        Me.P13.Location = New System.Drawing.Point(78, 30)
        Me.P13.Name = "P13"
        Me.P13.Size = New System.Drawing.Size(15, 14)
        Me.P13.TabIndex = 7
        Me.P13.TabStop = False
        Me.P13.UseVisualStyleBackColor = True
        '
        'P14
        '
        Me.P14.AutoSize = True
        Me.P14.Location = New System.Drawing.Point(60, 30)
        Me.P14.Name = "P14"
        Me.P14.Size = New System.Drawing.Size(15, 14)
        Me.P14.TabIndex = 7
        Me.P14.TabStop = False
        Me.P14.UseVisualStyleBackColor = True
        '
        'P15
        '
        Me.P15.AutoSize = True
        Me.P15.Location = New System.Drawing.Point(42, 30)
        Me.P15.Name = "P15"
        Me.P15.Size = New System.Drawing.Size(15, 14)
        Me.P15.TabIndex = 7
        Me.P15.TabStop = False
        Me.P15.UseVisualStyleBackColor = True
        '
        'P16
        '
        Me.P16.AutoSize = True
        Me.P16.Location = New System.Drawing.Point(24, 30)
        Me.P16.Name = "P16"
        Me.P16.Size = New System.Drawing.Size(15, 14)
        Me.P16.TabIndex = 7
        Me.P16.TabStop = False
        Me.P16.UseVisualStyleBackColor = True
        '
        'P17
        '
        Me.P17.AutoSize = True
        Me.P17.Location = New System.Drawing.Point(6, 30)
        Me.P17.Name = "P17"
        Me.P17.Size = New System.Drawing.Size(15, 14)
        Me.P17.TabIndex = 7
        Me.P17.TabStop = False
        Me.P17.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.textP1)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.P17)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.P16)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.P15)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.P10)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.P11)
        Me.GroupBox5.Controls.Add(Me.P13)
        Me.GroupBox5.Controls.Add(Me.P14)
        Me.GroupBox5.Controls.Add(Me.P12)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 58)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(210, 50)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "P1"
        '
        'textP1
        '
        Me.textP1.Location = New System.Drawing.Point(153, 25)
        Me.textP1.MaxLength = 2
        Me.textP1.Name = "textP1"
        Me.textP1.ReadOnly = True
        Me.textP1.Size = New System.Drawing.Size(50, 19)
        Me.textP1.TabIndex = 9
        Me.textP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(115, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 12)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(97, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(133, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(79, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(61, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(43, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "5"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.textP2)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.P27)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.P26)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.P25)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.P22)
        Me.GroupBox6.Controls.Add(Me.P20)
        Me.GroupBox6.Controls.Add(Me.P24)
        Me.GroupBox6.Controls.Add(Me.P23)
        Me.GroupBox6.Controls.Add(Me.P21)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 114)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(210, 50)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "P2"
        '
        'textP2
        '
        Me.textP2.Location = New System.Drawing.Point(153, 25)
        Me.textP2.MaxLength = 2
        Me.textP2.Name = "textP2"
        Me.textP2.ReadOnly = True
        Me.textP2.Size = New System.Drawing.Size(50, 19)
        Me.textP2.TabIndex = 9
        Me.textP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(115, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(97, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(133, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 12)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "0"
        '
        'P27
        '
        Me.P27.AutoSize = True
        Me.P27.Location = New System.Drawing.Point(6, 30)
        Me.P27.Name = "P27"
        Me.P27.Size = New System.Drawing.Size(15, 14)
        Me.P27.TabIndex = 7
        Me.P27.TabStop = False
        Me.P27.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(79, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 12)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "3"
        '
        'P26
        '
        Me.P26.AutoSize = True
        Me.P26.Location = New System.Drawing.Point(24, 30)
        Me.P26.Name = "P26"
        Me.P26.Size = New System.Drawing.Size(15, 14)
        Me.P26.TabIndex = 7
        Me.P26.TabStop = False
        Me.P26.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "7"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(61, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 12)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "4"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(25, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 12)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "6"
        '
        'P25
        '
        Me.P25.AutoSize = True
        Me.P25.Location = New System.Drawing.Point(42, 30)
        Me.P25.Name = "P25"
        Me.P25.Size = New System.Drawing.Size(15, 14)
        Me.P25.TabIndex = 7
        Me.P25.TabStop = False
        Me.P25.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(43, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 12)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "5"
        '
        'P22
        '
        Me.P22.AutoSize = True
        Me.P22.Location = New System.Drawing.Point(96, 30)
        Me.P22.Name = "P22"
        Me.P22.Size = New System.Drawing.Size(15, 14)
        Me.P22.TabIndex = 7
        Me.P22.TabStop = False
        Me.P22.UseVisualStyleBackColor = True
        '
        'P20
        '
        Me.P20.AutoSize = True
        Me.P20.Location = New System.Drawing.Point(132, 30)
        Me.P20.Name = "P20"
        Me.P20.Size = New System.Drawing.Size(15, 14)
        Me.P20.TabIndex = 7
        Me.P20.TabStop = False
        Me.P20.UseVisualStyleBackColor = True
        '
        'P24
        '
        Me.P24.AutoSize = True
        Me.P24.Location = New System.Drawing.Point(60, 30)
        Me.P24.Name = "P24"
        Me.P24.Size = New System.Drawing.Size(15, 14)
        Me.P24.TabIndex = 7
        Me.P24.TabStop = False
        Me.P24.UseVisualStyleBackColor = True
        '
        'P23
        '
        Me.P23.AutoSize = True
        Me.P23.Location = New System.Drawing.Point(78, 30)
        Me.P23.Name = "P23"
        Me.P23.Size = New System.Drawing.Size(15, 14)
        Me.P23.TabIndex = 7
        Me.P23.TabStop = False
        Me.P23.UseVisualStyleBackColor = True
        '
        'P21
        '
        Me.P21.AutoSize = True
        Me.P21.Location = New System.Drawing.Point(114, 30)
        Me.P21.Name = "P21"
        Me.P21.Size = New System.Drawing.Size(15, 14)
        Me.P21.TabIndex = 7
        Me.P21.TabStop = False
        Me.P21.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.textP5)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.P51)
        Me.GroupBox7.Controls.Add(Me.P53)
        Me.GroupBox7.Controls.Add(Me.P52)
        Me.GroupBox7.Controls.Add(Me.P50)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 170)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(210, 50)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "P5"
        '
        'textP5
        '
        Me.textP5.Location = New System.Drawing.Point(153, 25)
        Me.textP5.MaxLength = 2
        Me.textP5.Name = "textP5"
        Me.textP5.ReadOnly = True
        Me.textP5.Size = New System.Drawing.Size(50, 19)
        Me.textP5.TabIndex = 9
        Me.textP5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(115, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 12)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(97, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 12)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "2"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(133, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 12)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(79, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 12)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "3"
        '
        'P51
        '
        Me.P51.AutoSize = True
        Me.P51.Location = New System.Drawing.Point(114, 30)
        Me.P51.Name = "P51"
        Me.P51.Size = New System.Drawing.Size(15, 14)
        Me.P51.TabIndex = 7
        Me.P51.TabStop = False
        Me.P51.UseVisualStyleBackColor = True
        '
        'P53
        '
        Me.P53.AutoSize = True
        Me.P53.Location = New System.Drawing.Point(78, 30)
        Me.P53.Name = "P53"
        Me.P53.Size = New System.Drawing.Size(15, 14)
        Me.P53.TabIndex = 7
        Me.P53.TabStop = False
        Me.P53.UseVisualStyleBackColor = True
        '
        'P52
        '
        Me.P52.AutoSize = True
        Me.P52.Location = New System.Drawing.Point(96, 30)
        Me.P52.Name = "P52"
        Me.P52.Size = New System.Drawing.Size(15, 14)
        Me.P52.TabIndex = 7
        Me.P52.TabStop = False
        Me.P52.UseVisualStyleBackColor = True
        '
        'P50
        '
        Me.P50.AutoSize = True
        Me.P50.Location = New System.Drawing.Point(132, 30)
        Me.P50.Name = "P50"
        Me.P50.Size = New System.Drawing.Size(15, 14)
        Me.P50.TabIndex = 7
        Me.P50.TabStop = False
        Me.P50.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.GroupBox5)
        Me.GroupBox8.Controls.Add(Me.GroupBox7)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.GroupBox6)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 159)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(223, 231)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "入力ポート"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 36)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(140, 12)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = """Hi""のビットはチェックされます"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "端子の状態を表示します"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label38)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.GroupBox12)
        Me.GroupBox9.Location = New System.Drawing.Point(241, 159)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(229, 231)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "入出力ポート"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(53, 51)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(75, 12)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = """Lo""になります"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(53, 39)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(173, 12)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "チェックした端子が""Hi""、それ以外が"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(51, 12)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "出力時 : "
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.P4O)
        Me.GroupBox10.Controls.Add(Me.P4I)
        Me.GroupBox10.Controls.Add(Me.textP4)
        Me.GroupBox10.Controls.Add(Me.Label28)
        Me.GroupBox10.Controls.Add(Me.Label29)
        Me.GroupBox10.Controls.Add(Me.Label30)
        Me.GroupBox10.Controls.Add(Me.P47)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Controls.Add(Me.P46)
        Me.GroupBox10.Controls.Add(Me.Label32)
        Me.GroupBox10.Controls.Add(Me.Label33)
        Me.GroupBox10.Controls.Add(Me.P45)
        Me.GroupBox10.Controls.Add(Me.Label34)
        Me.GroupBox10.Controls.Add(Me.P40)
        Me.GroupBox10.Controls.Add(Me.Label35)
        Me.GroupBox10.Controls.Add(Me.P41)
        Me.GroupBox10.Controls.Add(Me.P43)
        Me.GroupBox10.Controls.Add(Me.P44)
        Me.GroupBox10.Controls.Add(Me.P42)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 66)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(210, 74)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "P4"
        '
        'P4O
        '
        Me.P4O.AutoSize = True
        Me.P4O.Location = New System.Drawing.Point(60, 19)
        Me.P4O.Name = "P4O"
        Me.P4O.Size = New System.Drawing.Size(47, 16)
        Me.P4O.TabIndex = 10
        Me.P4O.Text = "出力"
        Me.P4O.UseVisualStyleBackColor = True
        '
        'P4I
        '
        Me.P4I.AutoSize = True
        Me.P4I.Checked = True
        Me.P4I.Location = New System.Drawing.Point(7, 19)
        Me.P4I.Name = "P4I"
        Me.P4I.Size = New System.Drawing.Size(47, 16)
        Me.P4I.TabIndex = 10
        Me.P4I.TabStop = True
        Me.P4I.Text = "入力"
        Me.P4I.UseVisualStyleBackColor = True
        '
        'textP4
        '
        Me.textP4.Location = New System.Drawing.Point(153, 49)
        Me.textP4.MaxLength = 2
        Me.textP4.Name = "textP4"
        Me.textP4.ReadOnly = True
        Me.textP4.Size = New System.Drawing.Size(50, 19)
        Me.textP4.TabIndex = 9
        Me.textP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(115, 39)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 12)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(97, 39)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(11, 12)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "2"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(133, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 12)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "0"
        '
        'P47
        '
        Me.P47.AutoSize = True
        Me.P47.Location = New System.Drawing.Point(6, 54)
        Me.P47.Name = "P47"
        Me.P47.Size = New System.Drawing.Size(15, 14)
        Me.P47.TabIndex = 0
        Me.P47.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(79, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 12)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "3"
        '
        'P46
        '
        Me.P46.AutoSize = True
        Me.P46.Location = New System.Drawing.Point(24, 54)
        Me.P46.Name = "P46"
        Me.P46.Size = New System.Drawing.Size(15, 14)
        Me.P46.TabIndex = 1
        Me.P46.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 39)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 12)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "7"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(61, 39)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 12)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "4"
        '
        'P45
        '
        Me.P45.AutoSize = True
        Me.P45.Location = New System.Drawing.Point(42, 54)
        Me.P45.Name = "P45"
        Me.P45.Size = New System.Drawing.Size(15, 14)
        Me.P45.TabIndex = 2
        Me.P45.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(25, 39)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(11, 12)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "6"
        '
        'P40
        '
        Me.P40.AutoSize = True
        Me.P40.Location = New System.Drawing.Point(132, 54)
        Me.P40.Name = "P40"
        Me.P40.Size = New System.Drawing.Size(15, 14)
        Me.P40.TabIndex = 7
        Me.P40.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(43, 39)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(11, 12)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "5"
        '
        'P41
        '
        Me.P41.AutoSize = True
        Me.P41.Location = New System.Drawing.Point(114, 54)
        Me.P41.Name = "P41"
        Me.P41.Size = New System.Drawing.Size(15, 14)
        Me.P41.TabIndex = 6
        Me.P41.UseVisualStyleBackColor = True
        '
        'P43
        '
        Me.P43.AutoSize = True
        Me.P43.Location = New System.Drawing.Point(78, 54)
        Me.P43.Name = "P43"
        Me.P43.Size = New System.Drawing.Size(15, 14)
        Me.P43.TabIndex = 4
        Me.P43.UseVisualStyleBackColor = True
        '
        'P44
        '
        Me.P44.AutoSize = True
        Me.P44.Location = New System.Drawing.Point(60, 54)
        Me.P44.Name = "P44"
        Me.P44.Size = New System.Drawing.Size(15, 14)
        Me.P44.TabIndex = 3
        Me.P44.UseVisualStyleBackColor = True
        '
        'P42
        '
        Me.P42.AutoSize = True
        Me.P42.Location = New System.Drawing.Point(96, 54)
        Me.P42.Name = "P42"
        Me.P42.Size = New System.Drawing.Size(15, 14)
        Me.P42.TabIndex = 5
        Me.P42.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(170, 12)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "入力時 : 端子の状態を表示します"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.PAO)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.PAI)
        Me.GroupBox12.Controls.Add(Me.Label45)
        Me.GroupBox12.Controls.Add(Me.textPA)
        Me.GroupBox12.Controls.Add(Me.Label46)
        Me.GroupBox12.Controls.Add(Me.PA7)
        Me.GroupBox12.Controls.Add(Me.Label47)
        Me.GroupBox12.Controls.Add(Me.PA6)
        Me.GroupBox12.Controls.Add(Me.Label48)
        Me.GroupBox12.Controls.Add(Me.Label49)
        Me.GroupBox12.Controls.Add(Me.Label50)
        Me.GroupBox12.Controls.Add(Me.PA5)
        Me.GroupBox12.Controls.Add(Me.Label51)
        Me.GroupBox12.Controls.Add(Me.PA2)
        Me.GroupBox12.Controls.Add(Me.PA0)
        Me.GroupBox12.Controls.Add(Me.PA4)
        Me.GroupBox12.Controls.Add(Me.PA3)
        Me.GroupBox12.Controls.Add(Me.PA1)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 146)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(210, 74)
        Me.GroupBox12.TabIndex = 8
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "PA"
        '
        'PAO
        '
        Me.PAO.AutoSize = True
        Me.PAO.Location = New System.Drawing.Point(59, 19)
        Me.PAO.Name = "PAO"
        Me.PAO.Size = New System.Drawing.Size(47, 16)
        Me.PAO.TabIndex = 10
        Me.PAO.Text = "出力"
        Me.PAO.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(115, 39)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(11, 12)
        Me.Label44.TabIndex = 9
        Me.Label44.Text = "1"
        '
        'PAI
        '
        Me.PAI.AutoSize = True
        Me.PAI.Checked = True
        Me.PAI.Location = New System.Drawing.Point(6, 19)
        Me.PAI.Name = "PAI"
        Me.PAI.Size = New System.Drawing.Size(47, 16)
        Me.PAI.TabIndex = 10
        Me.PAI.TabStop = True
        Me.PAI.Text = "入力"
        Me.PAI.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(97, 39)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(11, 12)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "2"
        '
        'textPA
        '
        Me.textPA.Location = New System.Drawing.Point(153, 49)
        Me.textPA.MaxLength = 2
        Me.textPA.Name = "textPA"
        Me.textPA.ReadOnly = True
        Me.textPA.Size = New System.Drawing.Size(50, 19)
        Me.textPA.TabIndex = 9
        Me.textPA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(133, 39)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(11, 12)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = "0"
        '
        'PA7
        '
        Me.PA7.AutoSize = True
        Me.PA7.Location = New System.Drawing.Point(6, 54)
        Me.PA7.Name = "PA7"
        Me.PA7.Size = New System.Drawing.Size(15, 14)
        Me.PA7.TabIndex = 0
        Me.PA7.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(79, 39)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(11, 12)
        Me.Label47.TabIndex = 9
        Me.Label47.Text = "3"
        '
        'PA6
        '
        Me.PA6.AutoSize = True
        Me.PA6.Location = New System.Drawing.Point(24, 54)
        Me.PA6.Name = "PA6"
        Me.PA6.Size = New System.Drawing.Size(15, 14)
        Me.PA6.TabIndex = 1
        Me.PA6.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(7, 39)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(11, 12)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "7"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(61, 39)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(11, 12)
        Me.Label49.TabIndex = 9
        Me.Label49.Text = "4"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(25, 39)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(11, 12)
        Me.Label50.TabIndex = 9
        Me.Label50.Text = "6"
        '
        'PA5
        '
        Me.PA5.AutoSize = True
        Me.PA5.Location = New System.Drawing.Point(42, 54)
        Me.PA5.Name = "PA5"
        Me.PA5.Size = New System.Drawing.Size(15, 14)
        Me.PA5.TabIndex = 2
        Me.PA5.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(43, 39)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(11, 12)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "5"
        '
        'PA2
        '
        Me.PA2.AutoSize = True
        Me.PA2.Location = New System.Drawing.Point(96, 54)
        Me.PA2.Name = "PA2"
        Me.PA2.Size = New System.Drawing.Size(15, 14)
        Me.PA2.TabIndex = 5
        Me.PA2.UseVisualStyleBackColor = True
        '
        'PA0
        '
        Me.PA0.AutoSize = True
        Me.PA0.Location = New System.Drawing.Point(132, 54)
        Me.PA0.Name = "PA0"
        Me.PA0.Size = New System.Drawing.Size(15, 14)
        Me.PA0.TabIndex = 7
        Me.PA0.UseVisualStyleBackColor = True
        '
        'PA4
        '
        Me.PA4.AutoSize = True
        Me.PA4.Location = New System.Drawing.Point(60, 54)
        Me.PA4.Name = "PA4"
        Me.PA4.Size = New System.Drawing.Size(15, 14)
        Me.PA4.TabIndex = 3
        Me.PA4.UseVisualStyleBackColor = True
        '
        'PA3
        '
        Me.PA3.AutoSize = True
        Me.PA3.Location = New System.Drawing.Point(78, 54)
        Me.PA3.Name = "PA3"
        Me.PA3.Size = New System.Drawing.Size(15, 14)
        Me.PA3.TabIndex = 4
        Me.PA3.UseVisualStyleBackColor = True
        '
        'PA1
        '
        Me.PA1.AutoSize = True
        Me.PA1.Location = New System.Drawing.Point(114, 54)
        Me.PA1.Name = "PA1"
        Me.PA1.Size = New System.Drawing.Size(15, 14)
        Me.PA1.TabIndex = 6
        Me.PA1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox11)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 396)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(223, 96)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "出力ポート"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.textPOUT)
        Me.GroupBox11.Controls.Add(Me.Label37)
        Me.GroupBox11.Controls.Add(Me.Label39)
        Me.GroupBox11.Controls.Add(Me.Label40)
        Me.GroupBox11.Controls.Add(Me.POUT7)
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Controls.Add(Me.POUT6)
        Me.GroupBox11.Controls.Add(Me.Label42)
        Me.GroupBox11.Controls.Add(Me.Label43)
        Me.GroupBox11.Controls.Add(Me.POUT5)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.POUT0)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.POUT1)
        Me.GroupBox11.Controls.Add(Me.POUT3)
        Me.GroupBox11.Controls.Add(Me.POUT4)
        Me.GroupBox11.Controls.Add(Me.POUT2)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 37)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(210, 50)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "POUT"
        '
        'textPOUT
        '
        Me.textPOUT.Location = New System.Drawing.Point(153, 25)
        Me.textPOUT.MaxLength = 2
        Me.textPOUT.Name = "textPOUT"
        Me.textPOUT.ReadOnly = True
        Me.textPOUT.Size = New System.Drawing.Size(50, 19)
        Me.textPOUT.TabIndex = 9
        Me.textPOUT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(115, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(11, 12)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "1"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(97, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(11, 12)
        Me.Label39.TabIndex = 9
        Me.Label39.Text = "2"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(133, 15)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(11, 12)
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "0"
        '
        'POUT7
        '
        Me.POUT7.AutoSize = True
        Me.POUT7.Location = New System.Drawing.Point(6, 30)
        Me.POUT7.Name = "POUT7"
        Me.POUT7.Size = New System.Drawing.Size(15, 14)
        Me.POUT7.TabIndex = 7
        Me.POUT7.TabStop = False
        Me.POUT7.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(79, 15)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(11, 12)
        Me.Label41.TabIndex = 9
        Me.Label41.Text = "3"
        '
        'POUT6
        '
        Me.POUT6.AutoSize = True
        Me.POUT6.Location = New System.Drawing.Point(24, 30)
        Me.POUT6.Name = "POUT6"
        Me.POUT6.Size = New System.Drawing.Size(15, 14)
        Me.POUT6.TabIndex = 7
        Me.POUT6.TabStop = False
        Me.POUT6.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(7, 15)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(11, 12)
        Me.Label42.TabIndex = 9
        Me.Label42.Text = "7"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(61, 15)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(11, 12)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "4"
        '
        'POUT5
        '
        Me.POUT5.AutoSize = True
        Me.POUT5.Location = New System.Drawing.Point(42, 30)
        Me.POUT5.Name = "POUT5"
        Me.POUT5.Size = New System.Drawing.Size(15, 14)
        Me.POUT5.TabIndex = 7
        Me.POUT5.TabStop = False
        Me.POUT5.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(25, 15)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(11, 12)
        Me.Label52.TabIndex = 9
        Me.Label52.Text = "6"
        '
        'POUT0
        '
        Me.POUT0.AutoSize = True
        Me.POUT0.Location = New System.Drawing.Point(132, 30)
        Me.POUT0.Name = "POUT0"
        Me.POUT0.Size = New System.Drawing.Size(15, 14)
        Me.POUT0.TabIndex = 7
        Me.POUT0.TabStop = False
        Me.POUT0.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(43, 15)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(11, 12)
        Me.Label53.TabIndex = 9
        Me.Label53.Text = "5"
        '
        'POUT1
        '
        Me.POUT1.AutoSize = True
        Me.POUT1.Location = New System.Drawing.Point(114, 30)
        Me.POUT1.Name = "POUT1"
        Me.POUT1.Size = New System.Drawing.Size(15, 14)
        Me.POUT1.TabIndex = 7
        Me.POUT1.TabStop = False
        Me.POUT1.UseVisualStyleBackColor = True
        '
        'POUT3
        '
        Me.POUT3.AutoSize = True
        Me.POUT3.Location = New System.Drawing.Point(78, 30)
        Me.POUT3.Name = "POUT3"
        Me.POUT3.Size = New System.Drawing.Size(15, 14)
        Me.POUT3.TabIndex = 7
        Me.POUT3.TabStop = False
        Me.POUT3.UseVisualStyleBackColor = True
        '
        'POUT4
        '
        Me.POUT4.AutoSize = True
        Me.POUT4.Location = New System.Drawing.Point(60, 30)
        Me.POUT4.Name = "POUT4"
        Me.POUT4.Size = New System.Drawing.Size(15, 14)
        Me.POUT4.TabIndex = 7
        Me.POUT4.TabStop = False
        Me.POUT4.UseVisualStyleBackColor = True
        '
        'POUT2
        '
        Me.POUT2.AutoSize = True
        Me.POUT2.Location = New System.Drawing.Point(96, 30)
        Me.POUT2.Name = "POUT2"
        Me.POUT2.Size = New System.Drawing.Size(15, 14)
        Me.POUT2.TabIndex = 7
        Me.POUT2.TabStop = False
        Me.POUT2.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 18)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(162, 12)
        Me.Label54.TabIndex = 13
        Me.Label54.Text = "チェックした端子が""ON""になります"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 502)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(CloseBtn)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "PortSample"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents textNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Connect As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents textAddress As System.Windows.Forms.TextBox
    Friend WithEvents AddressConnect As System.Windows.Forms.Button
    Friend WithEvents Disconnect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents P10 As System.Windows.Forms.CheckBox
    Friend WithEvents P11 As System.Windows.Forms.CheckBox
    Friend WithEvents P12 As System.Windows.Forms.CheckBox
    Friend WithEvents P13 As System.Windows.Forms.CheckBox
    Friend WithEvents P14 As System.Windows.Forms.CheckBox
    Friend WithEvents P15 As System.Windows.Forms.CheckBox
    Friend WithEvents P16 As System.Windows.Forms.CheckBox
    Friend WithEvents P17 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents P27 As System.Windows.Forms.CheckBox
    Friend WithEvents P26 As System.Windows.Forms.CheckBox
    Friend WithEvents P25 As System.Windows.Forms.CheckBox
    Friend WithEvents P22 As System.Windows.Forms.CheckBox
    Friend WithEvents P20 As System.Windows.Forms.CheckBox
    Friend WithEvents P24 As System.Windows.Forms.CheckBox
    Friend WithEvents P23 As System.Windows.Forms.CheckBox
    Friend WithEvents P21 As System.Windows.Forms.CheckBox
    Friend WithEvents P51 As System.Windows.Forms.CheckBox
    Friend WithEvents P53 As System.Windows.Forms.CheckBox
    Friend WithEvents P52 As System.Windows.Forms.CheckBox
    Friend WithEvents P50 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents P47 As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents P46 As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents P45 As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents P40 As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents P41 As System.Windows.Forms.CheckBox
    Friend WithEvents P43 As System.Windows.Forms.CheckBox
    Friend WithEvents P44 As System.Windows.Forms.CheckBox
    Friend WithEvents P42 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents PA7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents PA6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PA5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents PA2 As System.Windows.Forms.CheckBox
    Friend WithEvents PA0 As System.Windows.Forms.CheckBox
    Friend WithEvents PA4 As System.Windows.Forms.CheckBox
    Friend WithEvents PA3 As System.Windows.Forms.CheckBox
    Friend WithEvents PA1 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents textP1 As System.Windows.Forms.TextBox
    Friend WithEvents textP2 As System.Windows.Forms.TextBox
    Friend WithEvents textP5 As System.Windows.Forms.TextBox
    Friend WithEvents textP4 As System.Windows.Forms.TextBox
    Friend WithEvents P4O As System.Windows.Forms.RadioButton
    Friend WithEvents P4I As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents textPA As System.Windows.Forms.TextBox
    Friend WithEvents PAI As System.Windows.Forms.RadioButton
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents PAO As System.Windows.Forms.RadioButton
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents textPOUT As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents POUT7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents POUT6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents POUT5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents POUT0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents POUT1 As System.Windows.Forms.CheckBox
    Friend WithEvents POUT3 As System.Windows.Forms.CheckBox
    Friend WithEvents POUT4 As System.Windows.Forms.CheckBox
    Friend WithEvents POUT2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label54 As System.Windows.Forms.Label

End Class
