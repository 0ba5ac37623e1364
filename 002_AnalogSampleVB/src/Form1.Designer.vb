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
        Me.trackDA0 = New System.Windows.Forms.TrackBar
        Me.trackDA1 = New System.Windows.Forms.TrackBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.textDA1 = New System.Windows.Forms.TextBox
        Me.textDA0 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.prgrAD3 = New System.Windows.Forms.ProgressBar
        Me.prgrAD2 = New System.Windows.Forms.ProgressBar
        Me.prgrAD1 = New System.Windows.Forms.ProgressBar
        Me.prgrAD0 = New System.Windows.Forms.ProgressBar
        Me.textAD3 = New System.Windows.Forms.TextBox
        Me.textAD1 = New System.Windows.Forms.TextBox
        Me.textAD2 = New System.Windows.Forms.TextBox
        Me.textAD0 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CloseBtn = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.trackDA0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackDA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseBtn
        '
        CloseBtn.Location = New System.Drawing.Point(483, 12)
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
        Me.GroupBox3.TabIndex = 6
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
        'trackDA0
        '
        Me.trackDA0.AutoSize = False
        Me.trackDA0.Location = New System.Drawing.Point(41, 21)
        Me.trackDA0.Maximum = 255
        Me.trackDA0.Name = "trackDA0"
        Me.trackDA0.Size = New System.Drawing.Size(170, 19)
        Me.trackDA0.TabIndex = 12
        Me.trackDA0.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'trackDA1
        '
        Me.trackDA1.AutoSize = False
        Me.trackDA1.Location = New System.Drawing.Point(311, 21)
        Me.trackDA1.Maximum = 255
        Me.trackDA1.Name = "trackDA1"
        Me.trackDA1.Size = New System.Drawing.Size(170, 19)
        Me.trackDA1.TabIndex = 12
        Me.trackDA1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "DA0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(278, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "DA1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.textDA1)
        Me.GroupBox4.Controls.Add(Me.textDA0)
        Me.GroupBox4.Controls.Add(Me.trackDA0)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.trackDA1)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 158)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(546, 48)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "アナログ出力"
        '
        'textDA1
        '
        Me.textDA1.BackColor = System.Drawing.SystemColors.Window
        Me.textDA1.Location = New System.Drawing.Point(487, 18)
        Me.textDA1.Name = "textDA1"
        Me.textDA1.ReadOnly = True
        Me.textDA1.Size = New System.Drawing.Size(32, 19)
        Me.textDA1.TabIndex = 15
        Me.textDA1.TabStop = False
        Me.textDA1.Text = "0.00"
        Me.textDA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textDA0
        '
        Me.textDA0.BackColor = System.Drawing.SystemColors.Window
        Me.textDA0.Location = New System.Drawing.Point(217, 18)
        Me.textDA0.Name = "textDA0"
        Me.textDA0.ReadOnly = True
        Me.textDA0.Size = New System.Drawing.Size(32, 19)
        Me.textDA0.TabIndex = 15
        Me.textDA0.TabStop = False
        Me.textDA0.Text = "0.00"
        Me.textDA0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(527, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "V"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(255, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "V"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.prgrAD3)
        Me.GroupBox5.Controls.Add(Me.prgrAD2)
        Me.GroupBox5.Controls.Add(Me.prgrAD1)
        Me.GroupBox5.Controls.Add(Me.prgrAD0)
        Me.GroupBox5.Controls.Add(Me.textAD3)
        Me.GroupBox5.Controls.Add(Me.textAD1)
        Me.GroupBox5.Controls.Add(Me.textAD2)
        Me.GroupBox5.Controls.Add(Me.textAD0)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 223)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(546, 77)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "アナログ入力"
        '
        'prgrAD3
        '
        Me.prgrAD3.Location = New System.Drawing.Point(311, 47)
        Me.prgrAD3.Maximum = 1023
        Me.prgrAD3.Name = "prgrAD3"
        Me.prgrAD3.Size = New System.Drawing.Size(151, 19)
        Me.prgrAD3.Step = 1
        Me.prgrAD3.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgrAD3.TabIndex = 16
        '
        'prgrAD2
        '
        Me.prgrAD2.Location = New System.Drawing.Point(41, 47)
        Me.prgrAD2.Maximum = 1023
        Me.prgrAD2.Name = "prgrAD2"
        Me.prgrAD2.Size = New System.Drawing.Size(151, 19)
        Me.prgrAD2.Step = 1
        Me.prgrAD2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgrAD2.TabIndex = 16
        '
        'prgrAD1
        '
        Me.prgrAD1.Location = New System.Drawing.Point(311, 22)
        Me.prgrAD1.Maximum = 1023
        Me.prgrAD1.Name = "prgrAD1"
        Me.prgrAD1.Size = New System.Drawing.Size(151, 19)
        Me.prgrAD1.Step = 1
        Me.prgrAD1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgrAD1.TabIndex = 16
        '
        'prgrAD0
        '
        Me.prgrAD0.Location = New System.Drawing.Point(41, 22)
        Me.prgrAD0.Maximum = 1023
        Me.prgrAD0.Name = "prgrAD0"
        Me.prgrAD0.Size = New System.Drawing.Size(151, 19)
        Me.prgrAD0.Step = 1
        Me.prgrAD0.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgrAD0.TabIndex = 16
        '
        'textAD3
        '
        Me.textAD3.BackColor = System.Drawing.SystemColors.Window
        Me.textAD3.Location = New System.Drawing.Point(468, 47)
        Me.textAD3.Name = "textAD3"
        Me.textAD3.ReadOnly = True
        Me.textAD3.Size = New System.Drawing.Size(51, 19)
        Me.textAD3.TabIndex = 15
        Me.textAD3.TabStop = False
        Me.textAD3.Text = "0.00"
        Me.textAD3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textAD1
        '
        Me.textAD1.BackColor = System.Drawing.SystemColors.Window
        Me.textAD1.Location = New System.Drawing.Point(468, 22)
        Me.textAD1.Name = "textAD1"
        Me.textAD1.ReadOnly = True
        Me.textAD1.Size = New System.Drawing.Size(51, 19)
        Me.textAD1.TabIndex = 15
        Me.textAD1.TabStop = False
        Me.textAD1.Text = "0.00"
        Me.textAD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textAD2
        '
        Me.textAD2.BackColor = System.Drawing.SystemColors.Window
        Me.textAD2.Location = New System.Drawing.Point(198, 47)
        Me.textAD2.Name = "textAD2"
        Me.textAD2.ReadOnly = True
        Me.textAD2.Size = New System.Drawing.Size(51, 19)
        Me.textAD2.TabIndex = 15
        Me.textAD2.TabStop = False
        Me.textAD2.Text = "0.00"
        Me.textAD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'textAD0
        '
        Me.textAD0.BackColor = System.Drawing.SystemColors.Window
        Me.textAD0.Location = New System.Drawing.Point(198, 22)
        Me.textAD0.Name = "textAD0"
        Me.textAD0.ReadOnly = True
        Me.textAD0.Size = New System.Drawing.Size(51, 19)
        Me.textAD0.TabIndex = 15
        Me.textAD0.TabStop = False
        Me.textAD0.Text = "0.00"
        Me.textAD0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(525, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "℃"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(278, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 12)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "AD3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 12)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "AD2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(278, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 12)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "AD1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 12)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "AD0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(255, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "lx"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(525, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "V"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(255, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 12)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "V"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 313)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(CloseBtn)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "AnalogSample"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.trackDA0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackDA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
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
    Friend WithEvents trackDA0 As System.Windows.Forms.TrackBar
    Friend WithEvents trackDA1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents textDA1 As System.Windows.Forms.TextBox
    Friend WithEvents textDA0 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents textAD3 As System.Windows.Forms.TextBox
    Friend WithEvents textAD1 As System.Windows.Forms.TextBox
    Friend WithEvents textAD2 As System.Windows.Forms.TextBox
    Friend WithEvents textAD0 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents prgrAD0 As System.Windows.Forms.ProgressBar
    Friend WithEvents prgrAD3 As System.Windows.Forms.ProgressBar
    Friend WithEvents prgrAD2 As System.Windows.Forms.ProgressBar
    Friend WithEvents prgrAD1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer


End Class
