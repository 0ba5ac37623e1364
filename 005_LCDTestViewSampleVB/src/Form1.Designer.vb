<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.textNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.textAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnAddressConnect = New System.Windows.Forms.Button
        Me.GroupSelEB = New System.Windows.Forms.GroupBox
        Me.comboArea = New System.Windows.Forms.ComboBox
        Me.comboEB = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnTestView = New System.Windows.Forms.Button
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnErase = New System.Windows.Forms.Button
        Me.btnReference = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.textFileName = New System.Windows.Forms.TextBox
        Dim btnEnd As System.Windows.Forms.Button
        btnEnd = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupSelEB.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEnd
        '
        btnEnd.Location = New System.Drawing.Point(411, 12)
        btnEnd.Name = "btnEnd"
        btnEnd.Size = New System.Drawing.Size(59, 23)
        btnEnd.TabIndex = 8
        btnEnd.Text = "終了"
        btnEnd.UseVisualStyleBackColor = True
        AddHandler btnEnd.Click, AddressOf Me.btnEnd_Click
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.btnDisconnect)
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
        Me.GroupBox1.Controls.Add(Me.btnConnect)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "装置番号(Number)を指定して接続"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "装置番号"
        '
        'textNumber
        '
        Me.textNumber.Location = New System.Drawing.Point(74, 22)
        Me.textNumber.MaxLength = 5
        Me.textNumber.Name = "textNumber"
        Me.textNumber.Size = New System.Drawing.Size(37, 19)
        Me.textNumber.TabIndex = 1
        Me.textNumber.Text = "0"
        Me.textNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(117, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "(指定が無い場合0とします)"
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(256, 20)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(54, 23)
        Me.btnConnect.TabIndex = 3
        Me.btnConnect.Text = "接続"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Enabled = False
        Me.btnDisconnect.Location = New System.Drawing.Point(332, 90)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(54, 23)
        Me.btnDisconnect.TabIndex = 2
        Me.btnDisconnect.Text = "切断"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.textAddress)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnAddressConnect)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 50)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "アドレスまたはUSBシリアルを指定して接続"
        '
        'textAddress
        '
        Me.textAddress.Location = New System.Drawing.Point(74, 18)
        Me.textAddress.MaxLength = 255
        Me.textAddress.Name = "textAddress"
        Me.textAddress.Size = New System.Drawing.Size(176, 19)
        Me.textAddress.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "アドレス/SN"
        '
        'btnAddressConnect
        '
        Me.btnAddressConnect.Location = New System.Drawing.Point(256, 16)
        Me.btnAddressConnect.Name = "btnAddressConnect"
        Me.btnAddressConnect.Size = New System.Drawing.Size(54, 23)
        Me.btnAddressConnect.TabIndex = 2
        Me.btnAddressConnect.Text = "接続"
        Me.btnAddressConnect.UseVisualStyleBackColor = True
        '
        'GroupSelEB
        '
        Me.GroupSelEB.Controls.Add(Me.comboArea)
        Me.GroupSelEB.Controls.Add(Me.comboEB)
        Me.GroupSelEB.Controls.Add(Me.Label5)
        Me.GroupSelEB.Location = New System.Drawing.Point(12, 149)
        Me.GroupSelEB.Name = "GroupSelEB"
        Me.GroupSelEB.Size = New System.Drawing.Size(237, 67)
        Me.GroupSelEB.TabIndex = 1
        Me.GroupSelEB.TabStop = False
        Me.GroupSelEB.Text = "編集ブロック"
        '
        'comboArea
        '
        Me.comboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboArea.FormattingEnabled = True
        Me.comboArea.Location = New System.Drawing.Point(68, 34)
        Me.comboArea.Name = "comboArea"
        Me.comboArea.Size = New System.Drawing.Size(83, 20)
        Me.comboArea.TabIndex = 2
        '
        'comboEB
        '
        Me.comboEB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEB.FormattingEnabled = True
        Me.comboEB.Location = New System.Drawing.Point(6, 34)
        Me.comboEB.Name = "comboEB"
        Me.comboEB.Size = New System.Drawing.Size(56, 20)
        Me.comboEB.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(225, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "編集するフラッシュメモリのブロックを選択します。"
        '
        'btnTestView
        '
        Me.btnTestView.Enabled = False
        Me.btnTestView.Location = New System.Drawing.Point(316, 163)
        Me.btnTestView.Name = "btnTestView"
        Me.btnTestView.Size = New System.Drawing.Size(154, 23)
        Me.btnTestView.TabIndex = 2
        Me.btnTestView.Text = "画像データのテスト表示"
        Me.btnTestView.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Enabled = False
        Me.btnWrite.Location = New System.Drawing.Point(316, 192)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(71, 23)
        Me.btnWrite.TabIndex = 3
        Me.btnWrite.Text = "書込み"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnErase
        '
        Me.btnErase.Enabled = False
        Me.btnErase.Location = New System.Drawing.Point(416, 192)
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(54, 23)
        Me.btnErase.TabIndex = 4
        Me.btnErase.Text = "消去"
        Me.btnErase.UseVisualStyleBackColor = True
        '
        'btnReference
        '
        Me.btnReference.Enabled = False
        Me.btnReference.Location = New System.Drawing.Point(416, 221)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(54, 23)
        Me.btnReference.TabIndex = 7
        Me.btnReference.Text = "参照"
        Me.btnReference.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 226)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ファイル名"
        '
        'textFileName
        '
        Me.textFileName.Location = New System.Drawing.Point(69, 223)
        Me.textFileName.Name = "textFileName"
        Me.textFileName.ReadOnly = True
        Me.textFileName.Size = New System.Drawing.Size(341, 19)
        Me.textFileName.TabIndex = 6
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 252)
        Me.Controls.Add(Me.textFileName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupSelEB)
        Me.Controls.Add(Me.btnReference)
        Me.Controls.Add(Me.btnErase)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnTestView)
        Me.Controls.Add(btnEnd)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "LCDTestViewSample"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupSelEB.ResumeLayout(False)
        Me.GroupSelEB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents textNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents textAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAddressConnect As System.Windows.Forms.Button
    Friend WithEvents GroupSelEB As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents comboEB As System.Windows.Forms.ComboBox
    Friend WithEvents comboArea As System.Windows.Forms.ComboBox
    Friend WithEvents btnTestView As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnErase As System.Windows.Forms.Button
    Friend WithEvents btnReference As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents textFileName As System.Windows.Forms.TextBox

End Class
