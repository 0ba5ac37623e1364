#pragma warning disable 1591

namespace LCDTestViewSampleCS
{
    partial class FlashMode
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
            this.btnReconnect = new System.Windows.Forms.Button();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.label6 = new System.Windows.Forms.Label();
            this.textAddress = new System.Windows.Forms.TextBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.btnAddressReconnect = new System.Windows.Forms.Button();
            this.btnEnd = new System.Windows.Forms.Button();
            this.GroupBox3.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // GroupBox3
            // 
            this.GroupBox3.Controls.Add(this.GroupBox1);
            this.GroupBox3.Controls.Add(this.GroupBox2);
            this.GroupBox3.Location = new System.Drawing.Point(12, 12);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(336, 139);
            this.GroupBox3.TabIndex = 0;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "装置への接続と切断";
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.textNumber);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Controls.Add(this.btnReconnect);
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
            // btnReconnect
            // 
            this.btnReconnect.Location = new System.Drawing.Point(256, 20);
            this.btnReconnect.Name = "btnReconnect";
            this.btnReconnect.Size = new System.Drawing.Size(54, 23);
            this.btnReconnect.TabIndex = 3;
            this.btnReconnect.Text = "再接続";
            this.btnReconnect.UseVisualStyleBackColor = true;
            this.btnReconnect.Click += new System.EventHandler(this.btnReconnect_Click);
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.label6);
            this.GroupBox2.Controls.Add(this.textAddress);
            this.GroupBox2.Controls.Add(this.Label3);
            this.GroupBox2.Controls.Add(this.btnAddressReconnect);
            this.GroupBox2.Location = new System.Drawing.Point(6, 74);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(320, 59);
            this.GroupBox2.TabIndex = 1;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "アドレスまたはUSBシリアルを指定して接続";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(6, 42);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(261, 12);
            this.label6.TabIndex = 3;
            this.label6.Text = "LANデバイスでは指定アドレスをデバイスに割り当てます";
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
            // btnAddressReconnect
            // 
            this.btnAddressReconnect.Location = new System.Drawing.Point(256, 16);
            this.btnAddressReconnect.Name = "btnAddressReconnect";
            this.btnAddressReconnect.Size = new System.Drawing.Size(54, 23);
            this.btnAddressReconnect.TabIndex = 2;
            this.btnAddressReconnect.Text = "再接続";
            this.btnAddressReconnect.UseVisualStyleBackColor = true;
            this.btnAddressReconnect.Click += new System.EventHandler(this.btnAddressReconnect_Click);
            // 
            // btnEnd
            // 
            this.btnEnd.Enabled = false;
            this.btnEnd.Location = new System.Drawing.Point(354, 12);
            this.btnEnd.Name = "btnEnd";
            this.btnEnd.Size = new System.Drawing.Size(54, 23);
            this.btnEnd.TabIndex = 1;
            this.btnEnd.Text = "終了";
            this.btnEnd.UseVisualStyleBackColor = true;
            this.btnEnd.Click += new System.EventHandler(this.btnEnd_Click);
            // 
            // FlashMode
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(415, 158);
            this.Controls.Add(this.GroupBox3);
            this.Controls.Add(this.btnEnd);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "FlashMode";
            this.Text = "フラッシュモードデバイスへ再接続";
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        internal System.Windows.Forms.GroupBox GroupBox3;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.TextBox textNumber;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Button btnReconnect;
        internal System.Windows.Forms.GroupBox GroupBox2;
        private System.Windows.Forms.Label label6;
        internal System.Windows.Forms.TextBox textAddress;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Button btnAddressReconnect;
        internal System.Windows.Forms.Button btnEnd;
    }
}
