/*
 * Drives a device through the IO.TWB API: it connects by device number or address, sets up three
 * timer channels for PWM output, starts and stops them, and polls their progress. Every control's
 * Enabled state is worked out by UpdateControlEnable from two fields: the handle m_hDev and the
 * running flag m_blStart. Start configures each checked channel, pushing its parameters through
 * UpdatePwmParam, then launches all of them with one bit mask and turns on the polling timer.
 * Per-channel settings live in parallel arrays indexed 0–2. Any failed device call ends in
 * Disconnect_Click, so callers re-check m_hDev afterwards.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using IO = Galvivik.IO;

namespace PwmSampleCS
{
	/// <summary>
	/// Holds the device handle, the run state and three channels' settings, each kept both in
	/// fields and in the controls that edit them.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		#region デザイナ変数
		internal System.Windows.Forms.Button btnStop;
		internal System.Windows.Forms.Button btnStart;
		internal System.Windows.Forms.GroupBox GroupBox6;
		internal System.Windows.Forms.Label Label27;
		internal System.Windows.Forms.CheckBox chkEnableNum2;
		internal System.Windows.Forms.Label Label16;
		internal System.Windows.Forms.Label Label17;
		internal System.Windows.Forms.Label Label18;
		internal System.Windows.Forms.TrackBar trackPhase2;
		internal System.Windows.Forms.TrackBar trackDuty2;
		internal System.Windows.Forms.TrackBar trackFreq2;
		internal System.Windows.Forms.Label Label19;
		internal System.Windows.Forms.Label Label20;
		internal System.Windows.Forms.Label Label24;
		internal System.Windows.Forms.Label Label21;
		internal System.Windows.Forms.TextBox textPhase2;
		internal System.Windows.Forms.TextBox textDuty2;
		internal System.Windows.Forms.TextBox textCur2;
		internal System.Windows.Forms.TextBox textNum2;
		internal System.Windows.Forms.TextBox textFreq2;
		internal System.Windows.Forms.CheckBox chkPwm2;
		internal System.Windows.Forms.GroupBox GroupBox5;
		internal System.Windows.Forms.Label Label26;
		internal System.Windows.Forms.CheckBox chkEnableNum1;
		internal System.Windows.Forms.Label Label10;
		internal System.Windows.Forms.Label Label11;
		internal System.Windows.Forms.Label Label12;
		internal System.Windows.Forms.TrackBar trackPhase1;
		internal System.Windows.Forms.TrackBar trackDuty1;
		internal System.Windows.Forms.TrackBar trackFreq1;
		internal System.Windows.Forms.Label Label13;
		internal System.Windows.Forms.Label Label14;
		internal System.Windows.Forms.Label Label23;
		internal System.Windows.Forms.Label Label15;
		internal System.Windows.Forms.TextBox textPhase1;
		internal System.Windows.Forms.TextBox textDuty1;
		internal System.Windows.Forms.TextBox textCur1;
		internal System.Windows.Forms.TextBox textNum1;
		internal System.Windows.Forms.TextBox textFreq1;
		internal System.Windows.Forms.CheckBox chkPwm1;
		internal System.Windows.Forms.GroupBox GroupBox4;
		internal System.Windows.Forms.Label Label25;
		internal System.Windows.Forms.CheckBox chkEnableNum0;
		internal System.Windows.Forms.Label Label9;
		internal System.Windows.Forms.Label Label8;
		internal System.Windows.Forms.Label Label7;
		internal System.Windows.Forms.TrackBar trackPhase0;
		internal System.Windows.Forms.TrackBar trackDuty0;
		internal System.Windows.Forms.TrackBar trackFreq0;
		internal System.Windows.Forms.Label Label6;
		internal System.Windows.Forms.Label Label5;
		internal System.Windows.Forms.Label Label22;
		internal System.Windows.Forms.Label Label4;
		internal System.Windows.Forms.TextBox textPhase0;
		internal System.Windows.Forms.TextBox textDuty0;
		internal System.Windows.Forms.TextBox textCur0;
		internal System.Windows.Forms.TextBox textNum0;
		internal System.Windows.Forms.TextBox textFreq0;
		internal System.Windows.Forms.CheckBox chkPwm0;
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
		#endregion
		/// <summary>
		/// Let code reach channel i's controls by index; the constructor fills them after
		/// InitializeComponent has created the controls.
		/// </summary>
		private System.Windows.Forms.CheckBox[] m_chkPwm = new System.Windows.Forms.CheckBox[3];
		private System.Windows.Forms.CheckBox[] m_chkNum = new System.Windows.Forms.CheckBox[3];
		private System.Windows.Forms.TrackBar[] m_trackFreq = new System.Windows.Forms.TrackBar[3];
		private System.Windows.Forms.TrackBar[] m_trackDuty = new System.Windows.Forms.TrackBar[3];
		private System.Windows.Forms.TrackBar[] m_trackPhase = new System.Windows.Forms.TrackBar[3];
		private System.Windows.Forms.TextBox[] m_textFreq = new System.Windows.Forms.TextBox[3];
		private System.Windows.Forms.TextBox[] m_textDuty = new System.Windows.Forms.TextBox[3];
		private System.Windows.Forms.TextBox[] m_textPhase = new System.Windows.Forms.TextBox[3];
		private System.Windows.Forms.TextBox[] m_textNum = new System.Windows.Forms.TextBox[3];
		private System.Windows.Forms.TextBox[] m_textCur = new System.Windows.Forms.TextBox[3];
		/// <summary>
		/// IntPtr.Zero means no device is connected; nearly every handler checks this first.
		/// </summary>
		private IntPtr m_hDev;
		/// <summary>
		/// Frequency in Hz, kept within 50–100000 by FromText and the frequency trackbar bounds;
		/// duty and phase below are percentages from 0 to 100.
		/// </summary>
		private int[] m_Freq = new int[3];
		private double[] m_dDuty = new double[3];
		private double[] m_dPhase = new double[3];
		/// <summary>
		/// Requested pulse count for each channel, at least 1; it is used only when that channel's
		/// pulse-count box is checked.
		/// </summary>
		private UInt32[] m_Num = new UInt32[3];
		/// <summary>
		/// True from a successful start until stop or disconnect; it decides which controls stay
		/// editable.
		/// </summary>
		private bool m_blStart;
		/// <summary>
		/// Set by any channel text box edit; the Leave handlers require it before sending values to
		/// the hardware.
		/// </summary>
		private bool m_blTextChanged;

		public Form1()
		{
			//
			// Windows フォーム デザイナ サポートに必要です。
			//
			InitializeComponent();

			// These defaults match the designer's initial text and trackbar values, so fields and
			// controls agree at startup.
			m_hDev = IntPtr.Zero;
			m_Freq[0] = 10000; m_Freq[1] = 10000; m_Freq[2] = 10000;
			m_dDuty[0] = 50; m_dDuty[1] = 50; m_dDuty[2] = 50;
			m_dPhase[0] = 0; m_dPhase[1] = 0; m_dPhase[2] = 0;
			m_Num[0] = 1; m_Num[1] = 1; m_Num[2] = 1;
			// Must come after InitializeComponent, because the control fields are null until then.
			m_chkPwm[0] = chkPwm0; m_chkNum[0] = chkEnableNum0; m_trackFreq[0] = trackFreq0; m_trackDuty[0] = trackDuty0; m_trackPhase[0] = trackPhase0; m_textFreq[0] = textFreq0; m_textDuty[0] = textDuty0; m_textPhase[0] = textPhase0; m_textNum[0] = textNum0; m_textCur[0] = textCur0;
			m_chkPwm[1] = chkPwm1; m_chkNum[1] = chkEnableNum1; m_trackFreq[1] = trackFreq1; m_trackDuty[1] = trackDuty1; m_trackPhase[1] = trackPhase1; m_textFreq[1] = textFreq1; m_textDuty[1] = textDuty1; m_textPhase[1] = textPhase1; m_textNum[1] = textNum1; m_textCur[1] = textCur1;
			m_chkPwm[2] = chkPwm2; m_chkNum[2] = chkEnableNum2; m_trackFreq[2] = trackFreq2; m_trackDuty[2] = trackDuty2; m_trackPhase[2] = trackPhase2; m_textFreq[2] = textFreq2; m_textDuty[2] = textDuty2; m_textPhase[2] = textPhase2; m_textNum[2] = textNum2; m_textCur[2] = textCur2;
			m_blTextChanged = false;
			m_blStart = false;
		}

		/// <summary>
		/// 使用されているリソースに後処理を実行します。
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows フォーム デザイナで生成されたコード
		/// <summary>
		/// デザイナ サポートに必要なメソッドです。このメソッドの内容を
		/// コード エディタで変更しないでください。
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.btnStop = new System.Windows.Forms.Button();
			this.btnStart = new System.Windows.Forms.Button();
			this.GroupBox6 = new System.Windows.Forms.GroupBox();
			this.Label27 = new System.Windows.Forms.Label();
			this.chkEnableNum2 = new System.Windows.Forms.CheckBox();
			this.Label16 = new System.Windows.Forms.Label();
			this.Label17 = new System.Windows.Forms.Label();
			this.Label18 = new System.Windows.Forms.Label();
			this.trackPhase2 = new System.Windows.Forms.TrackBar();
			this.trackDuty2 = new System.Windows.Forms.TrackBar();
			this.trackFreq2 = new System.Windows.Forms.TrackBar();
			this.Label19 = new System.Windows.Forms.Label();
			this.Label20 = new System.Windows.Forms.Label();
			this.Label24 = new System.Windows.Forms.Label();
			this.Label21 = new System.Windows.Forms.Label();
			this.textPhase2 = new System.Windows.Forms.TextBox();
			this.textDuty2 = new System.Windows.Forms.TextBox();
			this.textCur2 = new System.Windows.Forms.TextBox();
			this.textNum2 = new System.Windows.Forms.TextBox();
			this.textFreq2 = new System.Windows.Forms.TextBox();
			this.chkPwm2 = new System.Windows.Forms.CheckBox();
			this.GroupBox5 = new System.Windows.Forms.GroupBox();
			this.Label26 = new System.Windows.Forms.Label();
			this.chkEnableNum1 = new System.Windows.Forms.CheckBox();
			this.Label10 = new System.Windows.Forms.Label();
			this.Label11 = new System.Windows.Forms.Label();
			this.Label12 = new System.Windows.Forms.Label();
			this.trackPhase1 = new System.Windows.Forms.TrackBar();
			this.trackDuty1 = new System.Windows.Forms.TrackBar();
			this.trackFreq1 = new System.Windows.Forms.TrackBar();
			this.Label13 = new System.Windows.Forms.Label();
			this.Label14 = new System.Windows.Forms.Label();
			this.Label23 = new System.Windows.Forms.Label();
			this.Label15 = new System.Windows.Forms.Label();
			this.textPhase1 = new System.Windows.Forms.TextBox();
			this.textDuty1 = new System.Windows.Forms.TextBox();
			this.textCur1 = new System.Windows.Forms.TextBox();
			this.textNum1 = new System.Windows.Forms.TextBox();
			this.textFreq1 = new System.Windows.Forms.TextBox();
			this.chkPwm1 = new System.Windows.Forms.CheckBox();
			this.GroupBox4 = new System.Windows.Forms.GroupBox();
			this.Label25 = new System.Windows.Forms.Label();
			this.chkEnableNum0 = new System.Windows.Forms.CheckBox();
			this.Label9 = new System.Windows.Forms.Label();
			this.Label8 = new System.Windows.Forms.Label();
			this.Label7 = new System.Windows.Forms.Label();
			this.trackPhase0 = new System.Windows.Forms.TrackBar();
			this.trackDuty0 = new System.Windows.Forms.TrackBar();
			this.trackFreq0 = new System.Windows.Forms.TrackBar();
			this.Label6 = new System.Windows.Forms.Label();
			this.Label5 = new System.Windows.Forms.Label();
			this.Label22 = new System.Windows.Forms.Label();
			this.Label4 = new System.Windows.Forms.Label();
			this.textPhase0 = new System.Windows.Forms.TextBox();
			this.textDuty0 = new System.Windows.Forms.TextBox();
			this.textCur0 = new System.Windows.Forms.TextBox();
			this.textNum0 = new System.Windows.Forms.TextBox();
			this.textFreq0 = new System.Windows.Forms.TextBox();
			this.chkPwm0 = new System.Windows.Forms.CheckBox();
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
			this.GroupBox6.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.trackPhase2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackDuty2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackFreq2)).BeginInit();
			this.GroupBox5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.trackPhase1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackDuty1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackFreq1)).BeginInit();
			this.GroupBox4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.trackPhase0)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackDuty0)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.trackFreq0)).BeginInit();
			this.GroupBox3.SuspendLayout();
			this.GroupBox1.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.SuspendLayout();
			// 
			// btnStop
			// 
			this.btnStop.Enabled = false;
			this.btnStop.Location = new System.Drawing.Point(412, 130);
			this.btnStop.Name = "btnStop";
			this.btnStop.Size = new System.Drawing.Size(75, 23);
			this.btnStop.TabIndex = 258;
			this.btnStop.Text = "出力停止";
			this.btnStop.UseVisualStyleBackColor = true;
			this.btnStop.Click += new System.EventHandler(this.btnStop_Click);
			// 
			// btnStart
			// 
			this.btnStart.Enabled = false;
			this.btnStart.Location = new System.Drawing.Point(412, 102);
			this.btnStart.Name = "btnStart";
			this.btnStart.Size = new System.Drawing.Size(75, 23);
			this.btnStart.TabIndex = 257;
			this.btnStart.Text = "出力開始";
			this.btnStart.UseVisualStyleBackColor = true;
			this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
			// 
			// GroupBox6
			// 
			this.GroupBox6.Controls.Add(this.Label27);
			this.GroupBox6.Controls.Add(this.chkEnableNum2);
			this.GroupBox6.Controls.Add(this.Label16);
			this.GroupBox6.Controls.Add(this.Label17);
			this.GroupBox6.Controls.Add(this.Label18);
			this.GroupBox6.Controls.Add(this.trackPhase2);
			this.GroupBox6.Controls.Add(this.trackDuty2);
			this.GroupBox6.Controls.Add(this.trackFreq2);
			this.GroupBox6.Controls.Add(this.Label19);
			this.GroupBox6.Controls.Add(this.Label20);
			this.GroupBox6.Controls.Add(this.Label24);
			this.GroupBox6.Controls.Add(this.Label21);
			this.GroupBox6.Controls.Add(this.textPhase2);
			this.GroupBox6.Controls.Add(this.textDuty2);
			this.GroupBox6.Controls.Add(this.textCur2);
			this.GroupBox6.Controls.Add(this.textNum2);
			this.GroupBox6.Controls.Add(this.textFreq2);
			this.GroupBox6.Controls.Add(this.chkPwm2);
			this.GroupBox6.Location = new System.Drawing.Point(12, 403);
			this.GroupBox6.Name = "GroupBox6";
			this.GroupBox6.Size = new System.Drawing.Size(474, 116);
			this.GroupBox6.TabIndex = 261;
			this.GroupBox6.TabStop = false;
			this.GroupBox6.Text = "2ch. - TIOCA2から出力されます";
			// 
			// Label27
			// 
			this.Label27.AutoSize = true;
			this.Label27.Location = new System.Drawing.Point(356, 19);
			this.Label27.Name = "Label27";
			this.Label27.Size = new System.Drawing.Size(11, 12);
			this.Label27.TabIndex = 8;
			this.Label27.Text = "/";
			// 
			// chkEnableNum2
			// 
			this.chkEnableNum2.AutoSize = true;
			this.chkEnableNum2.Enabled = false;
			this.chkEnableNum2.Location = new System.Drawing.Point(152, 18);
			this.chkEnableNum2.Name = "chkEnableNum2";
			this.chkEnableNum2.Size = new System.Drawing.Size(117, 16);
			this.chkEnableNum2.TabIndex = 7;
			this.chkEnableNum2.Text = "パルス数を指定する";
			this.chkEnableNum2.UseVisualStyleBackColor = true;
			this.chkEnableNum2.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// Label16
			// 
			this.Label16.AutoSize = true;
			this.Label16.Location = new System.Drawing.Point(6, 93);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(29, 12);
			this.Label16.TabIndex = 4;
			this.Label16.Text = "位相";
			// 
			// Label17
			// 
			this.Label17.AutoSize = true;
			this.Label17.Location = new System.Drawing.Point(6, 68);
			this.Label17.Name = "Label17";
			this.Label17.Size = new System.Drawing.Size(49, 12);
			this.Label17.TabIndex = 4;
			this.Label17.Text = "デューティ";
			// 
			// Label18
			// 
			this.Label18.AutoSize = true;
			this.Label18.Location = new System.Drawing.Point(6, 43);
			this.Label18.Name = "Label18";
			this.Label18.Size = new System.Drawing.Size(41, 12);
			this.Label18.TabIndex = 4;
			this.Label18.Text = "周波数";
			// 
			// trackPhase2
			// 
			this.trackPhase2.AutoSize = false;
			this.trackPhase2.Enabled = false;
			this.trackPhase2.Location = new System.Drawing.Point(61, 90);
			this.trackPhase2.Maximum = 100;
			this.trackPhase2.Name = "trackPhase2";
			this.trackPhase2.Size = new System.Drawing.Size(306, 19);
			this.trackPhase2.TabIndex = 5;
			this.trackPhase2.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackPhase2.Scroll += new System.EventHandler(this.trackPhase2_Scroll);
			// 
			// trackDuty2
			// 
			this.trackDuty2.AutoSize = false;
			this.trackDuty2.Enabled = false;
			this.trackDuty2.Location = new System.Drawing.Point(61, 65);
			this.trackDuty2.Maximum = 100;
			this.trackDuty2.Name = "trackDuty2";
			this.trackDuty2.Size = new System.Drawing.Size(306, 19);
			this.trackDuty2.TabIndex = 3;
			this.trackDuty2.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackDuty2.Value = 50;
			this.trackDuty2.Scroll += new System.EventHandler(this.trackDuty2_Scroll);
			// 
			// trackFreq2
			// 
			this.trackFreq2.AutoSize = false;
			this.trackFreq2.Enabled = false;
			this.trackFreq2.Location = new System.Drawing.Point(61, 40);
			this.trackFreq2.Maximum = 100000;
			this.trackFreq2.Minimum = 50;
			this.trackFreq2.Name = "trackFreq2";
			this.trackFreq2.Size = new System.Drawing.Size(306, 19);
			this.trackFreq2.TabIndex = 1;
			this.trackFreq2.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackFreq2.Value = 10000;
			this.trackFreq2.Scroll += new System.EventHandler(this.trackFreq2_Scroll);
			// 
			// Label19
			// 
			this.Label19.AutoSize = true;
			this.Label19.Location = new System.Drawing.Point(447, 93);
			this.Label19.Name = "Label19";
			this.Label19.Size = new System.Drawing.Size(11, 12);
			this.Label19.TabIndex = 2;
			this.Label19.Text = "%";
			// 
			// Label20
			// 
			this.Label20.AutoSize = true;
			this.Label20.Location = new System.Drawing.Point(447, 68);
			this.Label20.Name = "Label20";
			this.Label20.Size = new System.Drawing.Size(11, 12);
			this.Label20.TabIndex = 2;
			this.Label20.Text = "%";
			// 
			// Label24
			// 
			this.Label24.AutoSize = true;
			this.Label24.Location = new System.Drawing.Point(447, 18);
			this.Label24.Name = "Label24";
			this.Label24.Size = new System.Drawing.Size(17, 12);
			this.Label24.TabIndex = 2;
			this.Label24.Text = "回";
			// 
			// Label21
			// 
			this.Label21.AutoSize = true;
			this.Label21.Location = new System.Drawing.Point(447, 43);
			this.Label21.Name = "Label21";
			this.Label21.Size = new System.Drawing.Size(18, 12);
			this.Label21.TabIndex = 2;
			this.Label21.Text = "Hz";
			// 
			// textPhase2
			// 
			this.textPhase2.Enabled = false;
			this.textPhase2.Location = new System.Drawing.Point(373, 90);
			this.textPhase2.Name = "textPhase2";
			this.textPhase2.Size = new System.Drawing.Size(69, 19);
			this.textPhase2.TabIndex = 6;
			this.textPhase2.Text = "0.0";
			this.textPhase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textPhase2.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textPhase2.Leave += new System.EventHandler(this.text2_Leave);
			// 
			// textDuty2
			// 
			this.textDuty2.Enabled = false;
			this.textDuty2.Location = new System.Drawing.Point(373, 65);
			this.textDuty2.Name = "textDuty2";
			this.textDuty2.Size = new System.Drawing.Size(69, 19);
			this.textDuty2.TabIndex = 4;
			this.textDuty2.Text = "50.0";
			this.textDuty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textDuty2.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textDuty2.Leave += new System.EventHandler(this.text2_Leave);
			// 
			// textCur2
			// 
			this.textCur2.Location = new System.Drawing.Point(281, 15);
			this.textCur2.Name = "textCur2";
			this.textCur2.ReadOnly = true;
			this.textCur2.Size = new System.Drawing.Size(69, 19);
			this.textCur2.TabIndex = 2;
			this.textCur2.Text = "0";
			this.textCur2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// textNum2
			// 
			this.textNum2.Enabled = false;
			this.textNum2.Location = new System.Drawing.Point(373, 15);
			this.textNum2.Name = "textNum2";
			this.textNum2.Size = new System.Drawing.Size(69, 19);
			this.textNum2.TabIndex = 2;
			this.textNum2.Text = "1";
			this.textNum2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textNum2.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textNum2.Leave += new System.EventHandler(this.text2_Leave);
			// 
			// textFreq2
			// 
			this.textFreq2.Enabled = false;
			this.textFreq2.Location = new System.Drawing.Point(373, 40);
			this.textFreq2.Name = "textFreq2";
			this.textFreq2.Size = new System.Drawing.Size(69, 19);
			this.textFreq2.TabIndex = 2;
			this.textFreq2.Text = "10000";
			this.textFreq2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textFreq2.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textFreq2.Leave += new System.EventHandler(this.text2_Leave);
			// 
			// chkPwm2
			// 
			this.chkPwm2.AutoSize = true;
			this.chkPwm2.Enabled = false;
			this.chkPwm2.Location = new System.Drawing.Point(6, 18);
			this.chkPwm2.Name = "chkPwm2";
			this.chkPwm2.Size = new System.Drawing.Size(140, 16);
			this.chkPwm2.TabIndex = 0;
			this.chkPwm2.Text = "このチャンネルを使用する";
			this.chkPwm2.UseVisualStyleBackColor = true;
			this.chkPwm2.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// GroupBox5
			// 
			this.GroupBox5.Controls.Add(this.Label26);
			this.GroupBox5.Controls.Add(this.chkEnableNum1);
			this.GroupBox5.Controls.Add(this.Label10);
			this.GroupBox5.Controls.Add(this.Label11);
			this.GroupBox5.Controls.Add(this.Label12);
			this.GroupBox5.Controls.Add(this.trackPhase1);
			this.GroupBox5.Controls.Add(this.trackDuty1);
			this.GroupBox5.Controls.Add(this.trackFreq1);
			this.GroupBox5.Controls.Add(this.Label13);
			this.GroupBox5.Controls.Add(this.Label14);
			this.GroupBox5.Controls.Add(this.Label23);
			this.GroupBox5.Controls.Add(this.Label15);
			this.GroupBox5.Controls.Add(this.textPhase1);
			this.GroupBox5.Controls.Add(this.textDuty1);
			this.GroupBox5.Controls.Add(this.textCur1);
			this.GroupBox5.Controls.Add(this.textNum1);
			this.GroupBox5.Controls.Add(this.textFreq1);
			this.GroupBox5.Controls.Add(this.chkPwm1);
			this.GroupBox5.Location = new System.Drawing.Point(12, 281);
			this.GroupBox5.Name = "GroupBox5";
			this.GroupBox5.Size = new System.Drawing.Size(474, 116);
			this.GroupBox5.TabIndex = 260;
			this.GroupBox5.TabStop = false;
			this.GroupBox5.Text = "1ch. - TIOCA1から出力されます";
			// 
			// Label26
			// 
			this.Label26.AutoSize = true;
			this.Label26.Location = new System.Drawing.Point(356, 19);
			this.Label26.Name = "Label26";
			this.Label26.Size = new System.Drawing.Size(11, 12);
			this.Label26.TabIndex = 8;
			this.Label26.Text = "/";
			// 
			// chkEnableNum1
			// 
			this.chkEnableNum1.AutoSize = true;
			this.chkEnableNum1.Enabled = false;
			this.chkEnableNum1.Location = new System.Drawing.Point(152, 18);
			this.chkEnableNum1.Name = "chkEnableNum1";
			this.chkEnableNum1.Size = new System.Drawing.Size(117, 16);
			this.chkEnableNum1.TabIndex = 7;
			this.chkEnableNum1.Text = "パルス数を指定する";
			this.chkEnableNum1.UseVisualStyleBackColor = true;
			this.chkEnableNum1.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// Label10
			// 
			this.Label10.AutoSize = true;
			this.Label10.Location = new System.Drawing.Point(6, 93);
			this.Label10.Name = "Label10";
			this.Label10.Size = new System.Drawing.Size(29, 12);
			this.Label10.TabIndex = 4;
			this.Label10.Text = "位相";
			// 
			// Label11
			// 
			this.Label11.AutoSize = true;
			this.Label11.Location = new System.Drawing.Point(6, 68);
			this.Label11.Name = "Label11";
			this.Label11.Size = new System.Drawing.Size(49, 12);
			this.Label11.TabIndex = 4;
			this.Label11.Text = "デューティ";
			// 
			// Label12
			// 
			this.Label12.AutoSize = true;
			this.Label12.Location = new System.Drawing.Point(6, 43);
			this.Label12.Name = "Label12";
			this.Label12.Size = new System.Drawing.Size(41, 12);
			this.Label12.TabIndex = 4;
			this.Label12.Text = "周波数";
			// 
			// trackPhase1
			// 
			this.trackPhase1.AutoSize = false;
			this.trackPhase1.Enabled = false;
			this.trackPhase1.Location = new System.Drawing.Point(61, 90);
			this.trackPhase1.Maximum = 100;
			this.trackPhase1.Name = "trackPhase1";
			this.trackPhase1.Size = new System.Drawing.Size(306, 19);
			this.trackPhase1.TabIndex = 5;
			this.trackPhase1.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackPhase1.Scroll += new System.EventHandler(this.trackPhase1_Scroll);
			// 
			// trackDuty1
			// 
			this.trackDuty1.AutoSize = false;
			this.trackDuty1.Enabled = false;
			this.trackDuty1.Location = new System.Drawing.Point(61, 65);
			this.trackDuty1.Maximum = 100;
			this.trackDuty1.Name = "trackDuty1";
			this.trackDuty1.Size = new System.Drawing.Size(306, 19);
			this.trackDuty1.TabIndex = 3;
			this.trackDuty1.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackDuty1.Value = 50;
			this.trackDuty1.Scroll += new System.EventHandler(this.trackDuty1_Scroll);
			// 
			// trackFreq1
			// 
			this.trackFreq1.AutoSize = false;
			this.trackFreq1.Enabled = false;
			this.trackFreq1.Location = new System.Drawing.Point(61, 40);
			this.trackFreq1.Maximum = 100000;
			this.trackFreq1.Minimum = 50;
			this.trackFreq1.Name = "trackFreq1";
			this.trackFreq1.Size = new System.Drawing.Size(306, 19);
			this.trackFreq1.TabIndex = 1;
			this.trackFreq1.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackFreq1.Value = 10000;
			this.trackFreq1.Scroll += new System.EventHandler(this.trackFreq1_Scroll);
			// 
			// Label13
			// 
			this.Label13.AutoSize = true;
			this.Label13.Location = new System.Drawing.Point(447, 93);
			this.Label13.Name = "Label13";
			this.Label13.Size = new System.Drawing.Size(11, 12);
			this.Label13.TabIndex = 2;
			this.Label13.Text = "%";
			// 
			// Label14
			// 
			this.Label14.AutoSize = true;
			this.Label14.Location = new System.Drawing.Point(447, 68);
			this.Label14.Name = "Label14";
			this.Label14.Size = new System.Drawing.Size(11, 12);
			this.Label14.TabIndex = 2;
			this.Label14.Text = "%";
			// 
			// Label23
			// 
			this.Label23.AutoSize = true;
			this.Label23.Location = new System.Drawing.Point(447, 19);
			this.Label23.Name = "Label23";
			this.Label23.Size = new System.Drawing.Size(17, 12);
			this.Label23.TabIndex = 2;
			this.Label23.Text = "回";
			// 
			// Label15
			// 
			this.Label15.AutoSize = true;
			this.Label15.Location = new System.Drawing.Point(447, 43);
			this.Label15.Name = "Label15";
			this.Label15.Size = new System.Drawing.Size(18, 12);
			this.Label15.TabIndex = 2;
			this.Label15.Text = "Hz";
			// 
			// textPhase1
			// 
			this.textPhase1.Enabled = false;
			this.textPhase1.Location = new System.Drawing.Point(373, 90);
			this.textPhase1.Name = "textPhase1";
			this.textPhase1.Size = new System.Drawing.Size(69, 19);
			this.textPhase1.TabIndex = 6;
			this.textPhase1.Text = "0.0";
			this.textPhase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textPhase1.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textPhase1.Leave += new System.EventHandler(this.text1_Leave);
			// 
			// textDuty1
			// 
			this.textDuty1.Enabled = false;
			this.textDuty1.Location = new System.Drawing.Point(373, 65);
			this.textDuty1.Name = "textDuty1";
			this.textDuty1.Size = new System.Drawing.Size(69, 19);
			this.textDuty1.TabIndex = 4;
			this.textDuty1.Text = "50.0";
			this.textDuty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textDuty1.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textDuty1.Leave += new System.EventHandler(this.text1_Leave);
			// 
			// textCur1
			// 
			this.textCur1.Location = new System.Drawing.Point(281, 15);
			this.textCur1.Name = "textCur1";
			this.textCur1.ReadOnly = true;
			this.textCur1.Size = new System.Drawing.Size(69, 19);
			this.textCur1.TabIndex = 2;
			this.textCur1.Text = "0";
			this.textCur1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// textNum1
			// 
			this.textNum1.Enabled = false;
			this.textNum1.Location = new System.Drawing.Point(373, 15);
			this.textNum1.Name = "textNum1";
			this.textNum1.Size = new System.Drawing.Size(69, 19);
			this.textNum1.TabIndex = 2;
			this.textNum1.Text = "1";
			this.textNum1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textNum1.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textNum1.Leave += new System.EventHandler(this.text1_Leave);
			// 
			// textFreq1
			// 
			this.textFreq1.Enabled = false;
			this.textFreq1.Location = new System.Drawing.Point(373, 40);
			this.textFreq1.Name = "textFreq1";
			this.textFreq1.Size = new System.Drawing.Size(69, 19);
			this.textFreq1.TabIndex = 2;
			this.textFreq1.Text = "10000";
			this.textFreq1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textFreq1.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textFreq1.Leave += new System.EventHandler(this.text1_Leave);
			// 
			// chkPwm1
			// 
			this.chkPwm1.AutoSize = true;
			this.chkPwm1.Enabled = false;
			this.chkPwm1.Location = new System.Drawing.Point(6, 18);
			this.chkPwm1.Name = "chkPwm1";
			this.chkPwm1.Size = new System.Drawing.Size(140, 16);
			this.chkPwm1.TabIndex = 0;
			this.chkPwm1.Text = "このチャンネルを使用する";
			this.chkPwm1.UseVisualStyleBackColor = true;
			this.chkPwm1.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// GroupBox4
			// 
			this.GroupBox4.Controls.Add(this.Label25);
			this.GroupBox4.Controls.Add(this.chkEnableNum0);
			this.GroupBox4.Controls.Add(this.Label9);
			this.GroupBox4.Controls.Add(this.Label8);
			this.GroupBox4.Controls.Add(this.Label7);
			this.GroupBox4.Controls.Add(this.trackPhase0);
			this.GroupBox4.Controls.Add(this.trackDuty0);
			this.GroupBox4.Controls.Add(this.trackFreq0);
			this.GroupBox4.Controls.Add(this.Label6);
			this.GroupBox4.Controls.Add(this.Label5);
			this.GroupBox4.Controls.Add(this.Label22);
			this.GroupBox4.Controls.Add(this.Label4);
			this.GroupBox4.Controls.Add(this.textPhase0);
			this.GroupBox4.Controls.Add(this.textDuty0);
			this.GroupBox4.Controls.Add(this.textCur0);
			this.GroupBox4.Controls.Add(this.textNum0);
			this.GroupBox4.Controls.Add(this.textFreq0);
			this.GroupBox4.Controls.Add(this.chkPwm0);
			this.GroupBox4.Location = new System.Drawing.Point(12, 159);
			this.GroupBox4.Name = "GroupBox4";
			this.GroupBox4.Size = new System.Drawing.Size(474, 116);
			this.GroupBox4.TabIndex = 259;
			this.GroupBox4.TabStop = false;
			this.GroupBox4.Text = "0ch. - TIOCA0から出力されます";
			// 
			// Label25
			// 
			this.Label25.AutoSize = true;
			this.Label25.Location = new System.Drawing.Point(356, 18);
			this.Label25.Name = "Label25";
			this.Label25.Size = new System.Drawing.Size(11, 12);
			this.Label25.TabIndex = 8;
			this.Label25.Text = "/";
			// 
			// chkEnableNum0
			// 
			this.chkEnableNum0.AutoSize = true;
			this.chkEnableNum0.Enabled = false;
			this.chkEnableNum0.Location = new System.Drawing.Point(152, 18);
			this.chkEnableNum0.Name = "chkEnableNum0";
			this.chkEnableNum0.Size = new System.Drawing.Size(117, 16);
			this.chkEnableNum0.TabIndex = 7;
			this.chkEnableNum0.Text = "パルス数を指定する";
			this.chkEnableNum0.UseVisualStyleBackColor = true;
			this.chkEnableNum0.CheckedChanged += new System.EventHandler(this.CheckedChanged);
			// 
			// Label9
			// 
			this.Label9.AutoSize = true;
			this.Label9.Location = new System.Drawing.Point(6, 93);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(29, 12);
			this.Label9.TabIndex = 4;
			this.Label9.Text = "位相";
			// 
			// Label8
			// 
			this.Label8.AutoSize = true;
			this.Label8.Location = new System.Drawing.Point(6, 68);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(49, 12);
			this.Label8.TabIndex = 4;
			this.Label8.Text = "デューティ";
			// 
			// Label7
			// 
			this.Label7.AutoSize = true;
			this.Label7.Location = new System.Drawing.Point(6, 43);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(41, 12);
			this.Label7.TabIndex = 4;
			this.Label7.Text = "周波数";
			// 
			// trackPhase0
			// 
			this.trackPhase0.AutoSize = false;
			this.trackPhase0.Enabled = false;
			this.trackPhase0.Location = new System.Drawing.Point(61, 90);
			this.trackPhase0.Maximum = 100;
			this.trackPhase0.Name = "trackPhase0";
			this.trackPhase0.Size = new System.Drawing.Size(306, 19);
			this.trackPhase0.TabIndex = 5;
			this.trackPhase0.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackPhase0.Scroll += new System.EventHandler(this.trackPhase0_Scroll);
			// 
			// trackDuty0
			// 
			this.trackDuty0.AutoSize = false;
			this.trackDuty0.Enabled = false;
			this.trackDuty0.Location = new System.Drawing.Point(61, 65);
			this.trackDuty0.Maximum = 100;
			this.trackDuty0.Name = "trackDuty0";
			this.trackDuty0.Size = new System.Drawing.Size(306, 19);
			this.trackDuty0.TabIndex = 3;
			this.trackDuty0.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackDuty0.Value = 50;
			this.trackDuty0.Scroll += new System.EventHandler(this.trackDuty0_Scroll);
			// 
			// trackFreq0
			// 
			this.trackFreq0.AutoSize = false;
			this.trackFreq0.Enabled = false;
			this.trackFreq0.Location = new System.Drawing.Point(61, 40);
			this.trackFreq0.Maximum = 100000;
			this.trackFreq0.Minimum = 50;
			this.trackFreq0.Name = "trackFreq0";
			this.trackFreq0.Size = new System.Drawing.Size(306, 19);
			this.trackFreq0.TabIndex = 1;
			this.trackFreq0.TickStyle = System.Windows.Forms.TickStyle.None;
			this.trackFreq0.Value = 10000;
			this.trackFreq0.Scroll += new System.EventHandler(this.trackFreq0_Scroll);
			// 
			// Label6
			// 
			this.Label6.AutoSize = true;
			this.Label6.Location = new System.Drawing.Point(447, 93);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(11, 12);
			this.Label6.TabIndex = 2;
			this.Label6.Text = "%";
			// 
			// Label5
			// 
			this.Label5.AutoSize = true;
			this.Label5.Location = new System.Drawing.Point(447, 68);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(11, 12);
			this.Label5.TabIndex = 2;
			this.Label5.Text = "%";
			// 
			// Label22
			// 
			this.Label22.AutoSize = true;
			this.Label22.Location = new System.Drawing.Point(447, 18);
			this.Label22.Name = "Label22";
			this.Label22.Size = new System.Drawing.Size(17, 12);
			this.Label22.TabIndex = 2;
			this.Label22.Text = "回";
			// 
			// Label4
			// 
			this.Label4.AutoSize = true;
			this.Label4.Location = new System.Drawing.Point(447, 43);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(18, 12);
			this.Label4.TabIndex = 2;
			this.Label4.Text = "Hz";
			// 
			// textPhase0
			// 
			this.textPhase0.Enabled = false;
			this.textPhase0.Location = new System.Drawing.Point(373, 90);
			this.textPhase0.Name = "textPhase0";
			this.textPhase0.Size = new System.Drawing.Size(69, 19);
			this.textPhase0.TabIndex = 6;
			this.textPhase0.Text = "0.0";
			this.textPhase0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textPhase0.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textPhase0.Leave += new System.EventHandler(this.text0_Leave);
			// 
			// textDuty0
			// 
			this.textDuty0.Enabled = false;
			this.textDuty0.Location = new System.Drawing.Point(373, 65);
			this.textDuty0.Name = "textDuty0";
			this.textDuty0.Size = new System.Drawing.Size(69, 19);
			this.textDuty0.TabIndex = 4;
			this.textDuty0.Text = "50.0";
			this.textDuty0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textDuty0.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textDuty0.Leave += new System.EventHandler(this.text0_Leave);
			// 
			// textCur0
			// 
			this.textCur0.Location = new System.Drawing.Point(281, 15);
			this.textCur0.Name = "textCur0";
			this.textCur0.ReadOnly = true;
			this.textCur0.Size = new System.Drawing.Size(69, 19);
			this.textCur0.TabIndex = 2;
			this.textCur0.Text = "0";
			this.textCur0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// textNum0
			// 
			this.textNum0.Enabled = false;
			this.textNum0.Location = new System.Drawing.Point(373, 15);
			this.textNum0.Name = "textNum0";
			this.textNum0.Size = new System.Drawing.Size(69, 19);
			this.textNum0.TabIndex = 2;
			this.textNum0.Text = "1";
			this.textNum0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textNum0.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textNum0.Leave += new System.EventHandler(this.text0_Leave);
			// 
			// textFreq0
			// 
			this.textFreq0.Enabled = false;
			this.textFreq0.Location = new System.Drawing.Point(373, 40);
			this.textFreq0.Name = "textFreq0";
			this.textFreq0.Size = new System.Drawing.Size(69, 19);
			this.textFreq0.TabIndex = 2;
			this.textFreq0.Text = "10000";
			this.textFreq0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.textFreq0.TextChanged += new System.EventHandler(this.text_TextChanged);
			this.textFreq0.Leave += new System.EventHandler(this.text0_Leave);
			// 
			// chkPwm0
			// 
			this.chkPwm0.AutoSize = true;
			this.chkPwm0.Enabled = false;
			this.chkPwm0.Location = new System.Drawing.Point(6, 18);
			this.chkPwm0.Name = "chkPwm0";
			this.chkPwm0.Size = new System.Drawing.Size(140, 16);
			this.chkPwm0.TabIndex = 0;
			this.chkPwm0.Text = "このチャンネルを使用する";
			this.chkPwm0.UseVisualStyleBackColor = true;
			this.chkPwm0.CheckedChanged += new System.EventHandler(this.CheckedChanged);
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
			this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
			// 
			// CloseBtn
			// 
			CloseBtn.Location = new System.Drawing.Point(411, 12);
			CloseBtn.Name = "CloseBtn";
			CloseBtn.Size = new System.Drawing.Size(75, 23);
			CloseBtn.TabIndex = 262;
			CloseBtn.Text = "終了";
			CloseBtn.UseVisualStyleBackColor = true;
			CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
			// 
			// Form1
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6, 12);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(500, 531);
			this.Controls.Add(this.btnStop);
			this.Controls.Add(this.btnStart);
			this.Controls.Add(this.GroupBox6);
			this.Controls.Add(this.GroupBox5);
			this.Controls.Add(this.GroupBox4);
			this.Controls.Add(CloseBtn);
			this.Controls.Add(this.GroupBox3);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.Name = "Form1";
			this.Text = "PwmSample";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
			this.GroupBox6.ResumeLayout(false);
			this.GroupBox6.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.trackPhase2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackDuty2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackFreq2)).EndInit();
			this.GroupBox5.ResumeLayout(false);
			this.GroupBox5.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.trackPhase1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackDuty1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackFreq1)).EndInit();
			this.GroupBox4.ResumeLayout(false);
			this.GroupBox4.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.trackPhase0)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackDuty0)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.trackFreq0)).EndInit();
			this.GroupBox3.ResumeLayout(false);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.GroupBox2.ResumeLayout(false);
			this.GroupBox2.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// エラーメッセージ表示
		/// </summary>
		private void ErrMsgBox(string str)
		{
			MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
		}
		/// <summary>
		/// Shows the status as eight hex digits; for example, a status of 0x1F is printed as
		/// 0000001F.
		/// </summary>
		private string GetErrMsg(IO.TWB.STATUS tw_status)
		{
			return string.Format("エラーが発生しました。TW_STATUS = {0,0:X8}(HEX)", (UInt32)tw_status);
		}

		/// <summary>
		/// Closeボタン
		/// </summary>
		private void CloseBtn_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		/// <summary>
		/// 「装置番号を指定して接続」ボタン
		/// </summary>
		private void Connect_Click(object sender, EventArgs e)
		{
			IO.TWB.STATUS tw_status;
			int device_number;

			// Already connected, so the click is ignored and the open handle is not overwritten.
			if (m_hDev != IntPtr.Zero)
				return;

			if (int.TryParse(textNumber.Text, out device_number) == false) {
				ErrMsgBox("装置番号に数値を入力してください。");
				return;
			}
			if (device_number < 0 || device_number > 65535) {
				ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
				return;
			}
			//ハンドルの取得
			IO.TWB.Open(out m_hDev, null, device_number, IO.TWB.OPEN_OPT.OPEN_EXCLUSIVE | IO.TWB.OPEN_OPT.BACKGROUND);

			// A failed open is detected by the handle staying zero, not by a status code.
			if(m_hDev == IntPtr.Zero) {
				ErrMsgBox("デバイスが見つかりませんでした。");
				return;
			}

			//初期化
			tw_status = IO.TWB.Initialize(m_hDev, IO.TWB.INIT_OPT.ALL);
			if (tw_status != IO.TWB.STATUS.TW_OK) {
				// Closes the handle just opened and resets the buttons; since m_blStart is false,
				// no port or timer shutdown runs.
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
				return;
			}
			Connect.Enabled = false;
			AddressConnect.Enabled = false;
			Disconnect.Enabled = true;
			UpdateControlEnable();
		}

		/// <summary>
		/// 「アドレスを指定して接続」ボタン
		/// </summary>
		private void AddressConnect_Click(object sender, EventArgs e)
		{
			// Same flow as Connect_Click, except the address text is passed to the API without any
			// checks here.
			if (m_hDev != IntPtr.Zero)
				return;
			//ハンドルの取得
			IO.TWB.OpenByAddress(out m_hDev, textAddress.Text, IO.TWB.OPEN_OPT.IF_ANY);
			if(m_hDev == IntPtr.Zero) {
				ErrMsgBox("デバイスが見つかりませんでした。");
				return;
			}
			//初期化
			IO.TWB.STATUS tw_status;
			tw_status = IO.TWB.Initialize(m_hDev, IO.TWB.INIT_OPT.ALL);
			if(tw_status != IO.TWB.STATUS.TW_OK) {
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
				return;
			}
			Connect.Enabled = false;
			AddressConnect.Enabled = false;
			Disconnect.Enabled = true;
			UpdateControlEnable();
		}

		/// <summary>
		/// 「切断」ボタン
		/// </summary>
		private void Disconnect_Click(object sender, EventArgs e)
		{
			if (m_hDev == IntPtr.Zero)
				return;
			// The port and timers are shut down only while output is running; the handle is closed
			// whether or not this shutdown succeeds.
			if(m_blStart == true) {
				if(IO.TWB.PortWrite(m_hDev, IO.TWB.WPORT.PA, 0, 0x54) == IO.TWB.STATUS.TW_OK) {
					IO.TWB.PortSetDir(m_hDev, IO.TWB.RWPORT.PA, 0x54);
					//カウンタの停止
					for(int i = 0; i <= 2; ++ i)
					IO.TWB.TimerSetMode(m_hDev, i, IO.TWB.TIMER_MODE.DISABLE);
					IO.TWB.TimerSetLevel(m_hDev, 0);
				}
			}

			//ハンドルをリリース
			IO.TWB.Close(m_hDev);
			// Clearing the handle and flag and stopping the timer together keeps later handlers
			// and ticks from using the closed device.
			m_hDev = IntPtr.Zero;
			m_blStart = false;
			timer1.Enabled = false;
			Connect.Enabled = true;
			AddressConnect.Enabled = true;
			Disconnect.Enabled = false;
			UpdateControlEnable();
		}

		/// <summary>
		/// フォームの終了
		/// </summary>
		private void Form1_FormClosing(object sender, FormClosingEventArgs e)
		{
			//切断
			Disconnect_Click(null, null);
		}

		/// <summary>
		/// コントロールの状態を更新
		/// </summary>
		private void UpdateControlEnable()
		{
			// Start is enabled only when connected and idle; Stop only when connected and running.
			if(m_hDev != IntPtr.Zero && m_blStart == false)
				btnStart.Enabled = true;
			else
				btnStart.Enabled = false;

			if(m_hDev != IntPtr.Zero && m_blStart == true)
				btnStop.Enabled = true;
			else
				btnStop.Enabled = false;

			for(int i = 0; i < 3; ++ i) {
				//チェック ボックス チェック状態
				if(m_hDev != IntPtr.Zero && m_blStart == false) {
					m_chkPwm[i].Enabled = true;
					m_chkNum[i].Enabled = true;
				} else {
					m_chkPwm[i].Enabled = false;
					m_chkNum[i].Enabled = false;
				}

				//パルス間隔
				if(m_hDev != IntPtr.Zero && m_chkPwm[i].Checked) {
					m_trackFreq[i].Enabled = true;
					m_trackDuty[i].Enabled = true;
					m_textFreq[i].Enabled = true;
					m_textDuty[i].Enabled = true;
					if (m_blStart == false) {
						m_trackPhase[i].Enabled = true;
						m_textPhase[i].Enabled = true;
						if (m_chkNum[i].Checked) {
							m_textNum[i].Enabled = true;
							m_textNum[i].ReadOnly = false;
						} else
							m_textNum[i].Enabled = false;
					} else {
						m_trackPhase[i].Enabled = false;
						m_textPhase[i].Enabled = false;
						if (m_chkNum[i].Checked) {
							m_textNum[i].Enabled = true;
							m_textNum[i].ReadOnly = true;
						} else
							m_textNum[i].Enabled = false;
					}

				} else {
					m_trackFreq[i].Enabled = false;
					m_trackDuty[i].Enabled = false;
					m_trackPhase[i].Enabled = false;
					m_textFreq[i].Enabled = false;
					m_textDuty[i].Enabled = false;
					m_textPhase[i].Enabled = false;
					m_textNum[i].Enabled = false;
				}
			}

		}

		/// <summary>
		/// ハードウェアにPWM設定
		/// </summary>
		private void UpdatePwmParam(int Ch)
		{
			// Converts percentages to fractions for the API; for example, a duty of 50 is sent as
			// 0.5.
			IO.TWB.STATUS tw_status;
			double Freq = m_Freq[Ch];
			double Duty = m_dDuty[Ch] / 100;
			double Phase;

			// A phase of 100% is sent as 0, so afterwards the box shows 0.0.
			if (m_dPhase[Ch] == 100)
				Phase = 0;
			else
				Phase = m_dPhase[Ch] / 100;

			// The values are passed by ref, and whatever they hold after the call is stored and
			// shown as the applied settings.
			tw_status = IO.TWB.TimerSetPwm(m_hDev, Ch, ref Freq, ref Duty, ref Phase);
			if(tw_status != IO.TWB.STATUS.TW_OK) {
				// After this disconnect, callers detect the failure only through m_hDev being
				// zero.
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
				return;
			}

			// Rounds to the nearest whole Hz; for example, 9999.7 becomes 10000.
			m_Freq[Ch] = (int)(Freq + 0.5);
			m_dDuty[Ch] = Duty * 100;
			m_dPhase[Ch] = Phase * 100;

			m_trackFreq[Ch].Value = m_Freq[Ch];
			m_textFreq[Ch].Text = m_Freq[Ch].ToString();
			m_trackDuty[Ch].Value = (int)(m_dDuty[Ch] + 0.5);
			m_textDuty[Ch].Text = m_dDuty[Ch].ToString("0.0");
			m_trackPhase[Ch].Value = (int)(m_dPhase[Ch] + 0.5);
			m_textPhase[Ch].Text = m_dPhase[Ch].ToString("0.0");
		}

		/// <summary>
		/// パルス出力開始
		/// </summary>
		private void btnStart_Click(object sender, EventArgs e)
		{
			// Bit i is set for each checked channel; for example, channels 0 and 2 give binary
			// 101, which is 5, and all of them start together in TimerStart.
			byte bitMask = 0;

			for (int i = 0; i < 3; ++ i) {
				if(m_chkPwm[i].Checked) {
					IO.TWB.STATUS tw_status;
					bitMask |= (byte)(1 << i);
					tw_status = IO.TWB.TimerSetMode(m_hDev, i, IO.TWB.TIMER_MODE.PWM);
					if(tw_status != IO.TWB.STATUS.TW_OK) {
						Disconnect_Click(null, null);
						ErrMsgBox(GetErrMsg(tw_status));
						return;
					}
					if(m_chkNum[i].Checked) {
						IO.TWB.TimerSetNumOfPulse(m_hDev, i, m_Num[i]);
					}
					// Resets the progress display before the run.
					m_textCur[i].Text = "0";
					UpdatePwmParam(i);
					// UpdatePwmParam may have disconnected after a device error; stop here so no
					// call is made on a zero handle.
					if (m_hDev == IntPtr.Zero)
						return;
				}
			}
			IO.TWB.TimerStart(m_hDev, (IO.TWB.TIMER_BITS)bitMask);
			m_blStart = true;
			UpdateControlEnable();
			// Polling starts only after m_blStart is set and the controls are updated.
			timer1.Enabled = true;
		}

		/// <summary>
		/// パルス出力停止
		/// </summary>
		private void btnStop_Click(object sender, EventArgs e)
		{
			// Same shutdown sequence as in Disconnect_Click, but a failed port call here aborts
			// and disconnects.
			IO.TWB.STATUS tw_status;
			//ポート出力終了
			if((tw_status = IO.TWB.PortWrite(m_hDev, IO.TWB.WPORT.PA, 0, 0x54)) != IO.TWB.STATUS.TW_OK) {
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
				return;
			}
			if((tw_status = IO.TWB.PortSetDir(m_hDev, IO.TWB.RWPORT.PA, 0x54)) != IO.TWB.STATUS.TW_OK) {
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
				return;
			}

			//カウンタの停止
			for(int i = 0; i <= 2; ++ i)
			IO.TWB.TimerSetMode(m_hDev, i, IO.TWB.TIMER_MODE.DISABLE);
			IO.TWB.TimerSetLevel(m_hDev, 0);
			timer1.Enabled = false;
			m_blStart = false;
			UpdateControlEnable();
		}

		/// <summary>
		/// Timer handler that updates progress for channels with a pulse count and stops output
		/// once the status reads zero.
		/// </summary>
		private void timer1_Tick(object sender, EventArgs e)
		{
			// Guards against a tick queued before a disconnect.
			if(m_hDev == IntPtr.Zero)
				return;

			IO.TWB.STATUS tw_status;

			for(int i = 0; i < 3; ++ i) {
				// Progress is read only for channels in use with a pulse count.
				if(m_chkPwm[i].Checked && m_chkNum[i].Checked) {
					UInt32 Count;
					tw_status = IO.TWB.TimerReadNumOfPulse(m_hDev, i, out Count);
					if(tw_status != IO.TWB.STATUS.TW_OK) {
						Disconnect_Click(null, null);
						ErrMsgBox(GetErrMsg(tw_status));
						return;
					}
					// The value read is subtracted from the requested total; for example, 100
					// requested with 30 read shows 70.
					Count = m_Num[i] - Count;
					m_textCur[i].Text = Count.ToString();
				}
			}

			IO.TWB.TIMER_BITS TimerBits;
			tw_status = IO.TWB.TimerReadStatus(m_hDev, out TimerBits);
			if(tw_status != IO.TWB.STATUS.TW_OK) {
				Disconnect_Click(null, null);
				ErrMsgBox(GetErrMsg(tw_status));
				return;
			}

			// A zero status is treated as all channels finished, and btnStop_Click then resets the
			// port, timers and controls.
			if(TimerBits == 0)
				btnStop_Click(null, null);
		}

		/// <summary>
		/// Parses and range-checks all four boxes of one channel, storing them only if every check
		/// passes. Any failure throws ApplicationException, which is caught here and restores all
		/// four boxes from the stored fields. For example, "abc" in the duty box reverts every box
		/// to its last valid value and returns false.
		/// </summary>
		private bool FromText(int Ch)
		{
			int Freq = 0;
			double Duty = 0;
			double Phase = 0;
			UInt32 Num = 0;

			try {
				if(int.TryParse(m_textFreq[Ch].Text, out Freq) == false)
					throw new System.ApplicationException();
				if(double.TryParse(m_textDuty[Ch].Text, out Duty) == false)
					throw new System.ApplicationException();
				if(double.TryParse(m_textPhase[Ch].Text, out Phase) == false)
					throw new System.ApplicationException();
				if(UInt32.TryParse(m_textNum[Ch].Text, out Num) == false)
					throw new System.ApplicationException();

				if(Freq < 50 | Freq > 100000)
					throw new System.ApplicationException();
				if(Duty < 0 | Duty > 100)
					throw new System.ApplicationException();
				if(Phase < 0 | Phase > 100)
					throw new System.ApplicationException();
				if(Num < 1)
					throw new System.ApplicationException();


				m_Freq[Ch] = Freq;
				m_dDuty[Ch] = Duty;
				m_dPhase[Ch] = Phase;
				m_Num[Ch] = Num;

			} catch(System.ApplicationException) {
				// Restoring the text raises TextChanged again, which sets m_blTextChanged.
				m_textFreq[Ch].Text = m_Freq[Ch].ToString();
				m_textDuty[Ch].Text = m_dDuty[Ch].ToString("0.0");
				m_textPhase[Ch].Text = m_dPhase[Ch].ToString("0.0");
				m_textNum[Ch].Text = m_Num[Ch].ToString();
				return false;
			}

			return true;
		}

		private void text_TextChanged(object sender, EventArgs e)
		{
			m_blTextChanged = true;
		}

		/// <summary>
		/// Shared by all six checkboxes, since each one only changes which controls are enabled.
		/// </summary>
		private void CheckedChanged(object sender, EventArgs e)
		{
			UpdateControlEnable();
		}

		private void text0_Leave(object sender, EventArgs e)
		{
			// FromText always runs first, so invalid text is reverted even when no change is
			// flagged.
			if (FromText(0) && m_blTextChanged == true)
				UpdatePwmParam(0);
		}

		private void text1_Leave(object sender, EventArgs e)
		{
			if (FromText(1) && m_blTextChanged == true)
				UpdatePwmParam(1);
		}

		private void text2_Leave(object sender, EventArgs e)
		{
			if (FromText(2) && m_blTextChanged == true)
				UpdatePwmParam(2);
		}

		private void trackFreq0_Scroll(object sender, EventArgs e)
		{
			// Also reloads duty and phase from their trackbars, so a fractional value typed
			// earlier is replaced by the trackbar's whole-number position.
			m_Freq[0] = m_trackFreq[0].Value;
			m_dDuty[0] = m_trackDuty[0].Value;
			m_dPhase[0] = m_trackPhase[0].Value;
			UpdatePwmParam(0);
		}

		private void trackFreq1_Scroll(object sender, EventArgs e)
		{
			m_Freq[1] = m_trackFreq[1].Value;
			m_dDuty[1] = m_trackDuty[1].Value;
			m_dPhase[1] = m_trackPhase[1].Value;
			UpdatePwmParam(1);
		}

		private void trackFreq2_Scroll(object sender, EventArgs e)
		{
			m_Freq[2] = m_trackFreq[2].Value;
			m_dDuty[2] = m_trackDuty[2].Value;
			m_dPhase[2] = m_trackPhase[2].Value;
			UpdatePwmParam(2);
		}

		private void trackDuty0_Scroll(object sender, EventArgs e)
		{
			// Only duty is taken from its trackbar; frequency and phase keep their stored values.
			m_dDuty[0] = m_trackDuty[0].Value;
			UpdatePwmParam(0);
		}

		private void trackDuty1_Scroll(object sender, EventArgs e)
		{
			m_dDuty[1] = m_trackDuty[1].Value;
			UpdatePwmParam(1);
		}

		private void trackDuty2_Scroll(object sender, EventArgs e)
		{
			m_dDuty[2] = m_trackDuty[2].Value;
			UpdatePwmParam(2);
		}

		private void trackPhase0_Scroll(object sender, EventArgs e)
		{
			// The phase trackbar is enabled only while idle, so this updates the hardware settings
			// before a start.
			m_dPhase[0] = m_trackPhase[0].Value;
			UpdatePwmParam(0);
		}

		private void trackPhase1_Scroll(object sender, EventArgs e)
		{
			m_dPhase[1] = m_trackPhase[1].Value;
			UpdatePwmParam(1);
		}

		private void trackPhase2_Scroll(object sender, EventArgs e)
		{
			m_dPhase[2] = m_trackPhase[2].Value;
			UpdatePwmParam(2);
		}
	}
}
