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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CloseBtn As System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Connect = New System.Windows.Forms.Button()
        Me.Disconnect = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.textAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AddressConnect = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.radT2Double = New System.Windows.Forms.RadioButton()
        Me.radT2Single = New System.Windows.Forms.RadioButton()
        Me.btnClearTimer2 = New System.Windows.Forms.Button()
        Me.textTimer2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnClearTimer1 = New System.Windows.Forms.Button()
        Me.textTimer1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.radPC23Double = New System.Windows.Forms.RadioButton()
        Me.radPC23Single = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.textPC23 = New System.Windows.Forms.TextBox()
        Me.textPC3 = New System.Windows.Forms.TextBox()
        Me.btnClearPC23 = New System.Windows.Forms.Button()
        Me.textPC2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.radPC01Double = New System.Windows.Forms.RadioButton()
        Me.radPC01Single = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.textPC01 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.textPC1 = New System.Windows.Forms.TextBox()
        Me.textPC0 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnClearPC01 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CloseBtn = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseBtn
        '
        CloseBtn.Location = New System.Drawing.Point(469, 12)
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
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 159)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(532, 101)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "16ビットタイマ(ハードウェア・カウンタ)"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.radT2Double)
        Me.GroupBox6.Controls.Add(Me.radT2Single)
        Me.GroupBox6.Controls.Add(Me.btnClearTimer2)
        Me.GroupBox6.Controls.Add(Me.textTimer2)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Location = New System.Drawing.Point(222, 18)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(302, 76)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "2ch."
        '
        'radT2Double
        '
        Me.radT2Double.Appearance = System.Windows.Forms.Appearance.Button
        Me.radT2Double.AutoSize = True
        Me.radT2Double.Location = New System.Drawing.Point(234, 49)
        Me.radT2Double.Name = "radT2Double"
        Me.radT2Double.Size = New System.Drawing.Size(61, 22)
        Me.radT2Double.TabIndex = 256
        Me.radT2Double.Text = "2相モード"
        Me.radT2Double.UseVisualStyleBackColor = True
        '
        'radT2Single
        '
        Me.radT2Single.Appearance = System.Windows.Forms.Appearance.Button
        Me.radT2Single.AutoSize = True
        Me.radT2Single.Checked = True
        Me.radT2Single.Location = New System.Drawing.Point(161, 49)
        Me.radT2Single.Name = "radT2Single"
        Me.radT2Single.Size = New System.Drawing.Size(67, 22)
        Me.radT2Single.TabIndex = 256
        Me.radT2Single.TabStop = True
        Me.radT2Single.Text = "単相モード"
        Me.radT2Single.UseVisualStyleBackColor = True
        '
        'btnClearTimer2
        '
        Me.btnClearTimer2.Enabled = False
        Me.btnClearTimer2.Location = New System.Drawing.Point(85, 49)
        Me.btnClearTimer2.Name = "btnClearTimer2"
        Me.btnClearTimer2.Size = New System.Drawing.Size(67, 22)
        Me.btnClearTimer2.TabIndex = 2
        Me.btnClearTimer2.Text = "クリア"
        Me.btnClearTimer2.UseVisualStyleBackColor = True
        '
        'textTimer2
        '
        Me.textTimer2.BackColor = System.Drawing.SystemColors.Window
        Me.textTimer2.Location = New System.Drawing.Point(6, 51)
        Me.textTimer2.Name = "textTimer2"
        Me.textTimer2.ReadOnly = True
        Me.textTimer2.Size = New System.Drawing.Size(73, 19)
        Me.textTimer2.TabIndex = 1
        Me.textTimer2.TabStop = False
        Me.textTimer2.Text = "0"
        Me.textTimer2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(273, 14)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "2相モードではTCLKAにB相、TCLKBにA相を入力します"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(217, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "単相モードではTCLKBにパルスを入力します"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnClearTimer1)
        Me.GroupBox5.Controls.Add(Me.textTimer1)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(210, 76)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "1ch."
        '
        'btnClearTimer1
        '
        Me.btnClearTimer1.Enabled = False
        Me.btnClearTimer1.Location = New System.Drawing.Point(85, 50)
        Me.btnClearTimer1.Name = "btnClearTimer1"
        Me.btnClearTimer1.Size = New System.Drawing.Size(67, 22)
        Me.btnClearTimer1.TabIndex = 2
        Me.btnClearTimer1.Text = "クリア"
        Me.btnClearTimer1.UseVisualStyleBackColor = True
        '
        'textTimer1
        '
        Me.textTimer1.BackColor = System.Drawing.SystemColors.Window
        Me.textTimer1.Location = New System.Drawing.Point(6, 52)
        Me.textTimer1.Name = "textTimer1"
        Me.textTimer1.ReadOnly = True
        Me.textTimer1.Size = New System.Drawing.Size(73, 19)
        Me.textTimer1.TabIndex = 1
        Me.textTimer1.TabStop = False
        Me.textTimer1.Text = "0"
        Me.textTimer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "TCLKAへのパルス入力をカウントします"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 278)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(532, 148)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "パルスカウンタ(ソフトウェア・カウンタ)"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.radPC23Double)
        Me.GroupBox9.Controls.Add(Me.radPC23Single)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.textPC23)
        Me.GroupBox9.Controls.Add(Me.textPC3)
        Me.GroupBox9.Controls.Add(Me.btnClearPC23)
        Me.GroupBox9.Controls.Add(Me.textPC2)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Location = New System.Drawing.Point(268, 18)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(256, 123)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "PC2 PC3"
        '
        'radPC23Double
        '
        Me.radPC23Double.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPC23Double.AutoSize = True
        Me.radPC23Double.Location = New System.Drawing.Point(188, 44)
        Me.radPC23Double.Name = "radPC23Double"
        Me.radPC23Double.Size = New System.Drawing.Size(61, 22)
        Me.radPC23Double.TabIndex = 258
        Me.radPC23Double.Text = "2相モード"
        Me.radPC23Double.UseVisualStyleBackColor = True
        '
        'radPC23Single
        '
        Me.radPC23Single.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPC23Single.AutoSize = True
        Me.radPC23Single.Checked = True
        Me.radPC23Single.Location = New System.Drawing.Point(115, 44)
        Me.radPC23Single.Name = "radPC23Single"
        Me.radPC23Single.Size = New System.Drawing.Size(67, 22)
        Me.radPC23Single.TabIndex = 257
        Me.radPC23Single.TabStop = True
        Me.radPC23Single.Text = "単相モード"
        Me.radPC23Single.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(125, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 12)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "2相モード時のカウント値"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "PC3"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(240, 26)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "2相モードではPC2#にA相の反転、PC3#にA相、P27にB相を入力します"
        '
        'textPC23
        '
        Me.textPC23.BackColor = System.Drawing.SystemColors.Window
        Me.textPC23.Location = New System.Drawing.Point(177, 94)
        Me.textPC23.Name = "textPC23"
        Me.textPC23.ReadOnly = True
        Me.textPC23.Size = New System.Drawing.Size(73, 19)
        Me.textPC23.TabIndex = 6
        Me.textPC23.TabStop = False
        Me.textPC23.Text = "0"
        Me.textPC23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textPC3
        '
        Me.textPC3.BackColor = System.Drawing.SystemColors.Window
        Me.textPC3.Location = New System.Drawing.Point(39, 94)
        Me.textPC3.Name = "textPC3"
        Me.textPC3.ReadOnly = True
        Me.textPC3.Size = New System.Drawing.Size(73, 19)
        Me.textPC3.TabIndex = 5
        Me.textPC3.TabStop = False
        Me.textPC3.Text = "0"
        Me.textPC3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClearPC23
        '
        Me.btnClearPC23.Enabled = False
        Me.btnClearPC23.Location = New System.Drawing.Point(9, 44)
        Me.btnClearPC23.Name = "btnClearPC23"
        Me.btnClearPC23.Size = New System.Drawing.Size(67, 22)
        Me.btnClearPC23.TabIndex = 1
        Me.btnClearPC23.Text = "クリア"
        Me.btnClearPC23.UseVisualStyleBackColor = True
        '
        'textPC2
        '
        Me.textPC2.BackColor = System.Drawing.SystemColors.Window
        Me.textPC2.Location = New System.Drawing.Point(39, 69)
        Me.textPC2.Name = "textPC2"
        Me.textPC2.ReadOnly = True
        Me.textPC2.Size = New System.Drawing.Size(73, 19)
        Me.textPC2.TabIndex = 4
        Me.textPC2.TabStop = False
        Me.textPC2.Text = "0"
        Me.textPC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(118, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "PC2+PC3"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 12)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "PC2"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.radPC01Double)
        Me.GroupBox8.Controls.Add(Me.radPC01Single)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.textPC01)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.textPC1)
        Me.GroupBox8.Controls.Add(Me.textPC0)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Controls.Add(Me.btnClearPC01)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(256, 123)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "PC0 PC1"
        '
        'radPC01Double
        '
        Me.radPC01Double.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPC01Double.AutoSize = True
        Me.radPC01Double.Location = New System.Drawing.Point(188, 44)
        Me.radPC01Double.Name = "radPC01Double"
        Me.radPC01Double.Size = New System.Drawing.Size(61, 22)
        Me.radPC01Double.TabIndex = 258
        Me.radPC01Double.Text = "2相モード"
        Me.radPC01Double.UseVisualStyleBackColor = True
        '
        'radPC01Single
        '
        Me.radPC01Single.Appearance = System.Windows.Forms.Appearance.Button
        Me.radPC01Single.AutoSize = True
        Me.radPC01Single.Checked = True
        Me.radPC01Single.Location = New System.Drawing.Point(115, 44)
        Me.radPC01Single.Name = "radPC01Single"
        Me.radPC01Single.Size = New System.Drawing.Size(67, 22)
        Me.radPC01Single.TabIndex = 257
        Me.radPC01Single.TabStop = True
        Me.radPC01Single.Text = "単相モード"
        Me.radPC01Single.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(124, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "2相モード時のカウント値"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "PC1"
        '
        'textPC01
        '
        Me.textPC01.BackColor = System.Drawing.SystemColors.Window
        Me.textPC01.Location = New System.Drawing.Point(176, 94)
        Me.textPC01.Name = "textPC01"
        Me.textPC01.ReadOnly = True
        Me.textPC01.Size = New System.Drawing.Size(73, 19)
        Me.textPC01.TabIndex = 6
        Me.textPC01.TabStop = False
        Me.textPC01.Text = "0"
        Me.textPC01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(240, 26)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "2相モードではPC0#にA相の反転、PC1#にA相、P26にB相を入力します"
        '
        'textPC1
        '
        Me.textPC1.BackColor = System.Drawing.SystemColors.Window
        Me.textPC1.Location = New System.Drawing.Point(38, 94)
        Me.textPC1.Name = "textPC1"
        Me.textPC1.ReadOnly = True
        Me.textPC1.Size = New System.Drawing.Size(73, 19)
        Me.textPC1.TabIndex = 5
        Me.textPC1.TabStop = False
        Me.textPC1.Text = "0"
        Me.textPC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textPC0
        '
        Me.textPC0.BackColor = System.Drawing.SystemColors.Window
        Me.textPC0.Location = New System.Drawing.Point(38, 69)
        Me.textPC0.Name = "textPC0"
        Me.textPC0.ReadOnly = True
        Me.textPC0.Size = New System.Drawing.Size(73, 19)
        Me.textPC0.TabIndex = 4
        Me.textPC0.TabStop = False
        Me.textPC0.Text = "0"
        Me.textPC0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(117, 97)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "PC0+PC1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "PC0"
        '
        'btnClearPC01
        '
        Me.btnClearPC01.Enabled = False
        Me.btnClearPC01.Location = New System.Drawing.Point(6, 44)
        Me.btnClearPC01.Name = "btnClearPC01"
        Me.btnClearPC01.Size = New System.Drawing.Size(67, 22)
        Me.btnClearPC01.TabIndex = 1
        Me.btnClearPC01.Text = "クリア"
        Me.btnClearPC01.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 440)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(CloseBtn)
        Me.Controls.Add(Me.GroupBox3)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "PulseCountSample"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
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
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents textTimer1 As System.Windows.Forms.TextBox
    Friend WithEvents btnClearTimer1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents textTimer2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearPC23 As System.Windows.Forms.Button
    Friend WithEvents btnClearPC01 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents textPC1 As System.Windows.Forms.TextBox
    Friend WithEvents textPC0 As System.Windows.Forms.TextBox
    Friend WithEvents textPC01 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents textPC23 As System.Windows.Forms.TextBox
    Friend WithEvents textPC3 As System.Windows.Forms.TextBox
    Friend WithEvents textPC2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnClearTimer2 As System.Windows.Forms.Button
    Friend WithEvents radT2Double As System.Windows.Forms.RadioButton
    Friend WithEvents radT2Single As System.Windows.Forms.RadioButton
    Friend WithEvents radPC23Double As System.Windows.Forms.RadioButton
    Friend WithEvents radPC23Single As System.Windows.Forms.RadioButton
    Friend WithEvents radPC01Double As System.Windows.Forms.RadioButton
    Friend WithEvents radPC01Single As System.Windows.Forms.RadioButton

End Class
