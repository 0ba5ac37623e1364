namespace SerialSampleCS {
    public partial class OptionDialog : System.Windows.Forms.Form {
		// フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
        {
		    if (disposing && this.components != null) {
		        this.components.Dispose();
		    }
            base.Dispose(disposing);
		}

        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.GroupBox GroupBox4;
        internal System.Windows.Forms.RadioButton NewLine_RadioButton_1;
        internal System.Windows.Forms.RadioButton NewLine_RadioButton_0;
        internal System.Windows.Forms.GroupBox GroupBox3;
        internal System.Windows.Forms.RadioButton StopBit_RadioButton_1;
        internal System.Windows.Forms.RadioButton StopBit_RadioButton_0;
        internal System.Windows.Forms.GroupBox GroupBox2;
        internal System.Windows.Forms.RadioButton DataLength_RadioButton_1;
        internal System.Windows.Forms.RadioButton DataLength_RadioButton_0;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.RadioButton Parity_RadioButton_2;
        internal System.Windows.Forms.RadioButton Parity_RadioButton_1;
        internal System.Windows.Forms.RadioButton Parity_RadioButton_0;
        internal System.Windows.Forms.Button CancelBtn;
        internal System.Windows.Forms.Button OKButton;
        internal System.Windows.Forms.ComboBox BaudCombo;
        // 必要なデザイナ変数です。
        private System.ComponentModel.IContainer components;

        // メモ: 以下のプロシージャはデザイナで必要です。
        // デザイナを使用して変更できます。
        // コード エディタを使って変更しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
            this.Label1 = new System.Windows.Forms.Label();
            this.GroupBox4 = new System.Windows.Forms.GroupBox();
            this.NewLine_RadioButton_1 = new System.Windows.Forms.RadioButton();
            this.NewLine_RadioButton_0 = new System.Windows.Forms.RadioButton();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.StopBit_RadioButton_1 = new System.Windows.Forms.RadioButton();
            this.StopBit_RadioButton_0 = new System.Windows.Forms.RadioButton();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.DataLength_RadioButton_1 = new System.Windows.Forms.RadioButton();
            this.DataLength_RadioButton_0 = new System.Windows.Forms.RadioButton();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Parity_RadioButton_2 = new System.Windows.Forms.RadioButton();
            this.Parity_RadioButton_1 = new System.Windows.Forms.RadioButton();
            this.Parity_RadioButton_0 = new System.Windows.Forms.RadioButton();
            this.CancelBtn = new System.Windows.Forms.Button();
            this.OKButton = new System.Windows.Forms.Button();
            this.BaudCombo = new System.Windows.Forms.ComboBox();
            this.GroupBox4.SuspendLayout();
            this.GroupBox3.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            //
            //Label1
            //
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(12, 17);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(52, 12);
            this.Label1.TabIndex = 13;
            this.Label1.Text = "ボーレート";
            //
            //GroupBox4
            //
            this.GroupBox4.Controls.Add(this.NewLine_RadioButton_1);
            this.GroupBox4.Controls.Add(this.NewLine_RadioButton_0);
            this.GroupBox4.Location = new System.Drawing.Point(287, 47);
            this.GroupBox4.Name = "GroupBox4";
            this.GroupBox4.Size = new System.Drawing.Size(77, 94);
            this.GroupBox4.TabIndex = 14;
            this.GroupBox4.TabStop = false;
            this.GroupBox4.Text = "改行コード";
            //
            //NewLine_RadioButton_1
            //
            this.NewLine_RadioButton_1.AutoSize = true;
            this.NewLine_RadioButton_1.Location = new System.Drawing.Point(7, 46);
            this.NewLine_RadioButton_1.Name = "NewLine_RadioButton_1";
            this.NewLine_RadioButton_1.Size = new System.Drawing.Size(58, 16);
            this.NewLine_RadioButton_1.TabIndex = 2;
            this.NewLine_RadioButton_1.TabStop = true;
            this.NewLine_RadioButton_1.Text = "CR+LF";
            this.NewLine_RadioButton_1.UseVisualStyleBackColor = true;
            //
            //NewLine_RadioButton_0
            //
            this.NewLine_RadioButton_0.AutoSize = true;
            this.NewLine_RadioButton_0.Location = new System.Drawing.Point(7, 21);
            this.NewLine_RadioButton_0.Name = "NewLine_RadioButton_0";
            this.NewLine_RadioButton_0.Size = new System.Drawing.Size(39, 16);
            this.NewLine_RadioButton_0.TabIndex = 1;
            this.NewLine_RadioButton_0.TabStop = true;
            this.NewLine_RadioButton_0.Text = "CR";
            this.NewLine_RadioButton_0.UseVisualStyleBackColor = true;
            //
            //GroupBox3
            //
            this.GroupBox3.Controls.Add(this.StopBit_RadioButton_1);
            this.GroupBox3.Controls.Add(this.StopBit_RadioButton_0);
            this.GroupBox3.Location = new System.Drawing.Point(196, 47);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(77, 94);
            this.GroupBox3.TabIndex = 12;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "ストップビット";
            //
            //StopBit_RadioButton_1
            //
            this.StopBit_RadioButton_1.AutoSize = true;
            this.StopBit_RadioButton_1.Location = new System.Drawing.Point(7, 46);
            this.StopBit_RadioButton_1.Name = "StopBit_RadioButton_1";
            this.StopBit_RadioButton_1.Size = new System.Drawing.Size(52, 16);
            this.StopBit_RadioButton_1.TabIndex = 2;
            this.StopBit_RadioButton_1.TabStop = true;
            this.StopBit_RadioButton_1.Text = "2ビット";
            this.StopBit_RadioButton_1.UseVisualStyleBackColor = true;
            //
            //StopBit_RadioButton_0
            //
            this.StopBit_RadioButton_0.AutoSize = true;
            this.StopBit_RadioButton_0.Location = new System.Drawing.Point(7, 21);
            this.StopBit_RadioButton_0.Name = "StopBit_RadioButton_0";
            this.StopBit_RadioButton_0.Size = new System.Drawing.Size(52, 16);
            this.StopBit_RadioButton_0.TabIndex = 1;
            this.StopBit_RadioButton_0.TabStop = true;
            this.StopBit_RadioButton_0.Text = "1ビット";
            this.StopBit_RadioButton_0.UseVisualStyleBackColor = true;
            //
            //GroupBox2
            //
            this.GroupBox2.Controls.Add(this.DataLength_RadioButton_1);
            this.GroupBox2.Controls.Add(this.DataLength_RadioButton_0);
            this.GroupBox2.Location = new System.Drawing.Point(105, 47);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(77, 94);
            this.GroupBox2.TabIndex = 11;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "データ長";
            //
            //DataLength_RadioButton_1
            //
            this.DataLength_RadioButton_1.AutoSize = true;
            this.DataLength_RadioButton_1.Location = new System.Drawing.Point(7, 46);
            this.DataLength_RadioButton_1.Name = "DataLength_RadioButton_1";
            this.DataLength_RadioButton_1.Size = new System.Drawing.Size(52, 16);
            this.DataLength_RadioButton_1.TabIndex = 2;
            this.DataLength_RadioButton_1.TabStop = true;
            this.DataLength_RadioButton_1.Text = "8ビット";
            this.DataLength_RadioButton_1.UseVisualStyleBackColor = true;
            //
            //DataLength_RadioButton_0
            //
            this.DataLength_RadioButton_0.AutoSize = true;
            this.DataLength_RadioButton_0.Location = new System.Drawing.Point(7, 21);
            this.DataLength_RadioButton_0.Name = "DataLength_RadioButton_0";
            this.DataLength_RadioButton_0.Size = new System.Drawing.Size(52, 16);
            this.DataLength_RadioButton_0.TabIndex = 1;
            this.DataLength_RadioButton_0.TabStop = true;
            this.DataLength_RadioButton_0.Text = "7ビット";
            this.DataLength_RadioButton_0.UseVisualStyleBackColor = true;
            //
            //GroupBox1
            //
            this.GroupBox1.Controls.Add(this.Parity_RadioButton_2);
            this.GroupBox1.Controls.Add(this.Parity_RadioButton_1);
            this.GroupBox1.Controls.Add(this.Parity_RadioButton_0);
            this.GroupBox1.Location = new System.Drawing.Point(14, 47);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(77, 94);
            this.GroupBox1.TabIndex = 10;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "パリティ";
            //
            //Parity_RadioButton_2
            //
            this.Parity_RadioButton_2.AutoSize = true;
            this.Parity_RadioButton_2.Location = new System.Drawing.Point(7, 71);
            this.Parity_RadioButton_2.Name = "Parity_RadioButton_2";
            this.Parity_RadioButton_2.Size = new System.Drawing.Size(47, 16);
            this.Parity_RadioButton_2.TabIndex = 2;
            this.Parity_RadioButton_2.TabStop = true;
            this.Parity_RadioButton_2.Text = "奇数";
            this.Parity_RadioButton_2.UseVisualStyleBackColor = true;
            //
            //Parity_RadioButton_1
            //
            this.Parity_RadioButton_1.AutoSize = true;
            this.Parity_RadioButton_1.Location = new System.Drawing.Point(7, 46);
            this.Parity_RadioButton_1.Name = "Parity_RadioButton_1";
            this.Parity_RadioButton_1.Size = new System.Drawing.Size(47, 16);
            this.Parity_RadioButton_1.TabIndex = 1;
            this.Parity_RadioButton_1.TabStop = true;
            this.Parity_RadioButton_1.Text = "偶数";
            this.Parity_RadioButton_1.UseVisualStyleBackColor = true;
            //
            //Parity_RadioButton_0
            //
            this.Parity_RadioButton_0.AutoSize = true;
            this.Parity_RadioButton_0.Location = new System.Drawing.Point(7, 21);
            this.Parity_RadioButton_0.Name = "Parity_RadioButton_0";
            this.Parity_RadioButton_0.Size = new System.Drawing.Size(42, 16);
            this.Parity_RadioButton_0.TabIndex = 0;
            this.Parity_RadioButton_0.TabStop = true;
            this.Parity_RadioButton_0.Text = "なし";
            this.Parity_RadioButton_0.UseVisualStyleBackColor = true;
            //
            //CancelBtn
            //
            this.CancelBtn.Location = new System.Drawing.Point(287, 152);
            this.CancelBtn.Name = "CancelBtn";
            this.CancelBtn.Size = new System.Drawing.Size(75, 23);
            this.CancelBtn.TabIndex = 8;
            this.CancelBtn.Text = "キャンセル";
            this.CancelBtn.UseVisualStyleBackColor = true;
            //
            //OKButton
            //
            this.OKButton.Location = new System.Drawing.Point(200, 152);
            this.OKButton.Name = "OKButton";
            this.OKButton.Size = new System.Drawing.Size(75, 23);
            this.OKButton.TabIndex = 7;
            this.OKButton.Text = "OK";
            this.OKButton.UseVisualStyleBackColor = true;
            //
            //BaudCombo
            //
            this.BaudCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.BaudCombo.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)128);
            this.BaudCombo.FormattingEnabled = true;
            this.BaudCombo.Items.AddRange(new object[] { "300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "38400" });
            this.BaudCombo.Location = new System.Drawing.Point(77, 13);
            this.BaudCombo.MaxDropDownItems = 9;
            this.BaudCombo.Name = "BaudCombo";
            this.BaudCombo.Size = new System.Drawing.Size(87, 20);
            this.BaudCombo.TabIndex = 9;
            //
            //OptionDialog
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(379, 187);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.GroupBox4);
            this.Controls.Add(this.GroupBox3);
            this.Controls.Add(this.GroupBox2);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.CancelBtn);
            this.Controls.Add(this.OKButton);
            this.Controls.Add(this.BaudCombo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "OptionDialog";
            this.ShowInTaskbar = false;
            this.Text = "シリアル設定";
            this.Shown += OptionDialog_Shown;
            this.GroupBox4.ResumeLayout(false);
            this.GroupBox4.PerformLayout();
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox3.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.CancelBtn.Click += CancelBtn_Click;
            this.OKButton.Click += OKButton_Click;
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
