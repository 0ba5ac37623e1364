namespace PortSampleCS {
  partial class Form1 {
    private System.ComponentModel.IContainer components = null;

    protected override void Dispose(bool disposing) {
      if (disposing && (components != null)) {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    private void InitializeComponent() {
      this.components = new System.ComponentModel.Container();
      System.Windows.Forms.Button CloseBtn;
      this.GroupBox4 = new System.Windows.Forms.GroupBox();
      this.GroupBox11 = new System.Windows.Forms.GroupBox();
      this.textPOUT = new System.Windows.Forms.TextBox();
      this.Label37 = new System.Windows.Forms.Label();
      this.Label39 = new System.Windows.Forms.Label();
      this.Label40 = new System.Windows.Forms.Label();
      this.POUT7 = new System.Windows.Forms.CheckBox();
      this.Label41 = new System.Windows.Forms.Label();
      this.POUT6 = new System.Windows.Forms.CheckBox();
      this.Label42 = new System.Windows.Forms.Label();
      this.Label43 = new System.Windows.Forms.Label();
      this.POUT5 = new System.Windows.Forms.CheckBox();
      this.Label52 = new System.Windows.Forms.Label();
      this.POUT0 = new System.Windows.Forms.CheckBox();
      this.Label53 = new System.Windows.Forms.Label();
      this.POUT1 = new System.Windows.Forms.CheckBox();
      this.POUT3 = new System.Windows.Forms.CheckBox();
      this.POUT4 = new System.Windows.Forms.CheckBox();
      this.POUT2 = new System.Windows.Forms.CheckBox();
      this.Label54 = new System.Windows.Forms.Label();
      this.GroupBox9 = new System.Windows.Forms.GroupBox();
      this.Label38 = new System.Windows.Forms.Label();
      this.Label36 = new System.Windows.Forms.Label();
      this.Label27 = new System.Windows.Forms.Label();
      this.GroupBox10 = new System.Windows.Forms.GroupBox();
      this.P4O = new System.Windows.Forms.RadioButton();
      this.P4I = new System.Windows.Forms.RadioButton();
      this.textP4 = new System.Windows.Forms.TextBox();
      this.Label28 = new System.Windows.Forms.Label();
      this.Label29 = new System.Windows.Forms.Label();
      this.Label30 = new System.Windows.Forms.Label();
      this.P47 = new System.Windows.Forms.CheckBox();
      this.Label31 = new System.Windows.Forms.Label();
      this.P46 = new System.Windows.Forms.CheckBox();
      this.Label32 = new System.Windows.Forms.Label();
      this.Label33 = new System.Windows.Forms.Label();
      this.P45 = new System.Windows.Forms.CheckBox();
      this.Label34 = new System.Windows.Forms.Label();
      this.P40 = new System.Windows.Forms.CheckBox();
      this.Label35 = new System.Windows.Forms.Label();
      this.P41 = new System.Windows.Forms.CheckBox();
      this.P43 = new System.Windows.Forms.CheckBox();
      this.P44 = new System.Windows.Forms.CheckBox();
      this.P42 = new System.Windows.Forms.CheckBox();
      this.Label26 = new System.Windows.Forms.Label();
      this.GroupBox12 = new System.Windows.Forms.GroupBox();
      this.PAO = new System.Windows.Forms.RadioButton();
      this.Label44 = new System.Windows.Forms.Label();
      this.PAI = new System.Windows.Forms.RadioButton();
      this.Label45 = new System.Windows.Forms.Label();
      this.textPA = new System.Windows.Forms.TextBox();
      this.Label46 = new System.Windows.Forms.Label();
      this.PA7 = new System.Windows.Forms.CheckBox();
      this.Label47 = new System.Windows.Forms.Label();
      this.PA6 = new System.Windows.Forms.CheckBox();
      this.Label48 = new System.Windows.Forms.Label();
      this.Label49 = new System.Windows.Forms.Label();
      this.Label50 = new System.Windows.Forms.Label();
      this.PA5 = new System.Windows.Forms.CheckBox();
      this.Label51 = new System.Windows.Forms.Label();
      this.PA2 = new System.Windows.Forms.CheckBox();
      this.PA0 = new System.Windows.Forms.CheckBox();
      this.PA4 = new System.Windows.Forms.CheckBox();
      this.PA3 = new System.Windows.Forms.CheckBox();
      this.PA1 = new System.Windows.Forms.CheckBox();
      this.GroupBox8 = new System.Windows.Forms.GroupBox();
      this.Label25 = new System.Windows.Forms.Label();
      this.GroupBox5 = new System.Windows.Forms.GroupBox();
      this.textP1 = new System.Windows.Forms.TextBox();
      this.Label11 = new System.Windows.Forms.Label();
      this.Label10 = new System.Windows.Forms.Label();
      this.Label4 = new System.Windows.Forms.Label();
      this.P17 = new System.Windows.Forms.CheckBox();
      this.Label9 = new System.Windows.Forms.Label();
      this.P16 = new System.Windows.Forms.CheckBox();
      this.Label5 = new System.Windows.Forms.Label();
      this.Label8 = new System.Windows.Forms.Label();
      this.P15 = new System.Windows.Forms.CheckBox();
      this.Label6 = new System.Windows.Forms.Label();
      this.P10 = new System.Windows.Forms.CheckBox();
      this.Label7 = new System.Windows.Forms.Label();
      this.P11 = new System.Windows.Forms.CheckBox();
      this.P13 = new System.Windows.Forms.CheckBox();
      this.P14 = new System.Windows.Forms.CheckBox();
      this.P12 = new System.Windows.Forms.CheckBox();
      this.GroupBox7 = new System.Windows.Forms.GroupBox();
      this.textP5 = new System.Windows.Forms.TextBox();
      this.Label20 = new System.Windows.Forms.Label();
      this.Label21 = new System.Windows.Forms.Label();
      this.Label22 = new System.Windows.Forms.Label();
      this.Label23 = new System.Windows.Forms.Label();
      this.P51 = new System.Windows.Forms.CheckBox();
      this.P53 = new System.Windows.Forms.CheckBox();
      this.P52 = new System.Windows.Forms.CheckBox();
      this.P50 = new System.Windows.Forms.CheckBox();
      this.Label24 = new System.Windows.Forms.Label();
      this.GroupBox6 = new System.Windows.Forms.GroupBox();
      this.textP2 = new System.Windows.Forms.TextBox();
      this.Label12 = new System.Windows.Forms.Label();
      this.Label13 = new System.Windows.Forms.Label();
      this.Label14 = new System.Windows.Forms.Label();
      this.P27 = new System.Windows.Forms.CheckBox();
      this.Label15 = new System.Windows.Forms.Label();
      this.P26 = new System.Windows.Forms.CheckBox();
      this.Label16 = new System.Windows.Forms.Label();
      this.Label17 = new System.Windows.Forms.Label();
      this.Label18 = new System.Windows.Forms.Label();
      this.P25 = new System.Windows.Forms.CheckBox();
      this.Label19 = new System.Windows.Forms.Label();
      this.P22 = new System.Windows.Forms.CheckBox();
      this.P20 = new System.Windows.Forms.CheckBox();
      this.P24 = new System.Windows.Forms.CheckBox();
      this.P23 = new System.Windows.Forms.CheckBox();
      this.P21 = new System.Windows.Forms.CheckBox();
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
      CloseBtn = new System.Windows.Forms.Button();
      this.GroupBox4.SuspendLayout();
      this.GroupBox11.SuspendLayout();
      this.GroupBox9.SuspendLayout();
      this.GroupBox10.SuspendLayout();
      this.GroupBox12.SuspendLayout();
      this.GroupBox8.SuspendLayout();
      this.GroupBox5.SuspendLayout();
      this.GroupBox7.SuspendLayout();
      this.GroupBox6.SuspendLayout();
      this.GroupBox3.SuspendLayout();
      this.GroupBox1.SuspendLayout();
      this.GroupBox2.SuspendLayout();
      this.SuspendLayout();
      // 
      // CloseBtn
      // 
      CloseBtn.Location = new System.Drawing.Point(411, 12);
      CloseBtn.Name = "CloseBtn";
      CloseBtn.Size = new System.Drawing.Size(59, 23);
      CloseBtn.TabIndex = 15;
      CloseBtn.Text = "終了";
      CloseBtn.UseVisualStyleBackColor = true;
      CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
      // 
      // GroupBox4
      // 
      this.GroupBox4.Controls.Add(this.GroupBox11);
      this.GroupBox4.Controls.Add(this.Label54);
      this.GroupBox4.Location = new System.Drawing.Point(12, 396);
      this.GroupBox4.Name = "GroupBox4";
      this.GroupBox4.Size = new System.Drawing.Size(223, 96);
      this.GroupBox4.TabIndex = 16;
      this.GroupBox4.TabStop = false;
      this.GroupBox4.Text = "出力ポート";
      // 
      // GroupBox11
      // 
      this.GroupBox11.Controls.Add(this.textPOUT);
      this.GroupBox11.Controls.Add(this.Label37);
      this.GroupBox11.Controls.Add(this.Label39);
      this.GroupBox11.Controls.Add(this.Label40);
      this.GroupBox11.Controls.Add(this.POUT7);
      this.GroupBox11.Controls.Add(this.Label41);
      this.GroupBox11.Controls.Add(this.POUT6);
      this.GroupBox11.Controls.Add(this.Label42);
      this.GroupBox11.Controls.Add(this.Label43);
      this.GroupBox11.Controls.Add(this.POUT5);
      this.GroupBox11.Controls.Add(this.Label52);
      this.GroupBox11.Controls.Add(this.POUT0);
      this.GroupBox11.Controls.Add(this.Label53);
      this.GroupBox11.Controls.Add(this.POUT1);
      this.GroupBox11.Controls.Add(this.POUT3);
      this.GroupBox11.Controls.Add(this.POUT4);
      this.GroupBox11.Controls.Add(this.POUT2);
      this.GroupBox11.Location = new System.Drawing.Point(6, 37);
      this.GroupBox11.Name = "GroupBox11";
      this.GroupBox11.Size = new System.Drawing.Size(210, 50);
      this.GroupBox11.TabIndex = 8;
      this.GroupBox11.TabStop = false;
      this.GroupBox11.Text = "POUT";
      // 
      // textPOUT
      // 
      this.textPOUT.Location = new System.Drawing.Point(153, 25);
      this.textPOUT.MaxLength = 2;
      this.textPOUT.Name = "textPOUT";
      this.textPOUT.ReadOnly = true;
      this.textPOUT.Size = new System.Drawing.Size(50, 19);
      this.textPOUT.TabIndex = 9;
      this.textPOUT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // Label37
      // 
      this.Label37.AutoSize = true;
      this.Label37.Location = new System.Drawing.Point(115, 15);
      this.Label37.Name = "Label37";
      this.Label37.Size = new System.Drawing.Size(11, 12);
      this.Label37.TabIndex = 9;
      this.Label37.Text = "1";
      // 
      // Label39
      // 
      this.Label39.AutoSize = true;
      this.Label39.Location = new System.Drawing.Point(97, 15);
      this.Label39.Name = "Label39";
      this.Label39.Size = new System.Drawing.Size(11, 12);
      this.Label39.TabIndex = 9;
      this.Label39.Text = "2";
      // 
      // Label40
      // 
      this.Label40.AutoSize = true;
      this.Label40.Location = new System.Drawing.Point(133, 15);
      this.Label40.Name = "Label40";
      this.Label40.Size = new System.Drawing.Size(11, 12);
      this.Label40.TabIndex = 9;
      this.Label40.Text = "0";
      // 
      // POUT7
      // 
      this.POUT7.AutoSize = true;
      this.POUT7.Location = new System.Drawing.Point(6, 30);
      this.POUT7.Name = "POUT7";
      this.POUT7.Size = new System.Drawing.Size(15, 14);
      this.POUT7.TabIndex = 7;
      this.POUT7.TabStop = false;
      this.POUT7.UseVisualStyleBackColor = true;
      // 
      // Label41
      // 
      this.Label41.AutoSize = true;
      this.Label41.Location = new System.Drawing.Point(79, 15);
      this.Label41.Name = "Label41";
      this.Label41.Size = new System.Drawing.Size(11, 12);
      this.Label41.TabIndex = 9;
      this.Label41.Text = "3";
      // 
      // POUT6
      // 
      this.POUT6.AutoSize = true;
      this.POUT6.Location = new System.Drawing.Point(24, 30);
      this.POUT6.Name = "POUT6";
      this.POUT6.Size = new System.Drawing.Size(15, 14);
      this.POUT6.TabIndex = 7;
      this.POUT6.TabStop = false;
      this.POUT6.UseVisualStyleBackColor = true;
      // 
      // Label42
      // 
      this.Label42.AutoSize = true;
      this.Label42.Location = new System.Drawing.Point(7, 15);
      this.Label42.Name = "Label42";
      this.Label42.Size = new System.Drawing.Size(11, 12);
      this.Label42.TabIndex = 9;
      this.Label42.Text = "7";
      // 
      // Label43
      // 
      this.Label43.AutoSize = true;
      this.Label43.Location = new System.Drawing.Point(61, 15);
      this.Label43.Name = "Label43";
      this.Label43.Size = new System.Drawing.Size(11, 12);
      this.Label43.TabIndex = 9;
      this.Label43.Text = "4";
      // 
      // POUT5
      // 
      this.POUT5.AutoSize = true;
      this.POUT5.Location = new System.Drawing.Point(42, 30);
      this.POUT5.Name = "POUT5";
      this.POUT5.Size = new System.Drawing.Size(15, 14);
      this.POUT5.TabIndex = 7;
      this.POUT5.TabStop = false;
      this.POUT5.UseVisualStyleBackColor = true;
      // 
      // Label52
      // 
      this.Label52.AutoSize = true;
      this.Label52.Location = new System.Drawing.Point(25, 15);
      this.Label52.Name = "Label52";
      this.Label52.Size = new System.Drawing.Size(11, 12);
      this.Label52.TabIndex = 9;
      this.Label52.Text = "6";
      // 
      // POUT0
      // 
      this.POUT0.AutoSize = true;
      this.POUT0.Location = new System.Drawing.Point(132, 30);
      this.POUT0.Name = "POUT0";
      this.POUT0.Size = new System.Drawing.Size(15, 14);
      this.POUT0.TabIndex = 7;
      this.POUT0.TabStop = false;
      this.POUT0.UseVisualStyleBackColor = true;
      // 
      // Label53
      // 
      this.Label53.AutoSize = true;
      this.Label53.Location = new System.Drawing.Point(43, 15);
      this.Label53.Name = "Label53";
      this.Label53.Size = new System.Drawing.Size(11, 12);
      this.Label53.TabIndex = 9;
      this.Label53.Text = "5";
      // 
      // POUT1
      // 
      this.POUT1.AutoSize = true;
      this.POUT1.Location = new System.Drawing.Point(114, 30);
      this.POUT1.Name = "POUT1";
      this.POUT1.Size = new System.Drawing.Size(15, 14);
      this.POUT1.TabIndex = 7;
      this.POUT1.TabStop = false;
      this.POUT1.UseVisualStyleBackColor = true;
      // 
      // POUT3
      // 
      this.POUT3.AutoSize = true;
      this.POUT3.Location = new System.Drawing.Point(78, 30);
      this.POUT3.Name = "POUT3";
      this.POUT3.Size = new System.Drawing.Size(15, 14);
      this.POUT3.TabIndex = 7;
      this.POUT3.TabStop = false;
      this.POUT3.UseVisualStyleBackColor = true;
      // 
      // POUT4
      // 
      this.POUT4.AutoSize = true;
      this.POUT4.Location = new System.Drawing.Point(60, 30);
      this.POUT4.Name = "POUT4";
      this.POUT4.Size = new System.Drawing.Size(15, 14);
      this.POUT4.TabIndex = 7;
      this.POUT4.TabStop = false;
      this.POUT4.UseVisualStyleBackColor = true;
      // 
      // POUT2
      // 
      this.POUT2.AutoSize = true;
      this.POUT2.Location = new System.Drawing.Point(96, 30);
      this.POUT2.Name = "POUT2";
      this.POUT2.Size = new System.Drawing.Size(15, 14);
      this.POUT2.TabIndex = 7;
      this.POUT2.TabStop = false;
      this.POUT2.UseVisualStyleBackColor = true;
      // 
      // Label54
      // 
      this.Label54.AutoSize = true;
      this.Label54.Location = new System.Drawing.Point(6, 18);
      this.Label54.Name = "Label54";
      this.Label54.Size = new System.Drawing.Size(162, 12);
      this.Label54.TabIndex = 13;
      this.Label54.Text = "チェックした端子が\"ON\"になります";
      // 
      // GroupBox9
      // 
      this.GroupBox9.Controls.Add(this.Label38);
      this.GroupBox9.Controls.Add(this.Label36);
      this.GroupBox9.Controls.Add(this.Label27);
      this.GroupBox9.Controls.Add(this.GroupBox10);
      this.GroupBox9.Controls.Add(this.Label26);
      this.GroupBox9.Controls.Add(this.GroupBox12);
      this.GroupBox9.Location = new System.Drawing.Point(241, 159);
      this.GroupBox9.Name = "GroupBox9";
      this.GroupBox9.Size = new System.Drawing.Size(229, 231);
      this.GroupBox9.TabIndex = 14;
      this.GroupBox9.TabStop = false;
      this.GroupBox9.Text = "入出力ポート";
      // 
      // Label38
      // 
      this.Label38.AutoSize = true;
      this.Label38.Location = new System.Drawing.Point(53, 51);
      this.Label38.Name = "Label38";
      this.Label38.Size = new System.Drawing.Size(75, 12);
      this.Label38.TabIndex = 13;
      this.Label38.Text = "\"Lo\"になります";
      // 
      // Label36
      // 
      this.Label36.AutoSize = true;
      this.Label36.Location = new System.Drawing.Point(53, 39);
      this.Label36.Name = "Label36";
      this.Label36.Size = new System.Drawing.Size(173, 12);
      this.Label36.TabIndex = 13;
      this.Label36.Text = "チェックした端子が\"Hi\"、それ以外が";
      // 
      // Label27
      // 
      this.Label27.AutoSize = true;
      this.Label27.Location = new System.Drawing.Point(6, 39);
      this.Label27.Name = "Label27";
      this.Label27.Size = new System.Drawing.Size(51, 12);
      this.Label27.TabIndex = 13;
      this.Label27.Text = "出力時 : ";
      // 
      // GroupBox10
      // 
      this.GroupBox10.Controls.Add(this.P4O);
      this.GroupBox10.Controls.Add(this.P4I);
      this.GroupBox10.Controls.Add(this.textP4);
      this.GroupBox10.Controls.Add(this.Label28);
      this.GroupBox10.Controls.Add(this.Label29);
      this.GroupBox10.Controls.Add(this.Label30);
      this.GroupBox10.Controls.Add(this.P47);
      this.GroupBox10.Controls.Add(this.Label31);
      this.GroupBox10.Controls.Add(this.P46);
      this.GroupBox10.Controls.Add(this.Label32);
      this.GroupBox10.Controls.Add(this.Label33);
      this.GroupBox10.Controls.Add(this.P45);
      this.GroupBox10.Controls.Add(this.Label34);
      this.GroupBox10.Controls.Add(this.P40);
      this.GroupBox10.Controls.Add(this.Label35);
      this.GroupBox10.Controls.Add(this.P41);
      this.GroupBox10.Controls.Add(this.P43);
      this.GroupBox10.Controls.Add(this.P44);
      this.GroupBox10.Controls.Add(this.P42);
      this.GroupBox10.Location = new System.Drawing.Point(6, 66);
      this.GroupBox10.Name = "GroupBox10";
      this.GroupBox10.Size = new System.Drawing.Size(210, 74);
      this.GroupBox10.TabIndex = 8;
      this.GroupBox10.TabStop = false;
      this.GroupBox10.Text = "P4";
      // 
      // P4O
      // 
      this.P4O.AutoSize = true;
      this.P4O.Location = new System.Drawing.Point(60, 19);
      this.P4O.Name = "P4O";
      this.P4O.Size = new System.Drawing.Size(47, 16);
      this.P4O.TabIndex = 10;
      this.P4O.Text = "出力";
      this.P4O.UseVisualStyleBackColor = true;
      // 
      // P4I
      // 
      this.P4I.AutoSize = true;
      this.P4I.Checked = true;
      this.P4I.Location = new System.Drawing.Point(7, 19);
      this.P4I.Name = "P4I";
      this.P4I.Size = new System.Drawing.Size(47, 16);
      this.P4I.TabIndex = 10;
      this.P4I.TabStop = true;
      this.P4I.Text = "入力";
      this.P4I.UseVisualStyleBackColor = true;
      // 
      // textP4
      // 
      this.textP4.Location = new System.Drawing.Point(153, 49);
      this.textP4.MaxLength = 2;
      this.textP4.Name = "textP4";
      this.textP4.ReadOnly = true;
      this.textP4.Size = new System.Drawing.Size(50, 19);
      this.textP4.TabIndex = 9;
      this.textP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // Label28
      // 
      this.Label28.AutoSize = true;
      this.Label28.Location = new System.Drawing.Point(115, 39);
      this.Label28.Name = "Label28";
      this.Label28.Size = new System.Drawing.Size(11, 12);
      this.Label28.TabIndex = 9;
      this.Label28.Text = "1";
      // 
      // Label29
      // 
      this.Label29.AutoSize = true;
      this.Label29.Location = new System.Drawing.Point(97, 39);
      this.Label29.Name = "Label29";
      this.Label29.Size = new System.Drawing.Size(11, 12);
      this.Label29.TabIndex = 9;
      this.Label29.Text = "2";
      // 
      // Label30
      // 
      this.Label30.AutoSize = true;
      this.Label30.Location = new System.Drawing.Point(133, 39);
      this.Label30.Name = "Label30";
      this.Label30.Size = new System.Drawing.Size(11, 12);
      this.Label30.TabIndex = 9;
      this.Label30.Text = "0";
      // 
      // P47
      // 
      this.P47.AutoSize = true;
      this.P47.Location = new System.Drawing.Point(6, 54);
      this.P47.Name = "P47";
      this.P47.Size = new System.Drawing.Size(15, 14);
      this.P47.TabIndex = 0;
      this.P47.UseVisualStyleBackColor = true;
      // 
      // Label31
      // 
      this.Label31.AutoSize = true;
      this.Label31.Location = new System.Drawing.Point(79, 39);
      this.Label31.Name = "Label31";
      this.Label31.Size = new System.Drawing.Size(11, 12);
      this.Label31.TabIndex = 9;
      this.Label31.Text = "3";
      // 
      // P46
      // 
      this.P46.AutoSize = true;
      this.P46.Location = new System.Drawing.Point(24, 54);
      this.P46.Name = "P46";
      this.P46.Size = new System.Drawing.Size(15, 14);
      this.P46.TabIndex = 1;
      this.P46.UseVisualStyleBackColor = true;
      // 
      // Label32
      // 
      this.Label32.AutoSize = true;
      this.Label32.Location = new System.Drawing.Point(7, 39);
      this.Label32.Name = "Label32";
      this.Label32.Size = new System.Drawing.Size(11, 12);
      this.Label32.TabIndex = 9;
      this.Label32.Text = "7";
      // 
      // Label33
      // 
      this.Label33.AutoSize = true;
      this.Label33.Location = new System.Drawing.Point(61, 39);
      this.Label33.Name = "Label33";
      this.Label33.Size = new System.Drawing.Size(11, 12);
      this.Label33.TabIndex = 9;
      this.Label33.Text = "4";
      // 
      // P45
      // 
      this.P45.AutoSize = true;
      this.P45.Location = new System.Drawing.Point(42, 54);
      this.P45.Name = "P45";
      this.P45.Size = new System.Drawing.Size(15, 14);
      this.P45.TabIndex = 2;
      this.P45.UseVisualStyleBackColor = true;
      // 
      // Label34
      // 
      this.Label34.AutoSize = true;
      this.Label34.Location = new System.Drawing.Point(25, 39);
      this.Label34.Name = "Label34";
      this.Label34.Size = new System.Drawing.Size(11, 12);
      this.Label34.TabIndex = 9;
      this.Label34.Text = "6";
      // 
      // P40
      // 
      this.P40.AutoSize = true;
      this.P40.Location = new System.Drawing.Point(132, 54);
      this.P40.Name = "P40";
      this.P40.Size = new System.Drawing.Size(15, 14);
      this.P40.TabIndex = 7;
      this.P40.UseVisualStyleBackColor = true;
      // 
      // Label35
      // 
      this.Label35.AutoSize = true;
      this.Label35.Location = new System.Drawing.Point(43, 39);
      this.Label35.Name = "Label35";
      this.Label35.Size = new System.Drawing.Size(11, 12);
      this.Label35.TabIndex = 9;
      this.Label35.Text = "5";
      // 
      // P41
      // 
      this.P41.AutoSize = true;
      this.P41.Location = new System.Drawing.Point(114, 54);
      this.P41.Name = "P41";
      this.P41.Size = new System.Drawing.Size(15, 14);
      this.P41.TabIndex = 6;
      this.P41.UseVisualStyleBackColor = true;
      // 
      // P43
      // 
      this.P43.AutoSize = true;
      this.P43.Location = new System.Drawing.Point(78, 54);
      this.P43.Name = "P43";
      this.P43.Size = new System.Drawing.Size(15, 14);
      this.P43.TabIndex = 4;
      this.P43.UseVisualStyleBackColor = true;
      // 
      // P44
      // 
      this.P44.AutoSize = true;
      this.P44.Location = new System.Drawing.Point(60, 54);
      this.P44.Name = "P44";
      this.P44.Size = new System.Drawing.Size(15, 14);
      this.P44.TabIndex = 3;
      this.P44.UseVisualStyleBackColor = true;
      // 
      // P42
      // 
      this.P42.AutoSize = true;
      this.P42.Location = new System.Drawing.Point(96, 54);
      this.P42.Name = "P42";
      this.P42.Size = new System.Drawing.Size(15, 14);
      this.P42.TabIndex = 5;
      this.P42.UseVisualStyleBackColor = true;
      // 
      // Label26
      // 
      this.Label26.AutoSize = true;
      this.Label26.Location = new System.Drawing.Point(6, 24);
      this.Label26.Name = "Label26";
      this.Label26.Size = new System.Drawing.Size(170, 12);
      this.Label26.TabIndex = 13;
      this.Label26.Text = "入力時 : 端子の状態を表示します";
      // 
      // GroupBox12
      // 
      this.GroupBox12.Controls.Add(this.PAO);
      this.GroupBox12.Controls.Add(this.Label44);
      this.GroupBox12.Controls.Add(this.PAI);
      this.GroupBox12.Controls.Add(this.Label45);
      this.GroupBox12.Controls.Add(this.textPA);
      this.GroupBox12.Controls.Add(this.Label46);
      this.GroupBox12.Controls.Add(this.PA7);
      this.GroupBox12.Controls.Add(this.Label47);
      this.GroupBox12.Controls.Add(this.PA6);
      this.GroupBox12.Controls.Add(this.Label48);
      this.GroupBox12.Controls.Add(this.Label49);
      this.GroupBox12.Controls.Add(this.Label50);
      this.GroupBox12.Controls.Add(this.PA5);
      this.GroupBox12.Controls.Add(this.Label51);
      this.GroupBox12.Controls.Add(this.PA2);
      this.GroupBox12.Controls.Add(this.PA0);
      this.GroupBox12.Controls.Add(this.PA4);
      this.GroupBox12.Controls.Add(this.PA3);
      this.GroupBox12.Controls.Add(this.PA1);
      this.GroupBox12.Location = new System.Drawing.Point(6, 146);
      this.GroupBox12.Name = "GroupBox12";
      this.GroupBox12.Size = new System.Drawing.Size(210, 74);
      this.GroupBox12.TabIndex = 8;
      this.GroupBox12.TabStop = false;
      this.GroupBox12.Text = "PA";
      // 
      // PAO
      // 
      this.PAO.AutoSize = true;
      this.PAO.Location = new System.Drawing.Point(59, 19);
      this.PAO.Name = "PAO";
      this.PAO.Size = new System.Drawing.Size(47, 16);
      this.PAO.TabIndex = 10;
      this.PAO.Text = "出力";
      this.PAO.UseVisualStyleBackColor = true;
      // 
      // Label44
      // 
      this.Label44.AutoSize = true;
      this.Label44.Location = new System.Drawing.Point(115, 39);
      this.Label44.Name = "Label44";
      this.Label44.Size = new System.Drawing.Size(11, 12);
      this.Label44.TabIndex = 9;
      this.Label44.Text = "1";
      // 
      // PAI
      // 
      this.PAI.AutoSize = true;
      this.PAI.Checked = true;
      this.PAI.Location = new System.Drawing.Point(6, 19);
      this.PAI.Name = "PAI";
      this.PAI.Size = new System.Drawing.Size(47, 16);
      this.PAI.TabIndex = 10;
      this.PAI.TabStop = true;
      this.PAI.Text = "入力";
      this.PAI.UseVisualStyleBackColor = true;
      // 
      // Label45
      // 
      this.Label45.AutoSize = true;
      this.Label45.Location = new System.Drawing.Point(97, 39);
      this.Label45.Name = "Label45";
      this.Label45.Size = new System.Drawing.Size(11, 12);
      this.Label45.TabIndex = 9;
      this.Label45.Text = "2";
      // 
      // textPA
      // 
      this.textPA.Location = new System.Drawing.Point(153, 49);
      this.textPA.MaxLength = 2;
      this.textPA.Name = "textPA";
      this.textPA.ReadOnly = true;
      this.textPA.Size = new System.Drawing.Size(50, 19);
      this.textPA.TabIndex = 9;
      this.textPA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // Label46
      // 
      this.Label46.AutoSize = true;
      this.Label46.Location = new System.Drawing.Point(133, 39);
      this.Label46.Name = "Label46";
      this.Label46.Size = new System.Drawing.Size(11, 12);
      this.Label46.TabIndex = 9;
      this.Label46.Text = "0";
      // 
      // PA7
      // 
      this.PA7.AutoSize = true;
      this.PA7.Location = new System.Drawing.Point(6, 54);
      this.PA7.Name = "PA7";
      this.PA7.Size = new System.Drawing.Size(15, 14);
      this.PA7.TabIndex = 0;
      this.PA7.UseVisualStyleBackColor = true;
      // 
      // Label47
      // 
      this.Label47.AutoSize = true;
      this.Label47.Location = new System.Drawing.Point(79, 39);
      this.Label47.Name = "Label47";
      this.Label47.Size = new System.Drawing.Size(11, 12);
      this.Label47.TabIndex = 9;
      this.Label47.Text = "3";
      // 
      // PA6
      // 
      this.PA6.AutoSize = true;
      this.PA6.Location = new System.Drawing.Point(24, 54);
      this.PA6.Name = "PA6";
      this.PA6.Size = new System.Drawing.Size(15, 14);
      this.PA6.TabIndex = 1;
      this.PA6.UseVisualStyleBackColor = true;
      // 
      // Label48
      // 
      this.Label48.AutoSize = true;
      this.Label48.Location = new System.Drawing.Point(7, 39);
      this.Label48.Name = "Label48";
      this.Label48.Size = new System.Drawing.Size(11, 12);
      this.Label48.TabIndex = 9;
      this.Label48.Text = "7";
      // 
      // Label49
      // 
      this.Label49.AutoSize = true;
      this.Label49.Location = new System.Drawing.Point(61, 39);
      this.Label49.Name = "Label49";
      this.Label49.Size = new System.Drawing.Size(11, 12);
      this.Label49.TabIndex = 9;
      this.Label49.Text = "4";
      // 
      // Label50
      // 
      this.Label50.AutoSize = true;
      this.Label50.Location = new System.Drawing.Point(25, 39);
      this.Label50.Name = "Label50";
      this.Label50.Size = new System.Drawing.Size(11, 12);
      this.Label50.TabIndex = 9;
      this.Label50.Text = "6";
      // 
      // PA5
      // 
      this.PA5.AutoSize = true;
      this.PA5.Location = new System.Drawing.Point(42, 54);
      this.PA5.Name = "PA5";
      this.PA5.Size = new System.Drawing.Size(15, 14);
      this.PA5.TabIndex = 2;
      this.PA5.UseVisualStyleBackColor = true;
      // 
      // Label51
      // 
      this.Label51.AutoSize = true;
      this.Label51.Location = new System.Drawing.Point(43, 39);
      this.Label51.Name = "Label51";
      this.Label51.Size = new System.Drawing.Size(11, 12);
      this.Label51.TabIndex = 9;
      this.Label51.Text = "5";
      // 
      // PA2
      // 
      this.PA2.AutoSize = true;
      this.PA2.Location = new System.Drawing.Point(96, 54);
      this.PA2.Name = "PA2";
      this.PA2.Size = new System.Drawing.Size(15, 14);
      this.PA2.TabIndex = 5;
      this.PA2.UseVisualStyleBackColor = true;
      // 
      // PA0
      // 
      this.PA0.AutoSize = true;
      this.PA0.Location = new System.Drawing.Point(132, 54);
      this.PA0.Name = "PA0";
      this.PA0.Size = new System.Drawing.Size(15, 14);
      this.PA0.TabIndex = 7;
      this.PA0.UseVisualStyleBackColor = true;
      // 
      // PA4
      // 
      this.PA4.AutoSize = true;
      this.PA4.Location = new System.Drawing.Point(60, 54);
      this.PA4.Name = "PA4";
      this.PA4.Size = new System.Drawing.Size(15, 14);
      this.PA4.TabIndex = 3;
      this.PA4.UseVisualStyleBackColor = true;
      // 
      // PA3
      // 
      this.PA3.AutoSize = true;
      this.PA3.Location = new System.Drawing.Point(78, 54);
      this.PA3.Name = "PA3";
      this.PA3.Size = new System.Drawing.Size(15, 14);
      this.PA3.TabIndex = 4;
      this.PA3.UseVisualStyleBackColor = true;
      // 
      // PA1
      // 
      this.PA1.AutoSize = true;
      this.PA1.Location = new System.Drawing.Point(114, 54);
      this.PA1.Name = "PA1";
      this.PA1.Size = new System.Drawing.Size(15, 14);
      this.PA1.TabIndex = 6;
      this.PA1.UseVisualStyleBackColor = true;
      // 
      // GroupBox8
      // 
      this.GroupBox8.Controls.Add(this.Label25);
      this.GroupBox8.Controls.Add(this.GroupBox5);
      this.GroupBox8.Controls.Add(this.GroupBox7);
      this.GroupBox8.Controls.Add(this.Label24);
      this.GroupBox8.Controls.Add(this.GroupBox6);
      this.GroupBox8.Location = new System.Drawing.Point(12, 159);
      this.GroupBox8.Name = "GroupBox8";
      this.GroupBox8.Size = new System.Drawing.Size(223, 231);
      this.GroupBox8.TabIndex = 13;
      this.GroupBox8.TabStop = false;
      this.GroupBox8.Text = "入力ポート";
      // 
      // Label25
      // 
      this.Label25.AutoSize = true;
      this.Label25.Location = new System.Drawing.Point(8, 36);
      this.Label25.Name = "Label25";
      this.Label25.Size = new System.Drawing.Size(140, 12);
      this.Label25.TabIndex = 13;
      this.Label25.Text = "\"Hi\"のビットはチェックされます";
      // 
      // GroupBox5
      // 
      this.GroupBox5.Controls.Add(this.textP1);
      this.GroupBox5.Controls.Add(this.Label11);
      this.GroupBox5.Controls.Add(this.Label10);
      this.GroupBox5.Controls.Add(this.Label4);
      this.GroupBox5.Controls.Add(this.P17);
      this.GroupBox5.Controls.Add(this.Label9);
      this.GroupBox5.Controls.Add(this.P16);
      this.GroupBox5.Controls.Add(this.Label5);
      this.GroupBox5.Controls.Add(this.Label8);
      this.GroupBox5.Controls.Add(this.P15);
      this.GroupBox5.Controls.Add(this.Label6);
      this.GroupBox5.Controls.Add(this.P10);
      this.GroupBox5.Controls.Add(this.Label7);
      this.GroupBox5.Controls.Add(this.P11);
      this.GroupBox5.Controls.Add(this.P13);
      this.GroupBox5.Controls.Add(this.P14);
      this.GroupBox5.Controls.Add(this.P12);
      this.GroupBox5.Location = new System.Drawing.Point(6, 58);
      this.GroupBox5.Name = "GroupBox5";
      this.GroupBox5.Size = new System.Drawing.Size(210, 50);
      this.GroupBox5.TabIndex = 8;
      this.GroupBox5.TabStop = false;
      this.GroupBox5.Text = "P1";
      // 
      // textP1
      // 
      this.textP1.Location = new System.Drawing.Point(153, 25);
      this.textP1.MaxLength = 2;
      this.textP1.Name = "textP1";
      this.textP1.ReadOnly = true;
      this.textP1.Size = new System.Drawing.Size(50, 19);
      this.textP1.TabIndex = 9;
      this.textP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // Label11
      // 
      this.Label11.AutoSize = true;
      this.Label11.Location = new System.Drawing.Point(115, 15);
      this.Label11.Name = "Label11";
      this.Label11.Size = new System.Drawing.Size(11, 12);
      this.Label11.TabIndex = 9;
      this.Label11.Text = "1";
      // 
      // Label10
      // 
      this.Label10.AutoSize = true;
      this.Label10.Location = new System.Drawing.Point(97, 15);
      this.Label10.Name = "Label10";
      this.Label10.Size = new System.Drawing.Size(11, 12);
      this.Label10.TabIndex = 9;
      this.Label10.Text = "2";
      // 
      // Label4
      // 
      this.Label4.AutoSize = true;
      this.Label4.Location = new System.Drawing.Point(133, 15);
      this.Label4.Name = "Label4";
      this.Label4.Size = new System.Drawing.Size(11, 12);
      this.Label4.TabIndex = 9;
      this.Label4.Text = "0";
      // 
      // P17
      // 
      this.P17.AutoSize = true;
      this.P17.Location = new System.Drawing.Point(6, 30);
      this.P17.Name = "P17";
      this.P17.Size = new System.Drawing.Size(15, 14);
      this.P17.TabIndex = 7;
      this.P17.TabStop = false;
      this.P17.UseVisualStyleBackColor = true;
      // 
      // Label9
      // 
      this.Label9.AutoSize = true;
      this.Label9.Location = new System.Drawing.Point(79, 15);
      this.Label9.Name = "Label9";
      this.Label9.Size = new System.Drawing.Size(11, 12);
      this.Label9.TabIndex = 9;
      this.Label9.Text = "3";
      // 
      // P16
      // 
      this.P16.AutoSize = true;
      this.P16.Location = new System.Drawing.Point(24, 30);
      this.P16.Name = "P16";
      this.P16.Size = new System.Drawing.Size(15, 14);
      this.P16.TabIndex = 7;
      this.P16.TabStop = false;
      this.P16.UseVisualStyleBackColor = true;
      // 
      // Label5
      // 
      this.Label5.AutoSize = true;
      this.Label5.Location = new System.Drawing.Point(7, 15);
      this.Label5.Name = "Label5";
      this.Label5.Size = new System.Drawing.Size(11, 12);
      this.Label5.TabIndex = 9;
      this.Label5.Text = "7";
      // 
      // Label8
      // 
      this.Label8.AutoSize = true;
      this.Label8.Location = new System.Drawing.Point(61, 15);
      this.Label8.Name = "Label8";
      this.Label8.Size = new System.Drawing.Size(11, 12);
      this.Label8.TabIndex = 9;
      this.Label8.Text = "4";
      // 
      // P15
      // 
      this.P15.AutoSize = true;
      this.P15.Location = new System.Drawing.Point(42, 30);
      this.P15.Name = "P15";
      this.P15.Size = new System.Drawing.Size(15, 14);
      this.P15.TabIndex = 7;
      this.P15.TabStop = false;
      this.P15.UseVisualStyleBackColor = true;
      // 
      // Label6
      // 
      this.Label6.AutoSize = true;
      this.Label6.Location = new System.Drawing.Point(25, 15);
      this.Label6.Name = "Label6";
      this.Label6.Size = new System.Drawing.Size(11, 12);
      this.Label6.TabIndex = 9;
      this.Label6.Text = "6";
      // 
      // P10
      // 
      this.P10.AutoSize = true;
      this.P10.Location = new System.Drawing.Point(132, 30);
      this.P10.Name = "P10";
      this.P10.Size = new System.Drawing.Size(15, 14);
      this.P10.TabIndex = 7;
      this.P10.TabStop = false;
      this.P10.UseVisualStyleBackColor = true;
      // 
      // Label7
      // 
      this.Label7.AutoSize = true;
      this.Label7.Location = new System.Drawing.Point(43, 15);
      this.Label7.Name = "Label7";
      this.Label7.Size = new System.Drawing.Size(11, 12);
      this.Label7.TabIndex = 9;
      this.Label7.Text = "5";
      // 
      // P11
      // 
      this.P11.AutoSize = true;
      this.P11.Location = new System.Drawing.Point(114, 30);
      this.P11.Name = "P11";
      this.P11.Size = new System.Drawing.Size(15, 14);
      this.P11.TabIndex = 7;
      this.P11.TabStop = false;
      this.P11.UseVisualStyleBackColor = true;
      // 
      // P13
      // 
      this.P13.AutoSize = true;
      this.P13.Location = new System.Drawing.Point(78, 30);
      this.P13.Name = "P13";
      this.P13.Size = new System.Drawing.Size(15, 14);
      this.P13.TabIndex = 7;
      this.P13.TabStop = false;
      this.P13.UseVisualStyleBackColor = true;
      // 
      // P14
      // 
      this.P14.AutoSize = true;
      this.P14.Location = new System.Drawing.Point(60, 30);
      this.P14.Name = "P14";
      this.P14.Size = new System.Drawing.Size(15, 14);
      this.P14.TabIndex = 7;
      this.P14.TabStop = false;
      this.P14.UseVisualStyleBackColor = true;
      // 
      // P12
      // 
      this.P12.AutoSize = true;
      this.P12.Location = new System.Drawing.Point(96, 30);
      this.P12.Name = "P12";
      this.P12.Size = new System.Drawing.Size(15, 14);
      this.P12.TabIndex = 7;
      this.P12.TabStop = false;
      this.P12.UseVisualStyleBackColor = true;
      // 
      // GroupBox7
      // 
      this.GroupBox7.Controls.Add(this.textP5);
      this.GroupBox7.Controls.Add(this.Label20);
      this.GroupBox7.Controls.Add(this.Label21);
      this.GroupBox7.Controls.Add(this.Label22);
      this.GroupBox7.Controls.Add(this.Label23);
      this.GroupBox7.Controls.Add(this.P51);
      this.GroupBox7.Controls.Add(this.P53);
      this.GroupBox7.Controls.Add(this.P52);
      this.GroupBox7.Controls.Add(this.P50);
      this.GroupBox7.Location = new System.Drawing.Point(6, 170);
      this.GroupBox7.Name = "GroupBox7";
      this.GroupBox7.Size = new System.Drawing.Size(210, 50);
      this.GroupBox7.TabIndex = 8;
      this.GroupBox7.TabStop = false;
      this.GroupBox7.Text = "P5";
      // 
      // textP5
      // 
      this.textP5.Location = new System.Drawing.Point(153, 25);
      this.textP5.MaxLength = 2;
      this.textP5.Name = "textP5";
      this.textP5.ReadOnly = true;
      this.textP5.Size = new System.Drawing.Size(50, 19);
      this.textP5.TabIndex = 9;
      this.textP5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // Label20
      // 
      this.Label20.AutoSize = true;
      this.Label20.Location = new System.Drawing.Point(115, 15);
      this.Label20.Name = "Label20";
      this.Label20.Size = new System.Drawing.Size(11, 12);
      this.Label20.TabIndex = 9;
      this.Label20.Text = "1";
      // 
      // Label21
      // 
      this.Label21.AutoSize = true;
      this.Label21.Location = new System.Drawing.Point(97, 15);
      this.Label21.Name = "Label21";
      this.Label21.Size = new System.Drawing.Size(11, 12);
      this.Label21.TabIndex = 9;
      this.Label21.Text = "2";
      // 
      // Label22
      // 
      this.Label22.AutoSize = true;
      this.Label22.Location = new System.Drawing.Point(133, 15);
      this.Label22.Name = "Label22";
      this.Label22.Size = new System.Drawing.Size(11, 12);
      this.Label22.TabIndex = 9;
      this.Label22.Text = "0";
      // 
      // Label23
      // 
      this.Label23.AutoSize = true;
      this.Label23.Location = new System.Drawing.Point(79, 15);
      this.Label23.Name = "Label23";
      this.Label23.Size = new System.Drawing.Size(11, 12);
      this.Label23.TabIndex = 9;
      this.Label23.Text = "3";
      // 
      // P51
      // 
      this.P51.AutoSize = true;
      this.P51.Location = new System.Drawing.Point(114, 30);
      this.P51.Name = "P51";
      this.P51.Size = new System.Drawing.Size(15, 14);
      this.P51.TabIndex = 7;
      this.P51.TabStop = false;
      this.P51.UseVisualStyleBackColor = true;
      // 
      // P53
      // 
      this.P53.AutoSize = true;
      this.P53.Location = new System.Drawing.Point(78, 30);
      this.P53.Name = "P53";
      this.P53.Size = new System.Drawing.Size(15, 14);
      this.P53.TabIndex = 7;
      this.P53.TabStop = false;
      this.P53.UseVisualStyleBackColor = true;
      // 
      // P52
      // 
      this.P52.AutoSize = true;
      this.P52.Location = new System.Drawing.Point(96, 30);
      this.P52.Name = "P52";
      this.P52.Size = new System.Drawing.Size(15, 14);
      this.P52.TabIndex = 7;
      this.P52.TabStop = false;
      this.P52.UseVisualStyleBackColor = true;
      // 
      // P50
      // 
      this.P50.AutoSize = true;
      this.P50.Location = new System.Drawing.Point(132, 30);
      this.P50.Name = "P50";
      this.P50.Size = new System.Drawing.Size(15, 14);
      this.P50.TabIndex = 7;
      this.P50.TabStop = false;
      this.P50.UseVisualStyleBackColor = true;
      // 
      // Label24
      // 
      this.Label24.AutoSize = true;
      this.Label24.Location = new System.Drawing.Point(8, 24);
      this.Label24.Name = "Label24";
      this.Label24.Size = new System.Drawing.Size(124, 12);
      this.Label24.TabIndex = 13;
      this.Label24.Text = "端子の状態を表示します";
      // 
      // GroupBox6
      // 
      this.GroupBox6.Controls.Add(this.textP2);
      this.GroupBox6.Controls.Add(this.Label12);
      this.GroupBox6.Controls.Add(this.Label13);
      this.GroupBox6.Controls.Add(this.Label14);
      this.GroupBox6.Controls.Add(this.P27);
      this.GroupBox6.Controls.Add(this.Label15);
      this.GroupBox6.Controls.Add(this.P26);
      this.GroupBox6.Controls.Add(this.Label16);
      this.GroupBox6.Controls.Add(this.Label17);
      this.GroupBox6.Controls.Add(this.Label18);
      this.GroupBox6.Controls.Add(this.P25);
      this.GroupBox6.Controls.Add(this.Label19);
      this.GroupBox6.Controls.Add(this.P22);
      this.GroupBox6.Controls.Add(this.P20);
      this.GroupBox6.Controls.Add(this.P24);
      this.GroupBox6.Controls.Add(this.P23);
      this.GroupBox6.Controls.Add(this.P21);
      this.GroupBox6.Location = new System.Drawing.Point(6, 114);
      this.GroupBox6.Name = "GroupBox6";
      this.GroupBox6.Size = new System.Drawing.Size(210, 50);
      this.GroupBox6.TabIndex = 8;
      this.GroupBox6.TabStop = false;
      this.GroupBox6.Text = "P2";
      // 
      // textP2
      // 
      this.textP2.Location = new System.Drawing.Point(153, 25);
      this.textP2.MaxLength = 2;
      this.textP2.Name = "textP2";
      this.textP2.ReadOnly = true;
      this.textP2.Size = new System.Drawing.Size(50, 19);
      this.textP2.TabIndex = 9;
      this.textP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      // 
      // Label12
      // 
      this.Label12.AutoSize = true;
      this.Label12.Location = new System.Drawing.Point(115, 15);
      this.Label12.Name = "Label12";
      this.Label12.Size = new System.Drawing.Size(11, 12);
      this.Label12.TabIndex = 9;
      this.Label12.Text = "1";
      // 
      // Label13
      // 
      this.Label13.AutoSize = true;
      this.Label13.Location = new System.Drawing.Point(97, 15);
      this.Label13.Name = "Label13";
      this.Label13.Size = new System.Drawing.Size(11, 12);
      this.Label13.TabIndex = 9;
      this.Label13.Text = "2";
      // 
      // Label14
      // 
      this.Label14.AutoSize = true;
      this.Label14.Location = new System.Drawing.Point(133, 15);
      this.Label14.Name = "Label14";
      this.Label14.Size = new System.Drawing.Size(11, 12);
      this.Label14.TabIndex = 9;
      this.Label14.Text = "0";
      // 
      // P27
      // 
      this.P27.AutoSize = true;
      this.P27.Location = new System.Drawing.Point(6, 30);
      this.P27.Name = "P27";
      this.P27.Size = new System.Drawing.Size(15, 14);
      this.P27.TabIndex = 7;
      this.P27.TabStop = false;
      this.P27.UseVisualStyleBackColor = true;
      // 
      // Label15
      // 
      this.Label15.AutoSize = true;
      this.Label15.Location = new System.Drawing.Point(79, 15);
      this.Label15.Name = "Label15";
      this.Label15.Size = new System.Drawing.Size(11, 12);
      this.Label15.TabIndex = 9;
      this.Label15.Text = "3";
      // 
      // P26
      // 
      this.P26.AutoSize = true;
      this.P26.Location = new System.Drawing.Point(24, 30);
      this.P26.Name = "P26";
      this.P26.Size = new System.Drawing.Size(15, 14);
      this.P26.TabIndex = 7;
      this.P26.TabStop = false;
      this.P26.UseVisualStyleBackColor = true;
      // 
      // Label16
      // 
      this.Label16.AutoSize = true;
      this.Label16.Location = new System.Drawing.Point(7, 15);
      this.Label16.Name = "Label16";
      this.Label16.Size = new System.Drawing.Size(11, 12);
      this.Label16.TabIndex = 9;
      this.Label16.Text = "7";
      // 
      // Label17
      // 
      this.Label17.AutoSize = true;
      this.Label17.Location = new System.Drawing.Point(61, 15);
      this.Label17.Name = "Label17";
      this.Label17.Size = new System.Drawing.Size(11, 12);
      this.Label17.TabIndex = 9;
      this.Label17.Text = "4";
      // 
      // Label18
      // 
      this.Label18.AutoSize = true;
      this.Label18.Location = new System.Drawing.Point(25, 15);
      this.Label18.Name = "Label18";
      this.Label18.Size = new System.Drawing.Size(11, 12);
      this.Label18.TabIndex = 9;
      this.Label18.Text = "6";
      // 
      // P25
      // 
      this.P25.AutoSize = true;
      this.P25.Location = new System.Drawing.Point(42, 30);
      this.P25.Name = "P25";
      this.P25.Size = new System.Drawing.Size(15, 14);
      this.P25.TabIndex = 7;
      this.P25.TabStop = false;
      this.P25.UseVisualStyleBackColor = true;
      // 
      // Label19
      // 
      this.Label19.AutoSize = true;
      this.Label19.Location = new System.Drawing.Point(43, 15);
      this.Label19.Name = "Label19";
      this.Label19.Size = new System.Drawing.Size(11, 12);
      this.Label19.TabIndex = 9;
      this.Label19.Text = "5";
      // 
      // P22
      // 
      this.P22.AutoSize = true;
      this.P22.Location = new System.Drawing.Point(96, 30);
      this.P22.Name = "P22";
      this.P22.Size = new System.Drawing.Size(15, 14);
      this.P22.TabIndex = 7;
      this.P22.TabStop = false;
      this.P22.UseVisualStyleBackColor = true;
      // 
      // P20
      // 
      this.P20.AutoSize = true;
      this.P20.Location = new System.Drawing.Point(132, 30);
      this.P20.Name = "P20";
      this.P20.Size = new System.Drawing.Size(15, 14);
      this.P20.TabIndex = 7;
      this.P20.TabStop = false;
      this.P20.UseVisualStyleBackColor = true;
      // 
      // P24
      // 
      this.P24.AutoSize = true;
      this.P24.Location = new System.Drawing.Point(60, 30);
      this.P24.Name = "P24";
      this.P24.Size = new System.Drawing.Size(15, 14);
      this.P24.TabIndex = 7;
      this.P24.TabStop = false;
      this.P24.UseVisualStyleBackColor = true;
      // 
      // P23
      // 
      this.P23.AutoSize = true;
      this.P23.Location = new System.Drawing.Point(78, 30);
      this.P23.Name = "P23";
      this.P23.Size = new System.Drawing.Size(15, 14);
      this.P23.TabIndex = 7;
      this.P23.TabStop = false;
      this.P23.UseVisualStyleBackColor = true;
      // 
      // P21
      // 
      this.P21.AutoSize = true;
      this.P21.Location = new System.Drawing.Point(114, 30);
      this.P21.Name = "P21";
      this.P21.Size = new System.Drawing.Size(15, 14);
      this.P21.TabIndex = 7;
      this.P21.TabStop = false;
      this.P21.UseVisualStyleBackColor = true;
      // 
      // GroupBox3
      // 
      this.GroupBox3.Controls.Add(this.GroupBox1);
      this.GroupBox3.Controls.Add(this.Disconnect);
      this.GroupBox3.Controls.Add(this.GroupBox2);
      this.GroupBox3.Location = new System.Drawing.Point(12, 12);
      this.GroupBox3.Name = "GroupBox3";
      this.GroupBox3.Size = new System.Drawing.Size(393, 131);
      this.GroupBox3.TabIndex = 12;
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
      this.GroupBox1.Text = "装置番号(Number)を指定して接続";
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
      this.Label2.Size = new System.Drawing.Size(135, 12);
      this.Label2.TabIndex = 1;
      this.Label2.Text = "(指定が無い場合0とします)";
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
      this.GroupBox2.Text = "アドレスまたはUSBシリアルを指定して接続";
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
      this.Label3.Location = new System.Drawing.Point(6, 21);
      this.Label3.Name = "Label3";
      this.Label3.Size = new System.Drawing.Size(62, 12);
      this.Label3.TabIndex = 1;
      this.Label3.Text = "アドレス/SN";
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
      this.timer1.Tick += new System.EventHandler(this.timer1_Tick_1);
      // 
      // Form1
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.ClientSize = new System.Drawing.Size(484, 504);
      this.Controls.Add(this.GroupBox4);
      this.Controls.Add(CloseBtn);
      this.Controls.Add(this.GroupBox9);
      this.Controls.Add(this.GroupBox8);
      this.Controls.Add(this.GroupBox3);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
      this.MaximizeBox = false;
      this.Name = "Form1";
      this.Text = "PortSample";
      this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
      this.GroupBox4.ResumeLayout(false);
      this.GroupBox4.PerformLayout();
      this.GroupBox11.ResumeLayout(false);
      this.GroupBox11.PerformLayout();
      this.GroupBox9.ResumeLayout(false);
      this.GroupBox9.PerformLayout();
      this.GroupBox10.ResumeLayout(false);
      this.GroupBox10.PerformLayout();
      this.GroupBox12.ResumeLayout(false);
      this.GroupBox12.PerformLayout();
      this.GroupBox8.ResumeLayout(false);
      this.GroupBox8.PerformLayout();
      this.GroupBox5.ResumeLayout(false);
      this.GroupBox5.PerformLayout();
      this.GroupBox7.ResumeLayout(false);
      this.GroupBox7.PerformLayout();
      this.GroupBox6.ResumeLayout(false);
      this.GroupBox6.PerformLayout();
      this.GroupBox3.ResumeLayout(false);
      this.GroupBox1.ResumeLayout(false);
      this.GroupBox1.PerformLayout();
      this.GroupBox2.ResumeLayout(false);
      this.GroupBox2.PerformLayout();
      this.ResumeLayout(false);

    }

    internal System.Windows.Forms.GroupBox GroupBox4;
    internal System.Windows.Forms.GroupBox GroupBox11;
    internal System.Windows.Forms.TextBox textPOUT;
    internal System.Windows.Forms.Label Label37;
    internal System.Windows.Forms.Label Label39;
    internal System.Windows.Forms.Label Label40;
    internal System.Windows.Forms.CheckBox POUT7;
    internal System.Windows.Forms.Label Label41;
    internal System.Windows.Forms.CheckBox POUT6;
    internal System.Windows.Forms.Label Label42;
    internal System.Windows.Forms.Label Label43;
    internal System.Windows.Forms.CheckBox POUT5;
    internal System.Windows.Forms.Label Label52;
    internal System.Windows.Forms.CheckBox POUT0;
    internal System.Windows.Forms.Label Label53;
    internal System.Windows.Forms.CheckBox POUT1;
    internal System.Windows.Forms.CheckBox POUT3;
    internal System.Windows.Forms.CheckBox POUT4;
    internal System.Windows.Forms.CheckBox POUT2;
    internal System.Windows.Forms.Label Label54;
    internal System.Windows.Forms.GroupBox GroupBox9;
    internal System.Windows.Forms.Label Label38;
    internal System.Windows.Forms.Label Label36;
    internal System.Windows.Forms.Label Label27;
    internal System.Windows.Forms.GroupBox GroupBox10;
    internal System.Windows.Forms.RadioButton P4O;
    internal System.Windows.Forms.RadioButton P4I;
    internal System.Windows.Forms.TextBox textP4;
    internal System.Windows.Forms.Label Label28;
    internal System.Windows.Forms.Label Label29;
    internal System.Windows.Forms.Label Label30;
    internal System.Windows.Forms.CheckBox P47;
    internal System.Windows.Forms.Label Label31;
    internal System.Windows.Forms.CheckBox P46;
    internal System.Windows.Forms.Label Label32;
    internal System.Windows.Forms.Label Label33;
    internal System.Windows.Forms.CheckBox P45;
    internal System.Windows.Forms.Label Label34;
    internal System.Windows.Forms.CheckBox P40;
    internal System.Windows.Forms.Label Label35;
    internal System.Windows.Forms.CheckBox P41;
    internal System.Windows.Forms.CheckBox P43;
    internal System.Windows.Forms.CheckBox P44;
    internal System.Windows.Forms.CheckBox P42;
    internal System.Windows.Forms.Label Label26;
    internal System.Windows.Forms.GroupBox GroupBox12;
    internal System.Windows.Forms.RadioButton PAO;
    internal System.Windows.Forms.Label Label44;
    internal System.Windows.Forms.RadioButton PAI;
    internal System.Windows.Forms.Label Label45;
    internal System.Windows.Forms.TextBox textPA;
    internal System.Windows.Forms.Label Label46;
    internal System.Windows.Forms.CheckBox PA7;
    internal System.Windows.Forms.Label Label47;
    internal System.Windows.Forms.CheckBox PA6;
    internal System.Windows.Forms.Label Label48;
    internal System.Windows.Forms.Label Label49;
    internal System.Windows.Forms.Label Label50;
    internal System.Windows.Forms.CheckBox PA5;
    internal System.Windows.Forms.Label Label51;
    internal System.Windows.Forms.CheckBox PA2;
    internal System.Windows.Forms.CheckBox PA0;
    internal System.Windows.Forms.CheckBox PA4;
    internal System.Windows.Forms.CheckBox PA3;
    internal System.Windows.Forms.CheckBox PA1;
    internal System.Windows.Forms.GroupBox GroupBox8;
    internal System.Windows.Forms.Label Label25;
    internal System.Windows.Forms.GroupBox GroupBox5;
    internal System.Windows.Forms.TextBox textP1;
    internal System.Windows.Forms.Label Label11;
    internal System.Windows.Forms.Label Label10;
    internal System.Windows.Forms.Label Label4;
    internal System.Windows.Forms.CheckBox P17;
    internal System.Windows.Forms.Label Label9;
    internal System.Windows.Forms.CheckBox P16;
    internal System.Windows.Forms.Label Label5;
    internal System.Windows.Forms.Label Label8;
    internal System.Windows.Forms.CheckBox P15;
    internal System.Windows.Forms.Label Label6;
    internal System.Windows.Forms.CheckBox P10;
    internal System.Windows.Forms.Label Label7;
    internal System.Windows.Forms.CheckBox P11;
    internal System.Windows.Forms.CheckBox P13;
    internal System.Windows.Forms.CheckBox P14;
    internal System.Windows.Forms.CheckBox P12;
    internal System.Windows.Forms.GroupBox GroupBox7;
    internal System.Windows.Forms.TextBox textP5;
    internal System.Windows.Forms.Label Label20;
    internal System.Windows.Forms.Label Label21;
    internal System.Windows.Forms.Label Label22;
    internal System.Windows.Forms.Label Label23;
    internal System.Windows.Forms.CheckBox P51;
    internal System.Windows.Forms.CheckBox P53;
    internal System.Windows.Forms.CheckBox P52;
    internal System.Windows.Forms.CheckBox P50;
    internal System.Windows.Forms.Label Label24;
    internal System.Windows.Forms.GroupBox GroupBox6;
    internal System.Windows.Forms.TextBox textP2;
    internal System.Windows.Forms.Label Label12;
    internal System.Windows.Forms.Label Label13;
    internal System.Windows.Forms.Label Label14;
    internal System.Windows.Forms.CheckBox P27;
    internal System.Windows.Forms.Label Label15;
    internal System.Windows.Forms.CheckBox P26;
    internal System.Windows.Forms.Label Label16;
    internal System.Windows.Forms.Label Label17;
    internal System.Windows.Forms.Label Label18;
    internal System.Windows.Forms.CheckBox P25;
    internal System.Windows.Forms.Label Label19;
    internal System.Windows.Forms.CheckBox P22;
    internal System.Windows.Forms.CheckBox P20;
    internal System.Windows.Forms.CheckBox P24;
    internal System.Windows.Forms.CheckBox P23;
    internal System.Windows.Forms.CheckBox P21;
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
