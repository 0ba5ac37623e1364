#pragma warning disable 1591

namespace LCDTestViewSampleCS
{
    partial class Form1
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.textNumber = new System.Windows.Forms.TextBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.btnConnect = new System.Windows.Forms.Button();
            this.btnDisconnect = new System.Windows.Forms.Button();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.textAddress = new System.Windows.Forms.TextBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.btnAddressConnect = new System.Windows.Forms.Button();
            System.Windows.Forms.Button btnEnd = new System.Windows.Forms.Button();
            this.GroupSelEB = new System.Windows.Forms.GroupBox();
            this.comboArea = new System.Windows.Forms.ComboBox();
            this.comboEB = new System.Windows.Forms.ComboBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.txtFileName = new System.Windows.Forms.TextBox();
            this.btnReference = new System.Windows.Forms.Button();
            this.btnTestView = new System.Windows.Forms.Button();
            this.btnWrite = new System.Windows.Forms.Button();
            this.btnErase = new System.Windows.Forms.Button();
            this.GroupBox3.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.GroupSelEB.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnEnd
            // 
            btnEnd.Location = new System.Drawing.Point(411, 12);
            btnEnd.Name = "btnEnd";
            btnEnd.Size = new System.Drawing.Size(54, 23);
            btnEnd.TabIndex = 8;
            btnEnd.Text = "終了";
            btnEnd.UseVisualStyleBackColor = true;
            btnEnd.Click += new System.EventHandler(this.btnEnd_Click);
            // 
            // GroupBox3
            // 
            this.GroupBox3.Controls.Add(this.GroupBox1);
            this.GroupBox3.Controls.Add(this.btnDisconnect);
            this.GroupBox3.Controls.Add(this.GroupBox2);
            this.GroupBox3.Location = new System.Drawing.Point(12, 12);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(393, 132);
            this.GroupBox3.TabIndex = 0;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "装置への接続と切断";
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.textNumber);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Controls.Add(this.btnConnect);
            this.GroupBox1.Location = new System.Drawing.Point(6, 18);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(320, 50);
            this.GroupBox1.TabIndex = 0;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "装置番号(Number)を指定して接続";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(15, 25);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(53, 12);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "装置番号";
            // 
            // textNumber
            // 
            this.textNumber.Location = new System.Drawing.Point(74, 22);
            this.textNumber.MaxLength = 5;
            this.textNumber.Name = "textNumber";
            this.textNumber.Size = new System.Drawing.Size(37, 19);
            this.textNumber.TabIndex = 1;
            this.textNumber.Text = "0";
            this.textNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(117, 25);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(135, 12);
            this.Label2.TabIndex = 2;
            this.Label2.Text = "(指定が無い場合0とします)";
            // 
            // btnConnect
            // 
            this.btnConnect.Location = new System.Drawing.Point(256, 20);
            this.btnConnect.Name = "btnConnect";
            this.btnConnect.Size = new System.Drawing.Size(54, 23);
            this.btnConnect.TabIndex = 3;
            this.btnConnect.Text = "接続";
            this.btnConnect.UseVisualStyleBackColor = true;
            this.btnConnect.Click += new System.EventHandler(this.Connect_Click);
            // 
            // btnDisconnect
            // 
            this.btnDisconnect.Enabled = false;
            this.btnDisconnect.Location = new System.Drawing.Point(332, 90);
            this.btnDisconnect.Name = "btnDisconnect";
            this.btnDisconnect.Size = new System.Drawing.Size(54, 23);
            this.btnDisconnect.TabIndex = 2;
            this.btnDisconnect.Text = "切断";
            this.btnDisconnect.UseVisualStyleBackColor = true;
            this.btnDisconnect.Click += new System.EventHandler(this.Disconnect_Click);
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.textAddress);
            this.GroupBox2.Controls.Add(this.Label3);
            this.GroupBox2.Controls.Add(this.btnAddressConnect);
            this.GroupBox2.Location = new System.Drawing.Point(6, 74);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(320, 49);
            this.GroupBox2.TabIndex = 1;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "アドレスまたはUSBシリアルを指定して接続";
            // 
            // textAddress
            // 
            this.textAddress.Location = new System.Drawing.Point(74, 18);
            this.textAddress.MaxLength = 255;
            this.textAddress.Name = "textAddress";
            this.textAddress.Size = new System.Drawing.Size(176, 19);
            this.textAddress.TabIndex = 1;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(6, 21);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(62, 12);
            this.Label3.TabIndex = 0;
            this.Label3.Text = "アドレス/SN";
            // 
            // btnAddressConnect
            // 
            this.btnAddressConnect.Location = new System.Drawing.Point(256, 16);
            this.btnAddressConnect.Name = "btnAddressConnect";
            this.btnAddressConnect.Size = new System.Drawing.Size(54, 23);
            this.btnAddressConnect.TabIndex = 2;
            this.btnAddressConnect.Text = "接続";
            this.btnAddressConnect.UseVisualStyleBackColor = true;
            this.btnAddressConnect.Click += new System.EventHandler(this.AddressConnect_Click);
            // 
            // GroupSelEB
            // 
            this.GroupSelEB.Controls.Add(this.comboArea);
            this.GroupSelEB.Controls.Add(this.comboEB);
            this.GroupSelEB.Controls.Add(this.Label5);
            this.GroupSelEB.Location = new System.Drawing.Point(12, 150);
            this.GroupSelEB.Name = "GroupSelEB";
            this.GroupSelEB.Size = new System.Drawing.Size(237, 64);
            this.GroupSelEB.TabIndex = 1;
            this.GroupSelEB.TabStop = false;
            this.GroupSelEB.Text = "編集ブロック";
            // 
            // comboArea
            // 
            this.comboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboArea.FormattingEnabled = true;
            this.comboArea.Location = new System.Drawing.Point(68, 33);
            this.comboArea.Name = "comboArea";
            this.comboArea.Size = new System.Drawing.Size(83, 20);
            this.comboArea.TabIndex = 2;
            // 
            // comboEB
            // 
            this.comboEB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboEB.FormattingEnabled = true;
            this.comboEB.Location = new System.Drawing.Point(6, 33);
            this.comboEB.Name = "comboEB";
            this.comboEB.Size = new System.Drawing.Size(56, 20);
            this.comboEB.TabIndex = 1;
            this.comboEB.SelectedIndexChanged += new System.EventHandler(this.comboEB_SelectedIndexChanged);
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(6, 18);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(217, 12);
            this.Label5.TabIndex = 0;
            this.Label5.Text = "編集するフラッシュメモリのブロックを選択します";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(12, 227);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(51, 12);
            this.label4.TabIndex = 5;
            this.label4.Text = "ファイル名";
            // 
            // txtFileName
            // 
            this.txtFileName.Location = new System.Drawing.Point(69, 224);
            this.txtFileName.Name = "txtFileName";
            this.txtFileName.ReadOnly = true;
            this.txtFileName.Size = new System.Drawing.Size(336, 19);
            this.txtFileName.TabIndex = 6;
            // 
            // btnReference
            // 
            this.btnReference.Enabled = false;
            this.btnReference.Location = new System.Drawing.Point(411, 220);
            this.btnReference.Name = "btnReference";
            this.btnReference.Size = new System.Drawing.Size(54, 23);
            this.btnReference.TabIndex = 7;
            this.btnReference.Text = "参照";
            this.btnReference.UseVisualStyleBackColor = true;
            this.btnReference.Click += new System.EventHandler(this.btnReference_Click);
            // 
            // btnTestView
            // 
            this.btnTestView.Enabled = false;
            this.btnTestView.Location = new System.Drawing.Point(311, 163);
            this.btnTestView.Name = "btnTestView";
            this.btnTestView.Size = new System.Drawing.Size(154, 23);
            this.btnTestView.TabIndex = 2;
            this.btnTestView.Text = "画像データのテスト表示";
            this.btnTestView.UseVisualStyleBackColor = true;
            this.btnTestView.Click += new System.EventHandler(this.btnTestView_Click);
            // 
            // btnWrite
            // 
            this.btnWrite.Enabled = false;
            this.btnWrite.Location = new System.Drawing.Point(311, 192);
            this.btnWrite.Name = "btnWrite";
            this.btnWrite.Size = new System.Drawing.Size(71, 23);
            this.btnWrite.TabIndex = 3;
            this.btnWrite.Text = "書込み";
            this.btnWrite.UseVisualStyleBackColor = true;
            this.btnWrite.Click += new System.EventHandler(this.btnWrite_Click);
            // 
            // btnErase
            // 
            this.btnErase.Enabled = false;
            this.btnErase.Location = new System.Drawing.Point(411, 191);
            this.btnErase.Name = "btnErase";
            this.btnErase.Size = new System.Drawing.Size(54, 23);
            this.btnErase.TabIndex = 4;
            this.btnErase.Text = "消去";
            this.btnErase.UseVisualStyleBackColor = true;
            this.btnErase.Click += new System.EventHandler(this.btnErase_Click);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(475, 252);
            this.Controls.Add(this.txtFileName);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.GroupSelEB);
            this.Controls.Add(this.btnReference);
            this.Controls.Add(this.btnErase);
            this.Controls.Add(this.btnWrite);
            this.Controls.Add(this.btnTestView);
            this.Controls.Add(btnEnd);
            this.Controls.Add(this.GroupBox3);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.Text = "LCDTestViewSample";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.GroupSelEB.ResumeLayout(false);
            this.GroupSelEB.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.GroupBox GroupBox3;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.TextBox textNumber;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Button btnConnect;
        internal System.Windows.Forms.Button btnDisconnect;
        internal System.Windows.Forms.GroupBox GroupBox2;
        internal System.Windows.Forms.TextBox textAddress;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Button btnAddressConnect;
        internal System.Windows.Forms.GroupBox GroupSelEB;
        internal System.Windows.Forms.Label Label5;
        private System.Windows.Forms.ComboBox comboEB;
        private System.Windows.Forms.ComboBox comboArea;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.TextBox txtFileName;
        internal System.Windows.Forms.Button btnReference;
        internal System.Windows.Forms.Button btnTestView;
        internal System.Windows.Forms.Button btnWrite;
        internal System.Windows.Forms.Button btnErase;
    }
}

#pragma warning restore 1591
