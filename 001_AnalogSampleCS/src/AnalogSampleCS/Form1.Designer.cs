using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Galvivik.IO;

namespace AnalogSampleCS
{
	public partial class Form1 : System.Windows.Forms.Form
	{

		[global::System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private System.ComponentModel.IContainer components = null;

		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			GroupBox5 = new System.Windows.Forms.GroupBox();
			prgrAD3 = new System.Windows.Forms.ProgressBar();
			prgrAD2 = new System.Windows.Forms.ProgressBar();
			prgrAD1 = new System.Windows.Forms.ProgressBar();
			prgrAD0 = new System.Windows.Forms.ProgressBar();
			textAD3 = new System.Windows.Forms.TextBox();
			textAD1 = new System.Windows.Forms.TextBox();
			textAD2 = new System.Windows.Forms.TextBox();
			textAD0 = new System.Windows.Forms.TextBox();
			Label11 = new System.Windows.Forms.Label();
			Label15 = new System.Windows.Forms.Label();
			Label14 = new System.Windows.Forms.Label();
			Label13 = new System.Windows.Forms.Label();
			Label12 = new System.Windows.Forms.Label();
			Label8 = new System.Windows.Forms.Label();
			Label9 = new System.Windows.Forms.Label();
			Label10 = new System.Windows.Forms.Label();
			GroupBox4 = new System.Windows.Forms.GroupBox();
			textDA1 = new System.Windows.Forms.TextBox();
			textDA0 = new System.Windows.Forms.TextBox();
			trackDA0 = new System.Windows.Forms.TrackBar();
			Label5 = new System.Windows.Forms.Label();
			Label7 = new System.Windows.Forms.Label();
			Label6 = new System.Windows.Forms.Label();
			Label4 = new System.Windows.Forms.Label();
			trackDA1 = new System.Windows.Forms.TrackBar();
			GroupBox3 = new System.Windows.Forms.GroupBox();
			GroupBox1 = new System.Windows.Forms.GroupBox();
			Label1 = new System.Windows.Forms.Label();
			textNumber = new System.Windows.Forms.TextBox();
			Label2 = new System.Windows.Forms.Label();
			Connect = new System.Windows.Forms.Button();
			Disconnect = new System.Windows.Forms.Button();
			GroupBox2 = new System.Windows.Forms.GroupBox();
			textAddress = new System.Windows.Forms.TextBox();
			Label3 = new System.Windows.Forms.Label();
			AddressConnect = new System.Windows.Forms.Button();
			timer1 = new System.Windows.Forms.Timer(components);
			var CloseBtn = new System.Windows.Forms.Button();
			CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
			GroupBox5.SuspendLayout();
			GroupBox4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)trackDA0).BeginInit();
			((System.ComponentModel.ISupportInitialize)trackDA1).BeginInit();
			GroupBox3.SuspendLayout();
			GroupBox1.SuspendLayout();
			GroupBox2.SuspendLayout();
			SuspendLayout();
			//
			//CloseBtn
			//
			CloseBtn.Location = new System.Drawing.Point(483, 12);
			CloseBtn.Name = "CloseBtn";
			CloseBtn.Size = new System.Drawing.Size(75, 23);
			CloseBtn.TabIndex = 259;
			CloseBtn.Text = "終了";
			CloseBtn.UseVisualStyleBackColor = true;
			//
			//GroupBox5
			//
			GroupBox5.Controls.Add(prgrAD3);
			GroupBox5.Controls.Add(prgrAD2);
			GroupBox5.Controls.Add(prgrAD1);
			GroupBox5.Controls.Add(prgrAD0);
			GroupBox5.Controls.Add(textAD3);
			GroupBox5.Controls.Add(textAD1);
			GroupBox5.Controls.Add(textAD2);
			GroupBox5.Controls.Add(textAD0);
			GroupBox5.Controls.Add(Label11);
			GroupBox5.Controls.Add(Label15);
			GroupBox5.Controls.Add(Label14);
			GroupBox5.Controls.Add(Label13);
			GroupBox5.Controls.Add(Label12);
			GroupBox5.Controls.Add(Label8);
			GroupBox5.Controls.Add(Label9);
			GroupBox5.Controls.Add(Label10);
			GroupBox5.Location = new System.Drawing.Point(12, 223);
			GroupBox5.Name = "GroupBox5";
			GroupBox5.Size = new System.Drawing.Size(546, 77);
			GroupBox5.TabIndex = 257;
			GroupBox5.TabStop = false;
			GroupBox5.Text = "アナログ入力";
			//
			//prgrAD3
			//
			prgrAD3.Location = new System.Drawing.Point(311, 47);
			prgrAD3.Maximum = 1023;
			prgrAD3.Name = "prgrAD3";
			prgrAD3.Size = new System.Drawing.Size(151, 19);
			prgrAD3.Step = 1;
			prgrAD3.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
			prgrAD3.TabIndex = 16;
			//
			//prgrAD2
			//
			prgrAD2.Location = new System.Drawing.Point(41, 47);
			prgrAD2.Maximum = 1023;
			prgrAD2.Name = "prgrAD2";
			prgrAD2.Size = new System.Drawing.Size(151, 19);
			prgrAD2.Step = 1;
			prgrAD2.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
			prgrAD2.TabIndex = 16;
			//
			//prgrAD1
			//
			prgrAD1.Location = new System.Drawing.Point(311, 22);
			prgrAD1.Maximum = 1023;
			prgrAD1.Name = "prgrAD1";
			prgrAD1.Size = new System.Drawing.Size(151, 19);
			prgrAD1.Step = 1;
			prgrAD1.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
			prgrAD1.TabIndex = 16;
			//
			//prgrAD0
			//
			prgrAD0.Location = new System.Drawing.Point(41, 22);
			prgrAD0.Maximum = 1023;
			prgrAD0.Name = "prgrAD0";
			prgrAD0.Size = new System.Drawing.Size(151, 19);
			prgrAD0.Step = 1;
			prgrAD0.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
			prgrAD0.TabIndex = 16;
			//
			//textAD3
			//
			textAD3.BackColor = System.Drawing.SystemColors.Window;
			textAD3.Location = new System.Drawing.Point(468, 47);
			textAD3.Name = "textAD3";
			textAD3.ReadOnly = true;
			textAD3.Size = new System.Drawing.Size(51, 19);
			textAD3.TabIndex = 15;
			textAD3.TabStop = false;
			textAD3.Text = "0.00";
			textAD3.TextAlign = HorizontalAlignment.Right;
			//
			//textAD1
			//
			textAD1.BackColor = System.Drawing.SystemColors.Window;
			textAD1.Location = new System.Drawing.Point(468, 22);
			textAD1.Name = "textAD1";
			textAD1.ReadOnly = true;
			textAD1.Size = new System.Drawing.Size(51, 19);
			textAD1.TabIndex = 15;
			textAD1.TabStop = false;
			textAD1.Text = "0.00";
			textAD1.TextAlign = HorizontalAlignment.Right;
			//
			//textAD2
			//
			textAD2.BackColor = System.Drawing.SystemColors.Window;
			textAD2.Location = new System.Drawing.Point(198, 47);
			textAD2.Name = "textAD2";
			textAD2.ReadOnly = true;
			textAD2.Size = new System.Drawing.Size(51, 19);
			textAD2.TabIndex = 15;
			textAD2.TabStop = false;
			textAD2.Text = "0.00";
			textAD2.TextAlign = HorizontalAlignment.Right;
			//
			//textAD0
			//
			textAD0.BackColor = System.Drawing.SystemColors.Window;
			textAD0.Location = new System.Drawing.Point(198, 22);
			textAD0.Name = "textAD0";
			textAD0.ReadOnly = true;
			textAD0.Size = new System.Drawing.Size(51, 19);
			textAD0.TabIndex = 15;
			textAD0.TabStop = false;
			textAD0.Text = "0.00";
			textAD0.TextAlign = HorizontalAlignment.Right;
			//
			//Label11
			//
			Label11.AutoSize = true;
			Label11.Location = new System.Drawing.Point(525, 50);
			Label11.Name = "Label11";
			Label11.Size = new System.Drawing.Size(17, 12);
			Label11.TabIndex = 13;
			Label11.Text = "℃";
			//
			//Label15
			//
			Label15.AutoSize = true;
			Label15.Location = new System.Drawing.Point(278, 50);
			Label15.Name = "Label15";
			Label15.Size = new System.Drawing.Size(27, 12);
			Label15.TabIndex = 13;
			Label15.Text = "AD3";
			//
			//Label14
			//
			Label14.AutoSize = true;
			Label14.Location = new System.Drawing.Point(8, 50);
			Label14.Name = "Label14";
			Label14.Size = new System.Drawing.Size(27, 12);
			Label14.TabIndex = 13;
			Label14.Text = "AD2";
			//
			//Label13
			//
			Label13.AutoSize = true;
			Label13.Location = new System.Drawing.Point(278, 25);
			Label13.Name = "Label13";
			Label13.Size = new System.Drawing.Size(27, 12);
			Label13.TabIndex = 13;
			Label13.Text = "AD1";
			//
			//Label12
			//
			Label12.AutoSize = true;
			Label12.Location = new System.Drawing.Point(8, 25);
			Label12.Name = "Label12";
			Label12.Size = new System.Drawing.Size(27, 12);
			Label12.TabIndex = 13;
			Label12.Text = "AD0";
			//
			//Label8
			//
			Label8.AutoSize = true;
			Label8.Location = new System.Drawing.Point(255, 50);
			Label8.Name = "Label8";
			Label8.Size = new System.Drawing.Size(14, 12);
			Label8.TabIndex = 13;
			Label8.Text = "lx";
			//
			//Label9
			//
			Label9.AutoSize = true;
			Label9.Location = new System.Drawing.Point(525, 25);
			Label9.Name = "Label9";
			Label9.Size = new System.Drawing.Size(13, 12);
			Label9.TabIndex = 13;
			Label9.Text = "V";
			//
			//Label10
			//
			Label10.AutoSize = true;
			Label10.Location = new System.Drawing.Point(255, 25);
			Label10.Name = "Label10";
			Label10.Size = new System.Drawing.Size(13, 12);
			Label10.TabIndex = 13;
			Label10.Text = "V";
			//
			//GroupBox4
			//
			GroupBox4.Controls.Add(textDA1);
			GroupBox4.Controls.Add(textDA0);
			GroupBox4.Controls.Add(trackDA0);
			GroupBox4.Controls.Add(Label5);
			GroupBox4.Controls.Add(Label7);
			GroupBox4.Controls.Add(Label6);
			GroupBox4.Controls.Add(Label4);
			GroupBox4.Controls.Add(trackDA1);
			GroupBox4.Location = new System.Drawing.Point(12, 158);
			GroupBox4.Name = "GroupBox4";
			GroupBox4.Size = new System.Drawing.Size(546, 48);
			GroupBox4.TabIndex = 258;
			GroupBox4.TabStop = false;
			GroupBox4.Text = "アナログ出力";
			//
			//textDA1
			//
			textDA1.BackColor = System.Drawing.SystemColors.Window;
			textDA1.Location = new System.Drawing.Point(487, 18);
			textDA1.Name = "textDA1";
			textDA1.ReadOnly = true;
			textDA1.Size = new System.Drawing.Size(32, 19);
			textDA1.TabIndex = 15;
			textDA1.TabStop = false;
			textDA1.Text = "0.00";
			textDA1.TextAlign = HorizontalAlignment.Right;
			//
			//textDA0
			//
			textDA0.BackColor = System.Drawing.SystemColors.Window;
			textDA0.Location = new System.Drawing.Point(217, 18);
			textDA0.Name = "textDA0";
			textDA0.ReadOnly = true;
			textDA0.Size = new System.Drawing.Size(32, 19);
			textDA0.TabIndex = 15;
			textDA0.TabStop = false;
			textDA0.Text = "0.00";
			textDA0.TextAlign = HorizontalAlignment.Right;
			//
			//trackDA0
			//
			trackDA0.AutoSize = false;
			trackDA0.Location = new System.Drawing.Point(41, 21);
			trackDA0.Maximum = 255;
			trackDA0.Name = "trackDA0";
			trackDA0.Size = new System.Drawing.Size(170, 19);
			trackDA0.TabIndex = 12;
			trackDA0.TickStyle = System.Windows.Forms.TickStyle.None;
			//
			//Label5
			//
			Label5.AutoSize = true;
			Label5.Location = new System.Drawing.Point(278, 21);
			Label5.Name = "Label5";
			Label5.Size = new System.Drawing.Size(27, 12);
			Label5.TabIndex = 13;
			Label5.Text = "DA1";
			//
			//Label7
			//
			Label7.AutoSize = true;
			Label7.Location = new System.Drawing.Point(527, 21);
			Label7.Name = "Label7";
			Label7.Size = new System.Drawing.Size(13, 12);
			Label7.TabIndex = 13;
			Label7.Text = "V";
			//
			//Label6
			//
			Label6.AutoSize = true;
			Label6.Location = new System.Drawing.Point(255, 21);
			Label6.Name = "Label6";
			Label6.Size = new System.Drawing.Size(13, 12);
			Label6.TabIndex = 13;
			Label6.Text = "V";
			//
			//Label4
			//
			Label4.AutoSize = true;
			Label4.Location = new System.Drawing.Point(8, 21);
			Label4.Name = "Label4";
			Label4.Size = new System.Drawing.Size(27, 12);
			Label4.TabIndex = 13;
			Label4.Text = "DA0";
			//
			//trackDA1
			//
			trackDA1.AutoSize = false;
			trackDA1.Location = new System.Drawing.Point(311, 21);
			trackDA1.Maximum = 255;
			trackDA1.Name = "trackDA1";
			trackDA1.Size = new System.Drawing.Size(170, 19);
			trackDA1.TabIndex = 12;
			trackDA1.TickStyle = System.Windows.Forms.TickStyle.None;
			//
			//GroupBox3
			//
			GroupBox3.Controls.Add(GroupBox1);
			GroupBox3.Controls.Add(Disconnect);
			GroupBox3.Controls.Add(GroupBox2);
			GroupBox3.Location = new System.Drawing.Point(12, 12);
			GroupBox3.Name = "GroupBox3";
			GroupBox3.Size = new System.Drawing.Size(393, 131);
			GroupBox3.TabIndex = 256;
			GroupBox3.TabStop = false;
			GroupBox3.Text = "装置への接続と切断";
			//
			//GroupBox1
			//
			GroupBox1.Controls.Add(Label1);
			GroupBox1.Controls.Add(textNumber);
			GroupBox1.Controls.Add(Label2);
			GroupBox1.Controls.Add(Connect);
			GroupBox1.Location = new System.Drawing.Point(6, 18);
			GroupBox1.Name = "GroupBox1";
			GroupBox1.Size = new System.Drawing.Size(320, 50);
			GroupBox1.TabIndex = 3;
			GroupBox1.TabStop = false;
			GroupBox1.Text = "装置番号(Number)を指定して接続";
			//
			//Label1
			//
			Label1.AutoSize = true;
			Label1.Location = new System.Drawing.Point(15, 25);
			Label1.Name = "Label1";
			Label1.Size = new System.Drawing.Size(53, 12);
			Label1.TabIndex = 1;
			Label1.Text = "装置番号";
			//
			//textNumber
			//
			textNumber.Location = new System.Drawing.Point(74, 22);
			textNumber.MaxLength = 5;
			textNumber.Name = "textNumber";
			textNumber.Size = new System.Drawing.Size(37, 19);
			textNumber.TabIndex = 0;
			textNumber.Text = "0";
			textNumber.TextAlign = HorizontalAlignment.Right;
			//
			//Label2
			//
			Label2.AutoSize = true;
			Label2.Location = new System.Drawing.Point(117, 25);
			Label2.Name = "Label2";
			Label2.Size = new System.Drawing.Size(135, 12);
			Label2.TabIndex = 1;
			Label2.Text = "(指定が無い場合0とします)";
			//
			//Connect
			//
			Connect.Location = new System.Drawing.Point(256, 20);
			Connect.Name = "Connect";
			Connect.Size = new System.Drawing.Size(54, 23);
			Connect.TabIndex = 2;
			Connect.Text = "接続";
			Connect.UseVisualStyleBackColor = true;
			Connect.Click += new System.EventHandler(this.Connect_Click);
			//
			//Disconnect
			//
			Disconnect.Enabled = false;
			Disconnect.Location = new System.Drawing.Point(332, 90);
			Disconnect.Name = "Disconnect";
			Disconnect.Size = new System.Drawing.Size(54, 23);
			Disconnect.TabIndex = 2;
			Disconnect.Text = "切断";
			Disconnect.UseVisualStyleBackColor = true;
			Disconnect.Click += new System.EventHandler(this.Disconnect_Click);
			//
			//GroupBox2
			//
			GroupBox2.Controls.Add(textAddress);
			GroupBox2.Controls.Add(Label3);
			GroupBox2.Controls.Add(AddressConnect);
			GroupBox2.Location = new System.Drawing.Point(6, 74);
			GroupBox2.Name = "GroupBox2";
			GroupBox2.Size = new System.Drawing.Size(320, 50);
			GroupBox2.TabIndex = 4;
			GroupBox2.TabStop = false;
			GroupBox2.Text = "アドレスまたはUSBシリアルを指定して接続";
			//
			//textAddress
			//
			textAddress.Location = new System.Drawing.Point(74, 18);
			textAddress.MaxLength = 255;
			textAddress.Name = "textAddress";
			textAddress.Size = new System.Drawing.Size(176, 19);
			textAddress.TabIndex = 0;
			//
			//Label3
			//
			Label3.AutoSize = true;
			Label3.Location = new System.Drawing.Point(6, 21);
			Label3.Name = "Label3";
			Label3.Size = new System.Drawing.Size(62, 12);
			Label3.TabIndex = 1;
			Label3.Text = "アドレス/SN";
			//
			//AddressConnect
			//
			AddressConnect.Location = new System.Drawing.Point(256, 16);
			AddressConnect.Name = "AddressConnect";
			AddressConnect.Size = new System.Drawing.Size(54, 23);
			AddressConnect.TabIndex = 2;
			AddressConnect.Text = "接続";
			AddressConnect.UseVisualStyleBackColor = true;
			AddressConnect.Click += new System.EventHandler(this.AddressConnect_Click);
			//
			//timer1
			//
			timer1.Enabled = true;
			timer1.Tick += new System.EventHandler(this.timer1_Tick);
			//
			//Form1
			//
			AutoScaleDimensions = new System.Drawing.SizeF(6f, 12f);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			ClientSize = new System.Drawing.Size(574, 314);
			Controls.Add(GroupBox5);
			Controls.Add(GroupBox4);
			Controls.Add(CloseBtn);
			Controls.Add(GroupBox3);
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			MaximizeBox = false;
			Name = "Form1";
			Text = "AnalogSample";
			FormClosing += new FormClosingEventHandler(this.Form1_FormClosing);
			GroupBox5.ResumeLayout(false);
			GroupBox5.PerformLayout();
			GroupBox4.ResumeLayout(false);
			GroupBox4.PerformLayout();
			((System.ComponentModel.ISupportInitialize)trackDA0).EndInit();
			((System.ComponentModel.ISupportInitialize)trackDA1).EndInit();
			GroupBox3.ResumeLayout(false);
			GroupBox1.ResumeLayout(false);
			GroupBox1.PerformLayout();
			GroupBox2.ResumeLayout(false);
			GroupBox2.PerformLayout();
			ResumeLayout(false);

		}
		internal System.Windows.Forms.GroupBox GroupBox5;

		internal System.Windows.Forms.ProgressBar prgrAD3;
		internal System.Windows.Forms.ProgressBar prgrAD2;
		internal System.Windows.Forms.ProgressBar prgrAD1;
		internal System.Windows.Forms.ProgressBar prgrAD0;
		internal System.Windows.Forms.TextBox textAD3;
		internal System.Windows.Forms.TextBox textAD1;
		internal System.Windows.Forms.TextBox textAD2;
		internal System.Windows.Forms.TextBox textAD0;

		internal System.Windows.Forms.Label Label11;
		internal System.Windows.Forms.Label Label15;
		internal System.Windows.Forms.Label Label14;
		internal System.Windows.Forms.Label Label13;
		internal System.Windows.Forms.Label Label12;
		internal System.Windows.Forms.Label Label8;
		internal System.Windows.Forms.Label Label9;
		internal System.Windows.Forms.Label Label10;
		internal System.Windows.Forms.GroupBox GroupBox4;
		internal System.Windows.Forms.TextBox textDA1;
		internal System.Windows.Forms.TextBox textDA0;

		internal System.Windows.Forms.TrackBar trackDA0;

		internal System.Windows.Forms.Label Label5;
		internal System.Windows.Forms.Label Label7;
		internal System.Windows.Forms.Label Label6;
		internal System.Windows.Forms.Label Label4;
		internal System.Windows.Forms.TrackBar trackDA1;
		internal System.Windows.Forms.GroupBox GroupBox3;
		internal System.Windows.Forms.GroupBox GroupBox1;
		internal System.Windows.Forms.Label Label1;
		internal System.Windows.Forms.TextBox textNumber;

		internal System.Windows.Forms.Label Label2;
		internal System.Windows.Forms.Button Connect;
		internal System.Windows.Forms.Button Disconnect;
		internal System.Windows.Forms.GroupBox GroupBox2;
		internal System.Windows.Forms.TextBox textAddress;
		internal System.Windows.Forms.Label Label3;
		internal System.Windows.Forms.Button AddressConnect;
		private System.Windows.Forms.Timer timer1;
	}
}
