/*
 * Connects to a TWB device by number or by address, sets up two hardware timers and four software
 * pulse counters, and shows their counts by polling on a UI timer. Connect_Click or
 * AddressConnect_Click opens m_hDev and then calls Initialize. Initialize either configures every
 * counter, when the device's user-status byte reads zero, or sets the mode radio buttons from that
 * byte. The mode handlers reprogram one counter group and write its bits back into the status
 * byte, with m_bCntMode kept as the local copy. A zero m_hDev means disconnected, and the checked
 * device errors end in Disconnect_Click before a message is shown.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using Galvivik.IO;

namespace PulseCountSampleCS
{
	public class Form1:System.Windows.Forms.Form
	{
		/// <summary>
		/// Each counter group owns two bits in the device's user-status byte, one for single-phase
		/// and one for two-phase. Its mask covers both bits, so a mode change can clear the old
		/// bit: T2 uses 0x03, PC01 uses 0x0C and PC23 uses 0x30.
		/// </summary>
		private const byte T2_1PHASE = 0x01;
		private const byte T2_2PHASE = 0x02;
		private const byte T2_MASK = (T2_1PHASE | T2_2PHASE);
		private const byte PC01_1PHASE = 0x04;
		private const byte PC01_2PHASE = 0x08;
		private const byte PC01_MASK = (PC01_1PHASE | PC01_2PHASE);
		private const byte PC23_1PHASE = 0x10;
		private const byte PC23_2PHASE = 0x20;
		private const byte PC23_MASK = (PC23_1PHASE | PC23_2PHASE);
		private System.Windows.Forms.Timer timer1;
		/// <summary>
		/// 必要なデザイナ変数です。
		/// </summary>
		private System.ComponentModel.IContainer components;
		internal System.Windows.Forms.GroupBox GroupBox7;
		internal System.Windows.Forms.GroupBox GroupBox9;
		internal System.Windows.Forms.RadioButton radPC23Double;
		internal System.Windows.Forms.RadioButton radPC23Single;
		internal System.Windows.Forms.Label Label16;
		internal System.Windows.Forms.Label Label12;
		internal System.Windows.Forms.Label Label14;
		internal System.Windows.Forms.TextBox textPC23;
		internal System.Windows.Forms.TextBox textPC3;
		internal System.Windows.Forms.Button btnClearPC23;
		internal System.Windows.Forms.TextBox textPC2;
		internal System.Windows.Forms.Label Label11;
		internal System.Windows.Forms.Label Label10;
		internal System.Windows.Forms.GroupBox GroupBox8;
		internal System.Windows.Forms.RadioButton radPC01Double;
		internal System.Windows.Forms.RadioButton radPC01Single;
		internal System.Windows.Forms.Label Label15;
		internal System.Windows.Forms.Label Label8;
		internal System.Windows.Forms.TextBox textPC01;
		internal System.Windows.Forms.Label Label13;
		internal System.Windows.Forms.TextBox textPC1;
		internal System.Windows.Forms.TextBox textPC0;
		internal System.Windows.Forms.Label Label9;
		internal System.Windows.Forms.Label Label7;
		internal System.Windows.Forms.Button btnClearPC01;
		internal System.Windows.Forms.GroupBox GroupBox4;
		internal System.Windows.Forms.GroupBox GroupBox6;
		internal System.Windows.Forms.RadioButton radT2Double;
		internal System.Windows.Forms.RadioButton radT2Single;
		internal System.Windows.Forms.Button btnClearTimer2;
		internal System.Windows.Forms.TextBox textTimer2;
		internal System.Windows.Forms.Label Label6;
		internal System.Windows.Forms.Label Label5;
		internal System.Windows.Forms.GroupBox GroupBox5;
		internal System.Windows.Forms.Button btnClearTimer1;
		internal System.Windows.Forms.TextBox textTimer1;
		internal System.Windows.Forms.Label Label4;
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
		/// <summary>
		/// Mode bits last read from or written to the device's user-status byte. The CheckedChanged
		/// handlers compare against it and skip reprogramming when the chosen mode is already set.
		/// </summary>
		private byte m_bCntMode;
		/// <summary>
		/// Device handle. IntPtr.Zero means no device is open, and the connect, disconnect, mode
		/// and tick handlers test it before doing anything.
		/// </summary>
		private IntPtr m_hDev;
		/// <summary>
		/// 使用されているリソースに後処理を実行します。
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// timer1 is enabled here, so ticks begin at startup and timer1_Tick returns at once until
		/// a device is opened. CheckedChanged is attached only to each Single button; checking
		/// Double unchecks Single, so that one handler runs on both selections.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.GroupBox7 = new System.Windows.Forms.GroupBox();
			this.GroupBox9 = new System.Windows.Forms.GroupBox();
			this.radPC23Double = new System.Windows.Forms.RadioButton();
			this.radPC23Single = new System.Windows.Forms.RadioButton();
			this.Label16 = new System.Windows.Forms.Label();
			this.Label12 = new System.Windows.Forms.Label();
			this.Label14 = new System.Windows.Forms.Label();
			this.textPC23 = new System.Windows.Forms.TextBox();
			this.textPC3 = new System.Windows.Forms.TextBox();
			this.btnClearPC23 = new System.Windows.Forms.Button();
			this.textPC2 = new System.Windows.Forms.TextBox();
			this.Label11 = new System.Windows.Forms.Label();
			this.Label10 = new System.Windows.Forms.Label();
			this.GroupBox8 = new System.Windows.Forms.GroupBox();
			this.radPC01Double = new System.Windows.Forms.RadioButton();
			this.radPC01Single = new System.Windows.Forms.RadioButton();
			this.Label15 = new System.Windows.Forms.Label();
			this.Label8 = new System.Windows.Forms.Label();
			this.textPC01 = new System.Windows.Forms.TextBox();
			this.Label13 = new System.Windows.Forms.Label();
			this.textPC1 = new System.Windows.Forms.TextBox();
			this.textPC0 = new System.Windows.Forms.TextBox();
			this.Label9 = new System.Windows.Forms.Label();
			this.Label7 = new System.Windows.Forms.Label();
			this.btnClearPC01 = new System.Windows.Forms.Button();
			this.GroupBox4 = new System.Windows.Forms.GroupBox();
			this.GroupBox6 = new System.Windows.Forms.GroupBox();
			this.radT2Double = new System.Windows.Forms.RadioButton();
			this.radT2Single = new System.Windows.Forms.RadioButton();
			this.btnClearTimer2 = new System.Windows.Forms.Button();
			this.textTimer2 = new System.Windows.Forms.TextBox();
			this.Label6 = new System.Windows.Forms.Label();
			this.Label5 = new System.Windows.Forms.Label();
			this.GroupBox5 = new System.Windows.Forms.GroupBox();
			this.btnClearTimer1 = new System.Windows.Forms.Button();
			this.textTimer1 = new System.Windows.Forms.TextBox();
			this.Label4 = new System.Windows.Forms.Label();
			this.GroupBox3 = new System.Windows.Forms.GroupBox();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.textNumber = new System.Windows.Forms.TextBox();
			this.Label2 = new System.Windows.Forms.Label();
			this.Connect = new System.Windows.Forms.Button();
			this.Disconnect = new System.Windows.Forms.Button();
			this.GroupBox2 = new System.Windows.Forms.GroupBox();
			this.textAddress = new System.Windows.Forms.TextBox();
			this.Label3 = new System.Windows.Forms.Label();
			this.AddressConnect = new System.Windows.Forms.Button();
			this.timer1 = new System.Windows.Forms.Timer(this.components);
			System.Windows.Forms.Button CloseBtn = new System.Windows.Forms.Button();
			this.GroupBox7.SuspendLayout();
			this.GroupBox9.SuspendLayout();
			this.GroupBox8.SuspendLayout();
			this.GroupBox4.SuspendLayout();
			this.GroupBox6.SuspendLayout();
			this.GroupBox5.SuspendLayout();
			this.GroupBox3.SuspendLayout();
			this.GroupBox1.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.SuspendLayout();
			// 
			// CloseBtn
			// 
			CloseBtn.Location = new System.Drawing.Point(469, 12);
			CloseBtn.Name = "CloseBtn";
			CloseBtn.Size = new System.Drawing.Size(75, 23);
			CloseBtn.TabIndex = 259;
			CloseBtn.Text = "終了";
			CloseBtn.UseVisualStyleBackColor = true;
			CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
			// 
			// GroupBox7
			// 
			this.GroupBox7.Controls.Add(this.GroupBox9);
			this.GroupBox7.Controls.Add(this.GroupBox8);
			this.GroupBox7.Location = new System.Drawing.Point(12, 278);
			this.GroupBox7.Name = "GroupBox7";
			this.GroupBox7.Size = new System.Drawing.Size(532, 148);
			this.GroupBox7.TabIndex = 258;
			this.GroupBox7.TabStop = false;
			this.GroupBox7.Text = "パルスカウンタ(ソフトウェア・カウンタ)";
			// 
			// GroupBox9
			// 
			this.GroupBox9.Controls.Add(this.radPC23Double);
			this.GroupBox9.Controls.Add(this.radPC23Single);
			this.GroupBox9.Controls.Add(this.Label16);
			this.GroupBox9.Controls.Add(this.Label12);
			this.GroupBox9.Controls.Add(this.Label14);
			this.GroupBox9.Controls.Add(this.textPC23);
			this.GroupBox9.Controls.Add(this.textPC3);
			this.GroupBox9.Controls.Add(this.btnClearPC23);
			this.GroupBox9.Controls.Add(this.textPC2);
			this.GroupBox9.Controls.Add(this.Label11);
			this.GroupBox9.Controls.Add(this.Label10);
			this.GroupBox9.Location = new System.Drawing.Point(268, 18);
			this.GroupBox9.Name = "GroupBox9";
			this.GroupBox9.Size = new System.Drawing.Size(256, 123);
			this.GroupBox9.TabIndex = 1;
			this.GroupBox9.TabStop = false;
			this.GroupBox9.Text = "PC2 PC3";
			// 
			// radPC23Double
			// 
			this.radPC23Double.Appearance = System.Windows.Forms.Appearance.Button;
			this.radPC23Double.AutoSize = true;
			this.radPC23Double.Location = new System.Drawing.Point(188, 44);
			this.radPC23Double.Name = "radPC23Double";
			this.radPC23Double.Size = new System.Drawing.Size(61, 22);
			this.radPC23Double.TabIndex = 258;
			this.radPC23Double.Text = "2相モード";
			this.radPC23Double.UseVisualStyleBackColor = true;
			// 
			// radPC23Single
			// 
			this.radPC23Single.Appearance = System.Windows.Forms.Appearance.Button;
			this.radPC23Single.AutoSize = true;
			this.radPC23Single.Checked = true;
			this.radPC23Single.Location = new System.Drawing.Point(115, 44);
			this.radPC23Single.Name = "radPC23Single";
			this.radPC23Single.Size = new System.Drawing.Size(67, 22);
			this.radPC23Single.TabIndex = 257;
			this.radPC23Single.TabStop = true;
			this.radPC23Single.Text = "単相モード";
			this.radPC23Single.UseVisualStyleBackColor = true;
			this.radPC23Single.CheckedChanged += new System.EventHandler(this.radPC23Single_CheckedChanged);
			// 
			// Label16
			// 
			this.Label16.AutoSize = true;
			this.Label16.Location = new System.Drawing.Point(125, 76);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(120, 12);
			this.Label16.TabIndex = 7;
			this.Label16.Text = "2相モード時のカウント値";
			// 
			// Label12
			// 
			this.Label12.AutoSize = true;
			this.Label12.Location = new System.Drawing.Point(7, 97);
			this.Label12.Name = "Label12";
			this.Label12.Size = new System.Drawing.Size(26, 12);
			this.Label12.TabIndex = 6;
			this.Label12.Text = "PC3";
			// 
			// Label14
			// 
			this.Label14.Location = new System.Drawing.Point(6, 15);
			this.Label14.Name = "Label14";
			this.Label14.Size = new System.Drawing.Size(240, 26);
			this.Label14.TabIndex = 0;
			this.Label14.Text = "2相モードではPC2#にA相の反転、PC3#にA相、P27にB相を入力します";
			// 
			// textPC23
			// 
			this.textPC23.BackColor = System.Drawing.SystemColors.Window;
			this.textPC23.Location = new System.Drawing.Point(177, 94);
			this.textPC23.Name = "textPC23";
			this.textPC23.ReadOnly = true;
			this.textPC23.Size = new System.Drawing.Size(73, 19);
			this.textPC23.TabIndex = 6;
			this.textPC23.TabStop = false;
			this.textPC23.Text = "0";
			this.textPC23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// textPC3
			// 
			this.textPC3.BackColor = System.Drawing.SystemColors.Window;
			this.textPC3.Location = new System.Drawing.Point(39, 94);
			this.textPC3.Name = "textPC3";
			this.textPC3.ReadOnly = true;
			this.textPC3.Size = new System.Drawing.Size(73, 19);
			this.textPC3.TabIndex = 5;
			this.textPC3.TabStop = false;
			this.textPC3.Text = "0";
			this.textPC3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// btnClearPC23
			// 
			this.btnClearPC23.Enabled = false;
			this.btnClearPC23.Location = new System.Drawing.Point(9, 44);
			this.btnClearPC23.Name = "btnClearPC23";
			this.btnClearPC23.Size = new System.Drawing.Size(67, 22);
			this.btnClearPC23.TabIndex = 1;
			this.btnClearPC23.Text = "クリア";
			this.btnClearPC23.UseVisualStyleBackColor = true;
			this.btnClearPC23.Click += new System.EventHandler(this.btnClearPC23_Click);
			// 
			// textPC2
			// 
			this.textPC2.BackColor = System.Drawing.SystemColors.Window;
			this.textPC2.Location = new System.Drawing.Point(39, 69);
			this.textPC2.Name = "textPC2";
			this.textPC2.ReadOnly = true;
			this.textPC2.Size = new System.Drawing.Size(73, 19);
			this.textPC2.TabIndex = 4;
			this.textPC2.TabStop = false;
			this.textPC2.Text = "0";
			this.textPC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label11
			// 
			this.Label11.AutoSize = true;
			this.Label11.Location = new System.Drawing.Point(118, 97);
			this.Label11.Name = "Label11";
			this.Label11.Size = new System.Drawing.Size(53, 12);
			this.Label11.TabIndex = 6;
			this.Label11.Text = "PC2+PC3";
			// 
			// Label10
			// 
			this.Label10.AutoSize = true;
			this.Label10.Location = new System.Drawing.Point(7, 72);
			this.Label10.Name = "Label10";
			this.Label10.Size = new System.Drawing.Size(26, 12);
			this.Label10.TabIndex = 6;
			this.Label10.Text = "PC2";
			// 
			// GroupBox8
			// 
			this.GroupBox8.Controls.Add(this.radPC01Double);
			this.GroupBox8.Controls.Add(this.radPC01Single);
			this.GroupBox8.Controls.Add(this.Label15);
			this.GroupBox8.Controls.Add(this.Label8);
			this.GroupBox8.Controls.Add(this.textPC01);
			this.GroupBox8.Controls.Add(this.Label13);
			this.GroupBox8.Controls.Add(this.textPC1);
			this.GroupBox8.Controls.Add(this.textPC0);
			this.GroupBox8.Controls.Add(this.Label9);
			this.GroupBox8.Controls.Add(this.Label7);
			this.GroupBox8.Controls.Add(this.btnClearPC01);
			this.GroupBox8.Location = new System.Drawing.Point(6, 18);
			this.GroupBox8.Name = "GroupBox8";
			this.GroupBox8.Size = new System.Drawing.Size(256, 123);
			this.GroupBox8.TabIndex = 0;
			this.GroupBox8.TabStop = false;
			this.GroupBox8.Text = "PC0 PC1";
			//
			// radPC01Double
			// 
			this.radPC01Double.Appearance = System.Windows.Forms.Appearance.Button;
			this.radPC01Double.AutoSize = true;
			this.radPC01Double.Location = new System.Drawing.Point(188, 44);
			this.radPC01Double.Name = "radPC01Double";
			this.radPC01Double.Size = new System.Drawing.Size(61, 22);
			this.radPC01Double.TabIndex = 258;
			this.radPC01Double.Text = "2相モード";
			this.radPC01Double.UseVisualStyleBackColor = true;
			// 
			// radPC01Single
			// 
			this.radPC01Single.Appearance = System.Windows.Forms.Appearance.Button;
			this.radPC01Single.AutoSize = true;
			this.radPC01Single.Checked = true;
			this.radPC01Single.Location = new System.Drawing.Point(115, 44);
			this.radPC01Single.Name = "radPC01Single";
			this.radPC01Single.Size = new System.Drawing.Size(67, 22);
			this.radPC01Single.TabIndex = 257;
			this.radPC01Single.TabStop = true;
			this.radPC01Single.Text = "単相モード";
			this.radPC01Single.UseVisualStyleBackColor = true;
			this.radPC01Single.CheckedChanged += new System.EventHandler(this.radPC01Single_CheckedChanged);
			// 
			// Label15
			// 
			this.Label15.AutoSize = true;
			this.Label15.Location = new System.Drawing.Point(124, 76);
			this.Label15.Name = "Label15";
			this.Label15.Size = new System.Drawing.Size(120, 12);
			this.Label15.TabIndex = 7;
			this.Label15.Text = "2相モード時のカウント値";
			// 
			// Label8
			// 
			this.Label8.AutoSize = true;
			this.Label8.Location = new System.Drawing.Point(6, 97);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(26, 12);
			this.Label8.TabIndex = 6;
			this.Label8.Text = "PC1";
			// 
			// textPC01
			// 
			this.textPC01.BackColor = System.Drawing.SystemColors.Window;
			this.textPC01.Location = new System.Drawing.Point(176, 94);
			this.textPC01.Name = "textPC01";
			this.textPC01.ReadOnly = true;
			this.textPC01.Size = new System.Drawing.Size(73, 19);
			this.textPC01.TabIndex = 6;
			this.textPC01.TabStop = false;
			this.textPC01.Text = "0";
			this.textPC01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label13
			// 
			this.Label13.Location = new System.Drawing.Point(6, 15);
			this.Label13.Name = "Label13";
			this.Label13.Size = new System.Drawing.Size(240, 26);
			this.Label13.TabIndex = 0;
			this.Label13.Text = "2相モードではPC0#にA相の反転、PC1#にA相、P26にB相を入力します";
			// 
			// textPC1
			// 
			this.textPC1.BackColor = System.Drawing.SystemColors.Window;
			this.textPC1.Location = new System.Drawing.Point(38, 94);
			this.textPC1.Name = "textPC1";
			this.textPC1.ReadOnly = true;
			this.textPC1.Size = new System.Drawing.Size(73, 19);
			this.textPC1.TabIndex = 5;
			this.textPC1.TabStop = false;
			this.textPC1.Text = "0";
			this.textPC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// textPC0
			// 
			this.textPC0.BackColor = System.Drawing.SystemColors.Window;
			this.textPC0.Location = new System.Drawing.Point(38, 69);
			this.textPC0.Name = "textPC0";
			this.textPC0.ReadOnly = true;
			this.textPC0.Size = new System.Drawing.Size(73, 19);
			this.textPC0.TabIndex = 4;
			this.textPC0.TabStop = false;
			this.textPC0.Text = "0";
			this.textPC0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label9
			// 
			this.Label9.AutoSize = true;
			this.Label9.Location = new System.Drawing.Point(117, 97);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(53, 12);
			this.Label9.TabIndex = 6;
			this.Label9.Text = "PC0+PC1";
			// 
			// Label7
			// 
			this.Label7.AutoSize = true;
			this.Label7.Location = new System.Drawing.Point(6, 72);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(26, 12);
			this.Label7.TabIndex = 6;
			this.Label7.Text = "PC0";
			// 
			// btnClearPC01
			// 
			this.btnClearPC01.Enabled = false;
			this.btnClearPC01.Location = new System.Drawing.Point(6, 44);
			this.btnClearPC01.Name = "btnClearPC01";
			this.btnClearPC01.Size = new System.Drawing.Size(67, 22);
			this.btnClearPC01.TabIndex = 1;
			this.btnClearPC01.Text = "クリア";
			this.btnClearPC01.UseVisualStyleBackColor = true;
			this.btnClearPC01.Click += new System.EventHandler(this.btnClearPC01_Click);
			// 
			// GroupBox4
			// 
			this.GroupBox4.Controls.Add(this.GroupBox6);
			this.GroupBox4.Controls.Add(this.GroupBox5);
			this.GroupBox4.Location = new System.Drawing.Point(12, 159);
			this.GroupBox4.Name = "GroupBox4";
			this.GroupBox4.Size = new System.Drawing.Size(532, 101);
			this.GroupBox4.TabIndex = 257;
			this.GroupBox4.TabStop = false;
			this.GroupBox4.Text = "16ビットタイマ(ハードウェア・カウンタ)";
			// 
			// GroupBox6
			// 
			this.GroupBox6.Controls.Add(this.radT2Double);
			this.GroupBox6.Controls.Add(this.radT2Single);
			this.GroupBox6.Controls.Add(this.btnClearTimer2);
			this.GroupBox6.Controls.Add(this.textTimer2);
			this.GroupBox6.Controls.Add(this.Label6);
			this.GroupBox6.Controls.Add(this.Label5);
			this.GroupBox6.Location = new System.Drawing.Point(222, 18);
			this.GroupBox6.Name = "GroupBox6";
			this.GroupBox6.Size = new System.Drawing.Size(302, 76);
			this.GroupBox6.TabIndex = 1;
			this.GroupBox6.TabStop = false;
			this.GroupBox6.Text = "2ch.";
			// 
			// radT2Double
			// 
			this.radT2Double.Appearance = System.Windows.Forms.Appearance.Button;
			this.radT2Double.AutoSize = true;
			this.radT2Double.Location = new System.Drawing.Point(234, 49);
			this.radT2Double.Name = "radT2Double";
			this.radT2Double.Size = new System.Drawing.Size(61, 22);
			this.radT2Double.TabIndex = 256;
			this.radT2Double.Text = "2相モード";
			this.radT2Double.UseVisualStyleBackColor = true;
			// 
			// radT2Single
			// 
			this.radT2Single.Appearance = System.Windows.Forms.Appearance.Button;
			this.radT2Single.AutoSize = true;
			this.radT2Single.Checked = true;
			this.radT2Single.Location = new System.Drawing.Point(161, 49);
			this.radT2Single.Name = "radT2Single";
			this.radT2Single.Size = new System.Drawing.Size(67, 22);
			this.radT2Single.TabIndex = 256;
			this.radT2Single.TabStop = true;
			this.radT2Single.Text = "単相モード";
			this.radT2Single.UseVisualStyleBackColor = true;
			this.radT2Single.CheckedChanged += new System.EventHandler(this.radT2Single_CheckedChanged);
			// 
			// btnClearTimer2
			// 
			this.btnClearTimer2.Enabled = false;
			this.btnClearTimer2.Location = new System.Drawing.Point(85, 49);
			this.btnClearTimer2.Name = "btnClearTimer2";
			this.btnClearTimer2.Size = new System.Drawing.Size(67, 22);
			this.btnClearTimer2.TabIndex = 2;
			this.btnClearTimer2.Text = "クリア";
			this.btnClearTimer2.UseVisualStyleBackColor = true;
			this.btnClearTimer2.Click += new System.EventHandler(this.btnClearTimer2_Click);
			// 
			// textTimer2
			// 
			this.textTimer2.BackColor = System.Drawing.SystemColors.Window;
			this.textTimer2.Location = new System.Drawing.Point(6, 51);
			this.textTimer2.Name = "textTimer2";
			this.textTimer2.ReadOnly = true;
			this.textTimer2.Size = new System.Drawing.Size(73, 19);
			this.textTimer2.TabIndex = 1;
			this.textTimer2.TabStop = false;
			this.textTimer2.Text = "0";
			this.textTimer2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label6
			// 
			this.Label6.Location = new System.Drawing.Point(6, 29);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(273, 14);
			this.Label6.TabIndex = 0;
			this.Label6.Text = "2相モードではTCLKAにB相、CLK2にA相を入力します";
			// 
			// Label5
			// 
			this.Label5.Location = new System.Drawing.Point(6, 15);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(217, 14);
			this.Label5.TabIndex = 0;
			this.Label5.Text = "単相モードではTCLKBにパルスを入力します";
			// 
			// GroupBox5
			// 
			this.GroupBox5.Controls.Add(this.btnClearTimer1);
			this.GroupBox5.Controls.Add(this.textTimer1);
			this.GroupBox5.Controls.Add(this.Label4);
			this.GroupBox5.Location = new System.Drawing.Point(6, 18);
			this.GroupBox5.Name = "GroupBox5";
			this.GroupBox5.Size = new System.Drawing.Size(210, 76);
			this.GroupBox5.TabIndex = 0;
			this.GroupBox5.TabStop = false;
			this.GroupBox5.Text = "1ch.";
			// 
			// btnClearTimer1
			// 
			this.btnClearTimer1.Enabled = false;
			this.btnClearTimer1.Location = new System.Drawing.Point(85, 50);
			this.btnClearTimer1.Name = "btnClearTimer1";
			this.btnClearTimer1.Size = new System.Drawing.Size(67, 22);
			this.btnClearTimer1.TabIndex = 2;
			this.btnClearTimer1.Text = "クリア";
			this.btnClearTimer1.UseVisualStyleBackColor = true;
			this.btnClearTimer1.Click += new System.EventHandler(this.btnClearTimer1_Click);
			// 
			// textTimer1
			// 
			this.textTimer1.BackColor = System.Drawing.SystemColors.Window;
			this.textTimer1.Location = new System.Drawing.Point(6, 52);
			this.textTimer1.Name = "textTimer1";
			this.textTimer1.ReadOnly = true;
			this.textTimer1.Size = new System.Drawing.Size(73, 19);
			this.textTimer1.TabIndex = 1;
			this.textTimer1.TabStop = false;
			this.textTimer1.Text = "0";
			this.textTimer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label4
			// 
			this.Label4.Location = new System.Drawing.Point(6, 22);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(189, 14);
			this.Label4.TabIndex = 0;
			this.Label4.Text = "TCLKAへのパルス入力をカウントします";
			// 
			// GroupBox3
			// 
			this.GroupBox3.Controls.Add(this.GroupBox1);
			this.GroupBox3.Controls.Add(this.Disconnect);
			this.GroupBox3.Controls.Add(this.GroupBox2);
			this.GroupBox3.Location = new System.Drawing.Point(12, 12);
			this.GroupBox3.Name = "GroupBox3";
			this.GroupBox3.Size = new System.Drawing.Size(393, 131);
			this.GroupBox3.TabIndex = 256;
			this.GroupBox3.TabStop = false;
			this.GroupBox3.Text = "装置への接続と切断";
			// 
			// GroupBox1
			// 
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.textNumber);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.Connect);
			this.GroupBox1.Location = new System.Drawing.Point(6, 18);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(320, 50);
			this.GroupBox1.TabIndex = 3;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "装置番号を指定して接続";
			// 
			// Label1
			// 
			this.Label1.AutoSize = true;
			this.Label1.Location = new System.Drawing.Point(15, 25);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(53, 12);
			this.Label1.TabIndex = 1;
			this.Label1.Text = "装置番号";
			// 
			// textNumber
			// 
			this.textNumber.Location = new System.Drawing.Point(74, 22);
			this.textNumber.MaxLength = 5;
			this.textNumber.Name = "textNumber";
			this.textNumber.Size = new System.Drawing.Size(37, 19);
			this.textNumber.TabIndex = 0;
			this.textNumber.Text = "0";
			this.textNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label2
			// 
			this.Label2.AutoSize = true;
			this.Label2.Location = new System.Drawing.Point(117, 25);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(133, 12);
			this.Label2.TabIndex = 1;
			this.Label2.Text = "(指定がない場合0とします)";
			// 
			// Connect
			// 
			this.Connect.Location = new System.Drawing.Point(256, 20);
			this.Connect.Name = "Connect";
			this.Connect.Size = new System.Drawing.Size(54, 23);
			this.Connect.TabIndex = 2;
			this.Connect.Text = "接続";
			this.Connect.UseVisualStyleBackColor = true;
			this.Connect.Click += new System.EventHandler(this.Connect_Click);
			// 
			// Disconnect
			// 
			this.Disconnect.Enabled = false;
			this.Disconnect.Location = new System.Drawing.Point(332, 90);
			this.Disconnect.Name = "Disconnect";
			this.Disconnect.Size = new System.Drawing.Size(54, 23);
			this.Disconnect.TabIndex = 2;
			this.Disconnect.Text = "切断";
			this.Disconnect.UseVisualStyleBackColor = true;
			this.Disconnect.Click += new System.EventHandler(this.Disconnect_Click);
			// 
			// GroupBox2
			// 
			this.GroupBox2.Controls.Add(this.textAddress);
			this.GroupBox2.Controls.Add(this.Label3);
			this.GroupBox2.Controls.Add(this.AddressConnect);
			this.GroupBox2.Location = new System.Drawing.Point(6, 74);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new System.Drawing.Size(320, 50);
			this.GroupBox2.TabIndex = 4;
			this.GroupBox2.TabStop = false;
			this.GroupBox2.Text = "アドレスを指定して接続";
			// 
			// textAddress
			// 
			this.textAddress.Location = new System.Drawing.Point(74, 18);
			this.textAddress.MaxLength = 255;
			this.textAddress.Name = "textAddress";
			this.textAddress.Size = new System.Drawing.Size(176, 19);
			this.textAddress.TabIndex = 0;
			// 
			// Label3
			// 
			this.Label3.AutoSize = true;
			this.Label3.Location = new System.Drawing.Point(15, 21);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(41, 12);
			this.Label3.TabIndex = 1;
			this.Label3.Text = "アドレス";
			// 
			// AddressConnect
			// 
			this.AddressConnect.Location = new System.Drawing.Point(256, 16);
			this.AddressConnect.Name = "AddressConnect";
			this.AddressConnect.Size = new System.Drawing.Size(54, 23);
			this.AddressConnect.TabIndex = 2;
			this.AddressConnect.Text = "接続";
			this.AddressConnect.UseVisualStyleBackColor = true;
			this.AddressConnect.Click += new System.EventHandler(this.AddressConnect_Click);
			// 
			// timer1
			// 
			this.timer1.Enabled = true;
			this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
			// 
			// Form1
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(555, 438);
			this.Controls.Add(this.GroupBox7);
			this.Controls.Add(this.GroupBox4);
			this.Controls.Add(CloseBtn);
			this.Controls.Add(this.GroupBox3);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.Name = "Form1";
			this.Text = "PulseCountSample";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
			this.GroupBox7.ResumeLayout(false);
			this.GroupBox9.ResumeLayout(false);
			this.GroupBox9.PerformLayout();
			this.GroupBox8.ResumeLayout(false);
			this.GroupBox8.PerformLayout();
			this.GroupBox4.ResumeLayout(false);
			this.GroupBox6.ResumeLayout(false);
			this.GroupBox6.PerformLayout();
			this.GroupBox5.ResumeLayout(false);
			this.GroupBox5.PerformLayout();
			this.GroupBox3.ResumeLayout(false);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.GroupBox2.ResumeLayout(false);
			this.GroupBox2.PerformLayout();
			this.ResumeLayout(false);

		}

		public Form1()
		{
			// The handle is zeroed after the controls exist, so every handler sees the
			// disconnected state until a connect succeeds.
			InitializeComponent();
			m_hDev = IntPtr.Zero;
		}

		private void ErrMsgBox(string str)
		{
			MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning);
		}

		private void CloseBtn_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		private string GetErrMsg(TWB.STATUS tw_status)
		{
			// Shows the status as eight hex digits; for example, a status value of 26 is shown as
			// 0000001A.
			return System.String.Format("エラーが発生しました。TW_STATUS = {0,0:X8}(HEX)", (uint)tw_status);
		}

		private void Connect_Click(object sender, System.EventArgs e)
		{
			// An open handle is left alone rather than opened a second time.
			if (m_hDev != IntPtr.Zero) return;

			int devNumber;
			if (!Int32.TryParse(textNumber.Text, out devNumber))
			{
				ErrMsgBox("装置番号に数値を入力してください。");
				return;
			}
			// The number must parse and lie in 0..65535; "70000" passes the parse but is rejected
			// here, and "-1" fails the range test.
			if ((devNumber < 0) || (devNumber > 0xffff))
			{
				ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
				return;
			}
			// Opens with the exclusive option. Failure is detected by the handle staying zero,
			// since the call's return value is not read.
			TWB.Open(out m_hDev, null, devNumber, TWB.OPEN_OPT.IF_ANY | TWB.OPEN_OPT.OPEN_EXCLUSIVE);
			if (m_hDev == IntPtr.Zero)
			{
				ErrMsgBox("デバイスが見つかりませんでした。");
				return;
			}
			TWB.STATUS status = Initialize();
			if (status != TWB.STATUS.TW_OK)
			{
				// Closes the just-opened handle, so a failed setup leaves the form in the
				// disconnected state before the message appears.
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(status));
				return;
			}
			Connect.Enabled = false;
			AddressConnect.Enabled = false;
			Disconnect.Enabled = true;

			// Called after the handle is set, so the clear and mode controls become enabled.
			UpdateControlEnable();
		}

		private void AddressConnect_Click(object sender, System.EventArgs e)
		{
			if (m_hDev != IntPtr.Zero) return;

			// Same flow as Connect_Click, but it takes the address text as given and opens without
			// the exclusive option.
			TWB.OpenByAddress(out m_hDev, textAddress.Text, TWB.OPEN_OPT.IF_ANY);
			if (m_hDev == IntPtr.Zero)
			{
				ErrMsgBox("デバイスが見つかりませんでした。");
				return;
			}
			TWB.STATUS status = Initialize();
			if (status != TWB.STATUS.TW_OK)
			{
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(status));
				return;
			}
			Connect.Enabled = false;
			AddressConnect.Enabled = false;
			Disconnect.Enabled = true;

			UpdateControlEnable();
		}

		private void Disconnect_Click(object sender, System.EventArgs e)
		{
			// Returns when nothing is open, which lets the error paths and FormClosing call it
			// without checking first.
			if (m_hDev == IntPtr.Zero) return;

			TWB.Close(m_hDev);
			m_hDev = IntPtr.Zero;
			Connect.Enabled = true;
			AddressConnect.Enabled = true;
			Disconnect.Enabled = false;
			UpdateControlEnable();
		}

		private void Form1_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Releases the device handle when the window closes for any reason.
			Disconnect_Click(null, null);
		}

		/// <summary>
		/// Returns TW_OK or the first failing status. A zero user-status byte is treated as
		/// unconfigured and triggers a full setup; any other value is taken as stored mode bits.
		/// </summary>
		private TWB.STATUS Initialize()
		{
			TWB.STATUS tw_status;
			byte bCntMode;

			if (m_hDev == IntPtr.Zero) return TWB.STATUS.TW_INVALID_HANDLE;

			tw_status = TWB.PortRead(m_hDev, TWB.RPORT.USER_STATUS, out bCntMode);
			if (tw_status != TWB.STATUS.TW_OK)
			{
				return tw_status;
			}

			if (bCntMode == 0)
			{
				// All four software counters are set to single-phase and started. Then timers 1
				// and 2 are set to count rising edges and started. Each step stops at the first
				// error.
				tw_status = TWB.PCSetMode(m_hDev, TWB.PC_BITS.PC_ALL, TWB.PC_MODE.COUNT_SINGLE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					return tw_status;
				}
				tw_status = TWB.PCStart(m_hDev, TWB.PC_BITS.PC_ALL);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					return tw_status;
				}
				tw_status = TWB.TimerSetMode(m_hDev, 1, TWB.TIMER_MODE.COUNT_RISE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					return tw_status;
				}
				tw_status = TWB.TimerSetMode(m_hDev, 2, TWB.TIMER_MODE.COUNT_RISE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					return tw_status;
				}
				tw_status = TWB.TimerStart(m_hDev, TWB.TIMER_BITS.TIMER1 | TWB.TIMER_BITS.TIMER2);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					return tw_status;
				}

				// 0x04 | 0x10 | 0x01 = 0x15, written with mask 0xff so the whole status byte is
				// replaced.
				bCntMode = PC01_1PHASE | PC23_1PHASE | T2_1PHASE;
				tw_status = TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, bCntMode, 0xff);
				// m_bCntMode is updated even when the write fails; the caller then disconnects
				// anyway.
				m_bCntMode = bCntMode;
				if (tw_status != TWB.STATUS.TW_OK)
				{
					return tw_status;
				}
				// Setting Checked can raise the Single handlers, but m_bCntMode already holds
				// every single-phase bit, so they return without touching the device.
				radT2Single.Checked = true;
				radPC01Single.Checked = true;
				radPC23Single.Checked = true;
			}
			else
			{
				// Must be set before the radio buttons change: the handlers raised by those
				// changes then find their mode already recorded and return. For example, with bit
				// 0x02 set, checking radT2Double raises radT2Single_CheckedChanged, which returns
				// at its two-phase check.
				m_bCntMode = bCntMode;

				// T2 モード
				if ((bCntMode & T2_2PHASE) != 0)
				{
					radT2Double.Checked = true;
				}
				else
				{
					radT2Single.Checked = true;
				}
				
				// PC01 モード
				if ((bCntMode & PC01_2PHASE) != 0)
				{
					radPC01Double.Checked = true;
				}
				else
				{
					radPC01Single.Checked = true;
				}
				
				// PC23 モード
				if ((bCntMode & PC23_2PHASE) != 0)
				{
					radPC23Double.Checked = true;
				}
				else
				{
					radPC23Single.Checked = true;
				}
			}
			return TWB.STATUS.TW_OK;
		}

		/// <summary>
		/// Counter clear buttons and mode buttons are usable only while a handle is open.
		/// </summary>
		private void UpdateControlEnable()
		{
			if (m_hDev != IntPtr.Zero)
			{
				btnClearTimer1.Enabled = true;
				btnClearTimer2.Enabled = true;
				btnClearPC01.Enabled = true;
				btnClearPC23.Enabled = true;
				radT2Single.Enabled = true;
				radT2Double.Enabled = true;
				radPC01Single.Enabled = true;
				radPC01Double.Enabled = true;
				radPC23Single.Enabled = true;
				radPC23Double.Enabled = true;
			}
			else
			{
				btnClearTimer1.Enabled = false;
				btnClearTimer2.Enabled = false;
				btnClearPC01.Enabled = false;
				btnClearPC23.Enabled = false;
				radT2Single.Enabled = false;
				radT2Double.Enabled = false;
				radPC01Single.Enabled = false;
				radPC01Double.Enabled = false;
				radPC23Single.Enabled = false;
				radPC23Double.Enabled = false;
			}
		}

		private void btnClearTimer1_Click(object sender, System.EventArgs e)
		{
			// There is no handle check here; these buttons are disabled while disconnected, which
			// keeps them from running with a zero handle.
			TWB.STATUS tw_status = TWB.TimerSetCnt(m_hDev, 1, 0);
			if (tw_status != TWB.STATUS.TW_OK)
			{
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
			}
		}

		private void btnClearTimer2_Click(object sender, System.EventArgs e)
		{
			TWB.STATUS tw_status = TWB.TimerSetCnt(m_hDev, 2, 0);
			if (tw_status != TWB.STATUS.TW_OK)
			{
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
			}
		}

		private void btnClearPC01_Click(object sender, System.EventArgs e)
		{
			TWB.STATUS tw_status = TWB.PCSetCnt(m_hDev, TWB.PC_BITS.PC0_PC1, 0);
			if (tw_status != TWB.STATUS.TW_OK)
			{
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
			}
		}

		private void btnClearPC23_Click(object sender, System.EventArgs e)
		{
			TWB.STATUS tw_status = TWB.PCSetCnt(m_hDev, TWB.PC_BITS.PC2_PC3, 0);
			if (tw_status != TWB.STATUS.TW_OK)
			{
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
			}
		}

		/// <summary>
		/// The selected mode is read from radT2Double, not from sender, because this handler runs
		/// for both buttons.
		/// </summary>
		private void radT2Single_CheckedChanged(object sender, System.EventArgs e)
		{
			if (m_hDev == IntPtr.Zero) return;

			TWB.STATUS tw_status;

			if (radT2Double.Checked)
			{
				if ((m_bCntMode & T2_2PHASE) != 0) return;
				tw_status = TWB.TimerSetMode(m_hDev, 2, TWB.TIMER_MODE.COUNT_2PHASE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					Disconnect_Click(null, null);
					ErrMsgBox(GetErrMsg(tw_status));
					return;
				}
				// The mask limits the write to the T2 bits, leaving the PC bits on the device as
				// they were. This write's status is not checked.
				TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, T2_2PHASE, T2_MASK);
				// Clears the T2 bits and sets the new one; from 0x15 this gives (0x15 & ~0x03) |
				// 0x02 = 0x16.
				m_bCntMode = (byte)((m_bCntMode & ~T2_MASK) | T2_2PHASE);
			}
			else
			{
				if ((m_bCntMode & T2_1PHASE) != 0) return;
				tw_status = TWB.TimerSetMode(m_hDev, 2, TWB.TIMER_MODE.COUNT_RISE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					Disconnect_Click(null, null);
					ErrMsgBox(GetErrMsg(tw_status));
					return;
				}
				TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, T2_1PHASE, T2_MASK);
				m_bCntMode = (byte)((m_bCntMode & ~T2_MASK) | T2_1PHASE);
			}
			// Timer 2 is started again after either mode change; its status is not checked.
			TWB.TimerStart(m_hDev, TWB.TIMER_BITS.TIMER2);
		}

		private void radPC01Single_CheckedChanged(object sender, System.EventArgs e)
		{
			if (m_hDev == IntPtr.Zero) return;

			TWB.STATUS tw_status;

			if (radPC01Double.Checked)
			{
				if ((m_bCntMode & PC01_2PHASE) != 0) return;
				// Counter pair PC0/PC1 switches to COUNT_2PHASE_E. No PCStart follows here, unlike
				// the timer-2 handler.
				tw_status = TWB.PCSetMode(m_hDev, TWB.PC_BITS.PC0_PC1, TWB.PC_MODE.COUNT_2PHASE_E);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					Disconnect_Click(null, null);
					ErrMsgBox(GetErrMsg(tw_status));
					return;
				}
				TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, PC01_2PHASE, PC01_MASK);
				m_bCntMode = (byte)((m_bCntMode & ~PC01_MASK) | PC01_2PHASE);
			}
			else
			{
				if ((m_bCntMode & PC01_1PHASE) != 0) return;
				tw_status = TWB.PCSetMode(m_hDev, TWB.PC_BITS.PC0_PC1, TWB.PC_MODE.COUNT_SINGLE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					Disconnect_Click(null, null);
					ErrMsgBox(GetErrMsg(tw_status));
					return;
				}
				TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, PC01_1PHASE, PC01_MASK);
				// From 0x16 switching back, (0x16 & ~0x0C) | 0x04 = 0x16, since the bit was
				// already single.
				m_bCntMode = (byte)((m_bCntMode & ~PC01_MASK) | PC01_1PHASE);
			}
		}

		private void radPC23Single_CheckedChanged(object sender, System.EventArgs e)
		{
			if (m_hDev == IntPtr.Zero) return;

			TWB.STATUS tw_status;

			if (radPC23Double.Checked)
			{
				// Same pattern as the PC01 handler, applied to PC2/PC3 with mask 0x30.
				if ((m_bCntMode & PC23_2PHASE) != 0) return;
				tw_status = TWB.PCSetMode(m_hDev, TWB.PC_BITS.PC2_PC3, TWB.PC_MODE.COUNT_2PHASE_E);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					Disconnect_Click(null, null);
					ErrMsgBox(GetErrMsg(tw_status));
					return;
				}
				TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, PC23_2PHASE, PC23_MASK);
				m_bCntMode = (byte)((m_bCntMode & ~PC23_MASK) | PC23_2PHASE);
			}
			else
			{
				if ((m_bCntMode & PC23_1PHASE) != 0) return;
				tw_status = TWB.PCSetMode(m_hDev, TWB.PC_BITS.PC2_PC3, TWB.PC_MODE.COUNT_SINGLE);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					Disconnect_Click(null, null);
					ErrMsgBox(GetErrMsg(tw_status));
					return;
				}
				TWB.PortWrite(m_hDev, TWB.WPORT.USER_STATUS, PC23_1PHASE, PC23_MASK);
				m_bCntMode = (byte)((m_bCntMode & ~PC23_MASK) | PC23_1PHASE);
			}
		}

		private void timer1_Tick(object sender, System.EventArgs e)
		{
			TWB.STATUS tw_status;
			// Sized for PC0 to PC3. The read is passed pcCnt[0], and pcCnt[1] to pcCnt[3] are
			// used afterwards.
			int[] pcCnt = new int[4];
			ushort timerCnt1;
			// Timer 2 is read into a signed short, so its display can go negative (a raw 0xFFFF
			// shows as -1). Timer 1's ushort shows 0 to 65535.
			short timerCnt2;

			if (m_hDev == IntPtr.Zero) return;

			try
			{
				tw_status = TWB.PCReadCnt(m_hDev, TWB.PC_BITS.PC_ALL, out pcCnt[0]);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					// Every read failure throws to the shared handler below, which disconnects.
					// Later ticks then return at the handle check, so polling stops.
					throw new System.ApplicationException(GetErrMsg(tw_status));
				}
				textPC0.Text = pcCnt[0].ToString();       // ソフトウェア・カウンタ PC#0 の値を表示
				textPC1.Text = pcCnt[1].ToString();       // ソフトウェア・カウンタ PC#1 の値を表示
				textPC2.Text = pcCnt[2].ToString();       // ソフトウェア・カウンタ PC#2 の値を表示
				textPC3.Text = pcCnt[3].ToString();       // ソフトウェア・カウンタ PC#3 の値を表示
				// Pair sums serve the two-phase display; for example, PC0 = 12 and PC1 = 5 shows
				// 17.
				textPC01.Text = (pcCnt[0] + pcCnt[1]).ToString();    // ソフトウェア・カウンタ PC#0-PC#1 の値を表示
				textPC23.Text = (pcCnt[2] + pcCnt[3]).ToString();    // ソフトウェア・カウンタ PC#2-PC#3 の値を表示

				tw_status = TWB.TimerReadCnt(m_hDev, 1, out timerCnt1);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					throw new System.ApplicationException(GetErrMsg(tw_status));
				}

				textTimer1.Text = timerCnt1.ToString();

				tw_status = TWB.TimerReadCnt(m_hDev, 2, out timerCnt2);
				if (tw_status != TWB.STATUS.TW_OK)
				{
					throw new System.ApplicationException(GetErrMsg(tw_status));
				}

				textTimer2.Text = timerCnt2.ToString();
			}
			catch (System.ApplicationException exp)
			{
				Disconnect_Click(null, null);
				ErrMsgBox(exp.Message);
			}
		}
	}
}
