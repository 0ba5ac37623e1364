namespace PIDSample
{
    partial class ReadFile
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        private void InitializeComponent()
        {
            System.Windows.Forms.Button CloseBtn;
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea1 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend legend1 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series series1 = new System.Windows.Forms.DataVisualization.Charting.Series();
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea2 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend legend2 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series series2 = new System.Windows.Forms.DataVisualization.Charting.Series();
            System.Windows.Forms.DataVisualization.Charting.Title title1 = new System.Windows.Forms.DataVisualization.Charting.Title();
            this.textFilePath = new System.Windows.Forms.TextBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.groupBox6 = new System.Windows.Forms.GroupBox();
            this.label14 = new System.Windows.Forms.Label();
            this.label13 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.textCursorTarget = new System.Windows.Forms.TextBox();
            this.label9 = new System.Windows.Forms.Label();
            this.textCursorTemperature = new System.Windows.Forms.TextBox();
            this.textCursorTime = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.textCursorDuty = new System.Windows.Forms.TextBox();
            this.label12 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label3 = new System.Windows.Forms.Label();
            this.textTimeEnd = new System.Windows.Forms.NumericUpDown();
            this.labelDutyRange = new System.Windows.Forms.Label();
            this.textTimeStart = new System.Windows.Forms.NumericUpDown();
            this.label10 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.label11 = new System.Windows.Forms.Label();
            this.labelTimeRange = new System.Windows.Forms.Label();
            this.textDutyStart = new System.Windows.Forms.NumericUpDown();
            this.textTempEnd = new System.Windows.Forms.NumericUpDown();
            this.textDutyEnd = new System.Windows.Forms.NumericUpDown();
            this.textTempStart = new System.Windows.Forms.NumericUpDown();
            this.labelTempRange = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.ResetRange = new System.Windows.Forms.Button();
            this.vsbarDuty = new System.Windows.Forms.VScrollBar();
            this.vsbarTemperature = new System.Windows.Forms.VScrollBar();
            this.hsbarTime = new System.Windows.Forms.HScrollBar();
            this.chartTemperature = new System.Windows.Forms.DataVisualization.Charting.Chart();
            this.chartDuty = new System.Windows.Forms.DataVisualization.Charting.Chart();
            CloseBtn = new System.Windows.Forms.Button();
            this.groupBox2.SuspendLayout();
            this.groupBox6.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeStart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyStart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempStart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chartTemperature)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chartDuty)).BeginInit();
            this.SuspendLayout();
            // 
            // CloseBtn
            // 
            CloseBtn.Location = new System.Drawing.Point(553, 498);
            CloseBtn.Name = "CloseBtn";
            CloseBtn.Size = new System.Drawing.Size(75, 23);
            CloseBtn.TabIndex = 7;
            CloseBtn.Text = "閉じる";
            CloseBtn.UseVisualStyleBackColor = true;
            CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
            // 
            // textFilePath
            // 
            this.textFilePath.Location = new System.Drawing.Point(12, 502);
            this.textFilePath.Name = "textFilePath";
            this.textFilePath.ReadOnly = true;
            this.textFilePath.Size = new System.Drawing.Size(475, 19);
            this.textFilePath.TabIndex = 5;
            this.textFilePath.TabStop = false;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.groupBox6);
            this.groupBox2.Controls.Add(this.groupBox1);
            this.groupBox2.Controls.Add(this.ResetRange);
            this.groupBox2.Location = new System.Drawing.Point(490, 12);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(194, 414);
            this.groupBox2.TabIndex = 6;
            this.groupBox2.TabStop = false;
            // 
            // groupBox6
            // 
            this.groupBox6.Controls.Add(this.label14);
            this.groupBox6.Controls.Add(this.label13);
            this.groupBox6.Controls.Add(this.label8);
            this.groupBox6.Controls.Add(this.label5);
            this.groupBox6.Controls.Add(this.label2);
            this.groupBox6.Controls.Add(this.textCursorTarget);
            this.groupBox6.Controls.Add(this.label9);
            this.groupBox6.Controls.Add(this.textCursorTemperature);
            this.groupBox6.Controls.Add(this.textCursorTime);
            this.groupBox6.Controls.Add(this.label1);
            this.groupBox6.Controls.Add(this.textCursorDuty);
            this.groupBox6.Controls.Add(this.label12);
            this.groupBox6.Location = new System.Drawing.Point(6, 245);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new System.Drawing.Size(182, 132);
            this.groupBox6.TabIndex = 1;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "カーソル交点";
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.Location = new System.Drawing.Point(138, 103);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(19, 12);
            this.label14.TabIndex = 11;
            this.label14.Text = "[%]";
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(138, 75);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(25, 12);
            this.label13.TabIndex = 8;
            this.label13.Text = "[℃]";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(138, 22);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(25, 12);
            this.label8.TabIndex = 2;
            this.label8.Text = "[℃]";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(138, 48);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(31, 12);
            this.label5.TabIndex = 5;
            this.label5.Text = "[sec]";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(9, 22);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(53, 12);
            this.label2.TabIndex = 0;
            this.label2.Text = "目標温度";
            // 
            // textCursorTarget
            // 
            this.textCursorTarget.BackColor = System.Drawing.SystemColors.Control;
            this.textCursorTarget.Location = new System.Drawing.Point(63, 19);
            this.textCursorTarget.Name = "textCursorTarget";
            this.textCursorTarget.ReadOnly = true;
            this.textCursorTarget.Size = new System.Drawing.Size(69, 19);
            this.textCursorTarget.TabIndex = 1;
            this.textCursorTarget.TabStop = false;
            this.textCursorTarget.Text = "0.00";
            this.textCursorTarget.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(9, 48);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(29, 12);
            this.label9.TabIndex = 3;
            this.label9.Text = "時間";
            // 
            // textCursorTemperature
            // 
            this.textCursorTemperature.BackColor = System.Drawing.SystemColors.Control;
            this.textCursorTemperature.Location = new System.Drawing.Point(63, 72);
            this.textCursorTemperature.Name = "textCursorTemperature";
            this.textCursorTemperature.ReadOnly = true;
            this.textCursorTemperature.Size = new System.Drawing.Size(69, 19);
            this.textCursorTemperature.TabIndex = 7;
            this.textCursorTemperature.TabStop = false;
            this.textCursorTemperature.Text = "0.00";
            this.textCursorTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // textCursorTime
            // 
            this.textCursorTime.BackColor = System.Drawing.SystemColors.Control;
            this.textCursorTime.Location = new System.Drawing.Point(63, 45);
            this.textCursorTime.Name = "textCursorTime";
            this.textCursorTime.ReadOnly = true;
            this.textCursorTime.Size = new System.Drawing.Size(69, 19);
            this.textCursorTime.TabIndex = 4;
            this.textCursorTime.TabStop = false;
            this.textCursorTime.Text = "0.0";
            this.textCursorTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(9, 75);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(29, 12);
            this.label1.TabIndex = 6;
            this.label1.Text = "温度";
            // 
            // textCursorDuty
            // 
            this.textCursorDuty.BackColor = System.Drawing.SystemColors.Control;
            this.textCursorDuty.Location = new System.Drawing.Point(63, 100);
            this.textCursorDuty.Name = "textCursorDuty";
            this.textCursorDuty.ReadOnly = true;
            this.textCursorDuty.Size = new System.Drawing.Size(69, 19);
            this.textCursorDuty.TabIndex = 10;
            this.textCursorDuty.TabStop = false;
            this.textCursorDuty.Text = "0.0";
            this.textCursorDuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(9, 103);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(49, 12);
            this.label12.TabIndex = 9;
            this.label12.Text = "デューティ";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.textTimeEnd);
            this.groupBox1.Controls.Add(this.labelDutyRange);
            this.groupBox1.Controls.Add(this.textTimeStart);
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label11);
            this.groupBox1.Controls.Add(this.labelTimeRange);
            this.groupBox1.Controls.Add(this.textDutyStart);
            this.groupBox1.Controls.Add(this.textTempEnd);
            this.groupBox1.Controls.Add(this.textDutyEnd);
            this.groupBox1.Controls.Add(this.textTempStart);
            this.groupBox1.Controls.Add(this.labelTempRange);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Location = new System.Drawing.Point(6, 18);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(182, 221);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "範囲指定";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(12, 25);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 12);
            this.label3.TabIndex = 0;
            this.label3.Text = "時間 [sec]\u3000(0.5秒刻み)";
            // 
            // textTimeEnd
            // 
            this.textTimeEnd.DecimalPlaces = 1;
            this.textTimeEnd.Location = new System.Drawing.Point(104, 44);
            this.textTimeEnd.Maximum = new decimal(new int[] {
            3600,
            0,
            0,
            0});
            this.textTimeEnd.Name = "textTimeEnd";
            this.textTimeEnd.Size = new System.Drawing.Size(66, 19);
            this.textTimeEnd.TabIndex = 3;
            this.textTimeEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTimeEnd.ValueChanged += new System.EventHandler(this.textTime_ValueChanged);
            this.textTimeEnd.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // labelDutyRange
            // 
            this.labelDutyRange.AutoSize = true;
            this.labelDutyRange.Location = new System.Drawing.Point(27, 197);
            this.labelDutyRange.Name = "labelDutyRange";
            this.labelDutyRange.Size = new System.Drawing.Size(103, 12);
            this.labelDutyRange.TabIndex = 14;
            this.labelDutyRange.Text = "Range：0.0 ～ 100.0";
            // 
            // textTimeStart
            // 
            this.textTimeStart.DecimalPlaces = 1;
            this.textTimeStart.Location = new System.Drawing.Point(11, 44);
            this.textTimeStart.Maximum = new decimal(new int[] {
            3600,
            0,
            0,
            0});
            this.textTimeStart.Name = "textTimeStart";
            this.textTimeStart.Size = new System.Drawing.Size(66, 19);
            this.textTimeStart.TabIndex = 1;
            this.textTimeStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTimeStart.ValueChanged += new System.EventHandler(this.textTime_ValueChanged);
            this.textTimeStart.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(83, 177);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(17, 12);
            this.label10.TabIndex = 12;
            this.label10.Text = "～";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(83, 46);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(17, 12);
            this.label4.TabIndex = 2;
            this.label4.Text = "～";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(12, 156);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(67, 12);
            this.label11.TabIndex = 10;
            this.label11.Text = "デューティ [%]";
            // 
            // labelTimeRange
            // 
            this.labelTimeRange.AutoSize = true;
            this.labelTimeRange.Location = new System.Drawing.Point(27, 66);
            this.labelTimeRange.Name = "labelTimeRange";
            this.labelTimeRange.Size = new System.Drawing.Size(77, 12);
            this.labelTimeRange.TabIndex = 4;
            this.labelTimeRange.Text = "Range：0.0 ～ ";
            // 
            // textDutyStart
            // 
            this.textDutyStart.DecimalPlaces = 1;
            this.textDutyStart.Increment = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.textDutyStart.Location = new System.Drawing.Point(11, 175);
            this.textDutyStart.Name = "textDutyStart";
            this.textDutyStart.Size = new System.Drawing.Size(66, 19);
            this.textDutyStart.TabIndex = 11;
            this.textDutyStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textDutyStart.ValueChanged += new System.EventHandler(this.textDuty_ValueChanged);
            this.textDutyStart.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // textTempEnd
            // 
            this.textTempEnd.DecimalPlaces = 2;
            this.textTempEnd.Increment = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.textTempEnd.Location = new System.Drawing.Point(104, 110);
            this.textTempEnd.Maximum = new decimal(new int[] {
            85,
            0,
            0,
            0});
            this.textTempEnd.Name = "textTempEnd";
            this.textTempEnd.Size = new System.Drawing.Size(66, 19);
            this.textTempEnd.TabIndex = 8;
            this.textTempEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTempEnd.Value = new decimal(new int[] {
            800,
            0,
            0,
            65536});
            this.textTempEnd.ValueChanged += new System.EventHandler(this.textTemperature_ValueChanged);
            this.textTempEnd.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // textDutyEnd
            // 
            this.textDutyEnd.DecimalPlaces = 1;
            this.textDutyEnd.Increment = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.textDutyEnd.Location = new System.Drawing.Point(104, 175);
            this.textDutyEnd.Name = "textDutyEnd";
            this.textDutyEnd.Size = new System.Drawing.Size(66, 19);
            this.textDutyEnd.TabIndex = 13;
            this.textDutyEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textDutyEnd.Value = new decimal(new int[] {
            1000,
            0,
            0,
            65536});
            this.textDutyEnd.ValueChanged += new System.EventHandler(this.textDuty_ValueChanged);
            this.textDutyEnd.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // textTempStart
            // 
            this.textTempStart.DecimalPlaces = 2;
            this.textTempStart.Increment = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.textTempStart.Location = new System.Drawing.Point(11, 110);
            this.textTempStart.Maximum = new decimal(new int[] {
            85,
            0,
            0,
            0});
            this.textTempStart.Name = "textTempStart";
            this.textTempStart.Size = new System.Drawing.Size(66, 19);
            this.textTempStart.TabIndex = 6;
            this.textTempStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTempStart.Value = new decimal(new int[] {
            200,
            0,
            0,
            65536});
            this.textTempStart.ValueChanged += new System.EventHandler(this.textTemperature_ValueChanged);
            this.textTempStart.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // labelTempRange
            // 
            this.labelTempRange.AutoSize = true;
            this.labelTempRange.Location = new System.Drawing.Point(27, 132);
            this.labelTempRange.Name = "labelTempRange";
            this.labelTempRange.Size = new System.Drawing.Size(97, 12);
            this.labelTempRange.TabIndex = 9;
            this.labelTempRange.Text = "Range：0.0 ～ 85.0";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(12, 91);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(53, 12);
            this.label7.TabIndex = 5;
            this.label7.Text = "温度 [℃]";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(83, 112);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(17, 12);
            this.label6.TabIndex = 7;
            this.label6.Text = "～";
            // 
            // ResetRange
            // 
            this.ResetRange.Location = new System.Drawing.Point(53, 383);
            this.ResetRange.Name = "ResetRange";
            this.ResetRange.Size = new System.Drawing.Size(94, 23);
            this.ResetRange.TabIndex = 2;
            this.ResetRange.Text = "初期設定に戻す";
            this.ResetRange.UseVisualStyleBackColor = true;
            this.ResetRange.Click += new System.EventHandler(this.ResetRange_Click);
            // 
            // vsbarDuty
            // 
            this.vsbarDuty.LargeChange = 1000;
            this.vsbarDuty.Location = new System.Drawing.Point(470, 264);
            this.vsbarDuty.Maximum = 999;
            this.vsbarDuty.Name = "vsbarDuty";
            this.vsbarDuty.Size = new System.Drawing.Size(17, 235);
            this.vsbarDuty.SmallChange = 100;
            this.vsbarDuty.TabIndex = 4;
            this.vsbarDuty.ValueChanged += new System.EventHandler(this.vsbarDuty_ValueChanged);
            // 
            // vsbarTemperature
            // 
            this.vsbarTemperature.LargeChange = 8500;
            this.vsbarTemperature.Location = new System.Drawing.Point(470, 12);
            this.vsbarTemperature.Maximum = 8499;
            this.vsbarTemperature.Name = "vsbarTemperature";
            this.vsbarTemperature.Size = new System.Drawing.Size(17, 235);
            this.vsbarTemperature.SmallChange = 850;
            this.vsbarTemperature.TabIndex = 1;
            this.vsbarTemperature.ValueChanged += new System.EventHandler(this.vsbarTemperature_ValueChanged);
            // 
            // hsbarTime
            // 
            this.hsbarTime.Location = new System.Drawing.Point(10, 247);
            this.hsbarTime.Name = "hsbarTime";
            this.hsbarTime.Size = new System.Drawing.Size(460, 17);
            this.hsbarTime.TabIndex = 2;
            this.hsbarTime.ValueChanged += new System.EventHandler(this.hsbarTime_ValueChanged);
            // 
            // chartTemperature
            // 
            this.chartTemperature.AntiAliasing = System.Windows.Forms.DataVisualization.Charting.AntiAliasingStyles.None;
            this.chartTemperature.BackColor = System.Drawing.Color.Black;
            chartArea1.AxisX.LabelAutoFitMaxFontSize = 9;
            chartArea1.AxisX.LabelAutoFitMinFontSize = 8;
            chartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White;
            chartArea1.AxisX.LineColor = System.Drawing.Color.Transparent;
            chartArea1.AxisX.MajorGrid.Interval = 12D;
            chartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea1.AxisX.MajorTickMark.Enabled = false;
            chartArea1.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea1.AxisX.Maximum = 60D;
            chartArea1.AxisX.Minimum = 0D;
            chartArea1.AxisX.MinorGrid.Enabled = true;
            chartArea1.AxisX.MinorGrid.Interval = 3D;
            chartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash;
            chartArea1.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea1.AxisX.ScaleBreakStyle.Spacing = 0.5D;
            chartArea1.AxisX.ScaleView.MinSize = 0.5D;
            chartArea1.AxisX.Title = "時間  |sec|";
            chartArea1.AxisX.TitleFont = new System.Drawing.Font("ＭＳ ゴシック", 9F);
            chartArea1.AxisX.TitleForeColor = System.Drawing.Color.White;
            chartArea1.AxisY.Interval = 8D;
            chartArea1.AxisY.LabelAutoFitMaxFontSize = 9;
            chartArea1.AxisY.LabelAutoFitMinFontSize = 8;
            chartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White;
            chartArea1.AxisY.LabelStyle.Format = "#.##";
            chartArea1.AxisY.LineColor = System.Drawing.Color.Transparent;
            chartArea1.AxisY.MajorGrid.Interval = 8D;
            chartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea1.AxisY.MajorTickMark.Enabled = false;
            chartArea1.AxisY.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea1.AxisY.Maximum = 60D;
            chartArea1.AxisY.Minimum = 20D;
            chartArea1.AxisY.MinorGrid.Enabled = true;
            chartArea1.AxisY.MinorGrid.Interval = 4D;
            chartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea1.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot;
            chartArea1.AxisY.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea1.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Stacked;
            chartArea1.AxisY.Title = "温度＿℃￣";
            chartArea1.AxisY.TitleFont = new System.Drawing.Font("ＭＳ ゴシック", 9F);
            chartArea1.AxisY.TitleForeColor = System.Drawing.Color.White;
            chartArea1.BackColor = System.Drawing.Color.Transparent;
            chartArea1.CursorX.AutoScroll = false;
            chartArea1.CursorX.Interval = 0.5D;
            chartArea1.CursorX.IsUserEnabled = true;
            chartArea1.CursorX.LineColor = System.Drawing.Color.White;
            chartArea1.CursorY.AutoScroll = false;
            chartArea1.CursorY.Interval = 0.01D;
            chartArea1.CursorY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot;
            chartArea1.InnerPlotPosition.Auto = false;
            chartArea1.InnerPlotPosition.Height = 75F;
            chartArea1.InnerPlotPosition.Width = 90F;
            chartArea1.InnerPlotPosition.X = 10F;
            chartArea1.InnerPlotPosition.Y = 9F;
            chartArea1.Name = "ChartArea1";
            this.chartTemperature.ChartAreas.Add(chartArea1);
            this.chartTemperature.Cursor = System.Windows.Forms.Cursors.Default;
            legend1.Name = "Legend1";
            this.chartTemperature.Legends.Add(legend1);
            this.chartTemperature.Location = new System.Drawing.Point(12, 12);
            this.chartTemperature.Name = "chartTemperature";
            series1.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.Top;
            series1.ChartArea = "ChartArea1";
            series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine;
            series1.Color = System.Drawing.Color.FromArgb(255, 204, 51);
            series1.IsVisibleInLegend = false;
            series1.Legend = "Legend1";
            series1.Name = "Temperature";
            this.chartTemperature.Series.Add(series1);
            this.chartTemperature.Size = new System.Drawing.Size(460, 235);
            this.chartTemperature.TabIndex = 0;
            this.chartTemperature.Text = "chart1";
            this.chartTemperature.Click += new System.EventHandler(this.Chart_Click);
            // 
            // chartDuty
            // 
            this.chartDuty.AntiAliasing = System.Windows.Forms.DataVisualization.Charting.AntiAliasingStyles.None;
            this.chartDuty.BackColor = System.Drawing.Color.Black;
            chartArea2.AxisX.Interval = 12D;
            chartArea2.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount;
            chartArea2.AxisX.LabelAutoFitMaxFontSize = 9;
            chartArea2.AxisX.LabelAutoFitMinFontSize = 8;
            chartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White;
            chartArea2.AxisX.LineColor = System.Drawing.Color.Transparent;
            chartArea2.AxisX.MajorGrid.Interval = 12D;
            chartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea2.AxisX.MajorTickMark.Enabled = false;
            chartArea2.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea2.AxisX.Maximum = 60D;
            chartArea2.AxisX.Minimum = 0D;
            chartArea2.AxisX.MinorGrid.Enabled = true;
            chartArea2.AxisX.MinorGrid.Interval = 3D;
            chartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea2.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot;
            chartArea2.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea2.AxisX.Title = "時間  |sec|";
            chartArea2.AxisX.TitleFont = new System.Drawing.Font("ＭＳ ゴシック", 9F);
            chartArea2.AxisX.TitleForeColor = System.Drawing.Color.White;
            chartArea2.AxisY.Interval = 20D;
            chartArea2.AxisY.IsLabelAutoFit = false;
            chartArea2.AxisY.LabelAutoFitMaxFontSize = 9;
            chartArea2.AxisY.LabelAutoFitMinFontSize = 8;
            chartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White;
            chartArea2.AxisY.LabelStyle.Format = "#.##";
            chartArea2.AxisY.LineColor = System.Drawing.Color.Transparent;
            chartArea2.AxisY.MajorGrid.Interval = 20D;
            chartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea2.AxisY.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea2.AxisY.Maximum = 100D;
            chartArea2.AxisY.Minimum = 0D;
            chartArea2.AxisY.MinorGrid.Enabled = true;
            chartArea2.AxisY.MinorGrid.Interval = 10D;
            chartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.FromArgb(0, 130, 66);
            chartArea2.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot;
            chartArea2.AxisY.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None;
            chartArea2.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Stacked;
            chartArea2.AxisY.Title = "デュ|ティ＿%￣";
            chartArea2.AxisY.TitleFont = new System.Drawing.Font("ＭＳ ゴシック", 9F);
            chartArea2.AxisY.TitleForeColor = System.Drawing.Color.White;
            chartArea2.BackColor = System.Drawing.Color.Black;
            chartArea2.CursorX.AutoScroll = false;
            chartArea2.CursorX.Interval = 0.5D;
            chartArea2.CursorX.IsUserEnabled = true;
            chartArea2.CursorX.LineColor = System.Drawing.Color.White;
            chartArea2.CursorY.AutoScroll = false;
            chartArea2.CursorY.LineColor = System.Drawing.Color.Transparent;
            chartArea2.InnerPlotPosition.Auto = false;
            chartArea2.InnerPlotPosition.Height = 75F;
            chartArea2.InnerPlotPosition.Width = 90F;
            chartArea2.InnerPlotPosition.X = 10F;
            chartArea2.InnerPlotPosition.Y = 9F;
            chartArea2.Name = "ChartArea1";
            this.chartDuty.ChartAreas.Add(chartArea2);
            legend2.Name = "Legend1";
            this.chartDuty.Legends.Add(legend2);
            this.chartDuty.Location = new System.Drawing.Point(12, 264);
            this.chartDuty.Name = "chartDuty";
            series2.ChartArea = "ChartArea1";
            series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine;
            series2.Color = System.Drawing.Color.Lime;
            series2.IsVisibleInLegend = false;
            series2.Legend = "Legend1";
            series2.Name = "Duty";
            this.chartDuty.Series.Add(series2);
            this.chartDuty.Size = new System.Drawing.Size(460, 235);
            this.chartDuty.TabIndex = 3;
            this.chartDuty.Text = "chart1";
            title1.Font = new System.Drawing.Font("ＭＳ ゴシック", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            title1.ForeColor = System.Drawing.Color.White;
            title1.Name = "DutyTitle";
            title1.Position.Auto = false;
            title1.Position.Height = 9F;
            title1.Position.Width = 50F;
            title1.Position.X = 20F;
            title1.Position.Y = 2F;
            title1.Text = "Kp = 14.00, Ki = 0.30, Kd = 5.00";
            this.chartDuty.Titles.Add(title1);
            this.chartDuty.Click += new System.EventHandler(this.Chart_Click);
            // 
            // ReadFile
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(694, 533);
            this.Controls.Add(this.chartDuty);
            this.Controls.Add(this.chartTemperature);
            this.Controls.Add(this.textFilePath);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.vsbarDuty);
            this.Controls.Add(this.vsbarTemperature);
            this.Controls.Add(this.hsbarTime);
            this.Controls.Add(CloseBtn);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "ReadFile";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "CSV読込み";
            this.Load += new System.EventHandler(this.ReadFile_Load);
            this.groupBox2.ResumeLayout(false);
            this.groupBox6.ResumeLayout(false);
            this.groupBox6.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeEnd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeStart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyStart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempEnd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyEnd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempStart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chartTemperature)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chartDuty)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.GroupBox groupBox6;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label5;
        internal System.Windows.Forms.Label label2;
        internal System.Windows.Forms.TextBox textCursorTarget;
        internal System.Windows.Forms.Label label9;
        internal System.Windows.Forms.TextBox textCursorTemperature;
        internal System.Windows.Forms.TextBox textCursorTime;
        internal System.Windows.Forms.Label label1;
        internal System.Windows.Forms.TextBox textCursorDuty;
        internal System.Windows.Forms.Label label12;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.NumericUpDown textTimeEnd;
        private System.Windows.Forms.Label labelDutyRange;
        private System.Windows.Forms.NumericUpDown textTimeStart;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label labelTimeRange;
        private System.Windows.Forms.NumericUpDown textDutyStart;
        private System.Windows.Forms.NumericUpDown textTempEnd;
        private System.Windows.Forms.NumericUpDown textDutyEnd;
        private System.Windows.Forms.NumericUpDown textTempStart;
        private System.Windows.Forms.Label labelTempRange;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Button ResetRange;
        internal System.Windows.Forms.VScrollBar vsbarDuty;
        internal System.Windows.Forms.VScrollBar vsbarTemperature;
        internal System.Windows.Forms.HScrollBar hsbarTime;
        public System.Windows.Forms.TextBox textFilePath;
        public System.Windows.Forms.DataVisualization.Charting.Chart chartDuty;
        public System.Windows.Forms.DataVisualization.Charting.Chart chartTemperature;
    }
}
