/*
 * A settings dialog for the two charts on Form1. On activation it copies their current axis limits
 * into m_AreaConfig and the numeric boxes. It then sends each accepted edit back through
 * Form1.SetChartViewArea. An edit whose start is not below its end is undone by restoring the
 * boxes from m_AreaConfig, so that struct always holds the last range that was applied. The
 * checkboxes write Form1's auto-scroll flag and cursor setting directly, and Reset restores fixed
 * default ranges on both charts.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace PIDSample
{
    public class Config : Form
    {
        private Form1 m_Form1;

        /// <summary>
        /// Holds the last accepted limits for the shared time axis, the temperature axis and the
        /// duty axis. Rejected input is rolled back to these values.
        /// </summary>
        public struct CHART_AREA
        {
            public double dTimeMax;
            public double dTimeMin;
            public double dTemperatureMax;
            public double dTemperatureMin;
            public double dDutyMax;
            public double dDutyMin;
        }
        public CHART_AREA m_AreaConfig;

        public Config(Form1 form1)
        {
            InitializeComponent();
            m_Form1 = form1;
        }

        private void Config_Activated(object sender, EventArgs e)
        {
            // Each statement stores the limit in m_AreaConfig before setting the box. The
            // ValueChanged handler that the box raises therefore already sees the new stored
            // value.
            textTimeStart.Value = (decimal)( m_AreaConfig.dTimeMin = m_Form1.chartTemperature.ChartAreas[0].AxisX.Minimum );
            textTimeEnd.Value = (decimal)( m_AreaConfig.dTimeMax = m_Form1.chartTemperature.ChartAreas[0].AxisX.Maximum );
            textTempStart.Value = (decimal)( m_AreaConfig.dTemperatureMin = m_Form1.chartTemperature.ChartAreas[0].AxisY.Minimum );
            textTempEnd.Value = (decimal)( m_AreaConfig.dTemperatureMax = m_Form1.chartTemperature.ChartAreas[0].AxisY.Maximum );
            textDutyStart.Value = (decimal)( m_AreaConfig.dDutyMin = m_Form1.chartDuty.ChartAreas[0].AxisY.Minimum );
            textDutyEnd.Value = (decimal)( m_AreaConfig.dDutyMax = m_Form1.chartDuty.ChartAreas[0].AxisY.Maximum );
            IsAutoScroll.Checked = m_Form1.m_blAutoScroll;

            IsCursorSelect.Checked  = m_Form1.chartTemperature.ChartAreas[0].CursorY.IsUserEnabled;
            // Cursor selection can only be toggled while m_Writer is null and m_blStartPwm is
            // false. Otherwise the checkbox shows the chart's state but is greyed out.
            IsCursorSelect.Enabled = ( m_Form1.m_Writer == null && !m_Form1.m_blStartPwm );
        }

        private void Numeric_Enter(object sender, EventArgs e)
        {
            (sender as NumericUpDown).Select( 0, (sender as NumericUpDown).Value.ToString().Length + 3 );
        }

        private void textTime_ValueChanged(object sender, EventArgs e)
        {
            double start = Math.Round( (double)textTimeStart.Value, 1, MidpointRounding.AwayFromZero );
            double end = Math.Round( (double)textTimeEnd.Value, 1, MidpointRounding.AwayFromZero );
            // Snaps to the nearest half second. For example, 12.3 becomes 12.3/0.5=24.6, rounds to
            // 25, and gives 12.5, while 12.2 gives 24.4, then 24, then 12.0.
            start = Math.Round( start / 0.5, MidpointRounding.AwayFromZero ) * 0.5;
            end = Math.Round( end / 0.5, MidpointRounding.AwayFromZero ) * 0.5;

            // Restores both boxes from m_AreaConfig. Setting them raises this handler again, this
            // time with the last valid pair.
            if( start >= end )
            {
                textTimeEnd.Value = (decimal)m_AreaConfig.dTimeMax;
                textTimeStart.Value = (decimal)m_AreaConfig.dTimeMin;
            }
            else
            {
                // Auto-scroll only acts when the count time has passed the chosen end. The window
                // keeps its width and jumps forward in whole widths.
                if( IsAutoScroll.Checked && ( end < m_Form1.m_dCountTime ) )
                {
                    double offset = end - start;
                    // Example: with count time 130 and a range of 0 to 60, the offset is 60 and
                    // end becomes floor(130/60)*60+60=180. Start becomes 120 if that is below
                    // textTimeStart.Maximum; otherwise the box's current value is kept.
                    end = Math.Floor( m_Form1.m_dCountTime / offset ) * offset + offset;
                    start = (( end - offset ) < (double)textTimeStart.Maximum ) ? (end - offset) : (double)textTimeStart.Value;
                    // Setting End first raises this handler again with the old start. That nested
                    // call sees end at or past the count time, so it just applies the range;
                    // setting Start then completes it.
                    textTimeEnd.Value = (decimal)end;
                    textTimeStart.Value = (decimal)start;
                }
                m_AreaConfig.dTimeMin = start;
                m_AreaConfig.dTimeMax = end;
                m_Form1.SetChartViewArea( m_Form1.chartTemperature.ChartAreas[0].AxisX, end, start );
                m_Form1.SetChartViewArea( m_Form1.chartDuty.ChartAreas[0].AxisX, end, start );
            }
        }

        private void textTemp_ValueChanged(object sender, EventArgs e)
        {
            // Temperature keeps two decimals and has no half-step snapping, unlike time.
            double start = Math.Round( (double)textTempStart.Value, 2, MidpointRounding.AwayFromZero );
            double end = Math.Round( (double)textTempEnd.Value, 2,MidpointRounding.AwayFromZero );

            if( start >= end )
            {
                textTempEnd.Value = (decimal)m_AreaConfig.dTemperatureMax;
                textTempStart.Value = (decimal)m_AreaConfig.dTemperatureMin;
            }
            else
            {
                m_AreaConfig.dTemperatureMin = start;
                m_AreaConfig.dTemperatureMax = end;
                m_Form1.SetChartViewArea( m_Form1.chartTemperature.ChartAreas[0].AxisY, end, start );
            }
        }

        private void textDuty_ValueChanged(object sender, EventArgs e)
        {
            // Duty is rounded to one decimal.
            double start = Math.Round( (double)textDutyStart.Value, 1, MidpointRounding.AwayFromZero );
            double end = Math.Round( (double)textDutyEnd.Value, 1, MidpointRounding.AwayFromZero );

            if( start >= end )
            {
                textDutyEnd.Value = (decimal)m_AreaConfig.dDutyMax;
                textDutyStart.Value = (decimal)m_AreaConfig.dDutyMin;
            }
            else
            {
                m_AreaConfig.dDutyMin = start;
                m_AreaConfig.dDutyMax = end;
                m_Form1.SetChartViewArea( m_Form1.chartDuty.ChartAreas[0].AxisY, end, start );
            }
        }

        /// <summary>
        /// Both checkboxes share this handler, so each change rewrites both settings on Form1.
        /// </summary>
        private void CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            m_Form1.m_blAutoScroll = IsAutoScroll.Checked;
            m_Form1.chartTemperature.ChartAreas[0].CursorY.IsUserEnabled = IsCursorSelect.Checked;

            if( IsAutoScroll.Checked )
            {
                // Caps the start box at the current count time, then reapplies the time range so
                // the auto-scroll jump happens at once. Unchecking restores the designer maximum
                // of 3600.
                textTimeStart.Maximum = (decimal)m_Form1.m_dCountTime;
                textTime_ValueChanged( null, null );
            }
            else textTimeStart.Maximum = 3600;
        }

        private void Resetbtn_Click(object sender, EventArgs e)
        {
            // The integer division aligns to the start of the current minute. For example, count
            // time 125.7 gives (int)125/60=2, then 120.0, so the range is 120 to 180.
            double start = (int)m_Form1.m_dCountTime / 60 * 60.0;
            double end = start + 60;
            // m_AreaConfig is assigned before each box changes. If a ValueChanged handler rejects
            // an intermediate pair, it therefore restores these defaults.
            textTimeEnd.Value = (decimal)(m_AreaConfig.dTimeMax = end);
            textTimeStart.Value = (decimal)(m_AreaConfig.dTimeMin = start);

            textTempEnd.Value = (decimal)(m_AreaConfig.dTemperatureMax = 60);
            textTempStart.Value = (decimal)(m_AreaConfig.dTemperatureMin = 20);

            textDutyEnd.Value = (decimal)(m_AreaConfig.dDutyMax = 100);
            textDutyStart.Value = (decimal)(m_AreaConfig.dDutyMin = 0);

            IsAutoScroll.Checked = true;
            IsCursorSelect.Checked = false;
            m_Form1.chartTemperature.ChartAreas[0].CursorX.Position = -1;
            m_Form1.SetChartViewArea( m_Form1.chartTemperature.ChartAreas[0].AxisX, end, start );
            m_Form1.SetChartViewArea( m_Form1.chartTemperature.ChartAreas[0].AxisY, 60, 20 );
            m_Form1.chartDuty.ChartAreas[0].CursorX.Position = -1;
            m_Form1.SetChartViewArea( m_Form1.chartDuty.ChartAreas[0].AxisX, end, start );
            m_Form1.SetChartViewArea( m_Form1.chartDuty.ChartAreas[0].AxisY, 100, 0 );
            m_Form1.UpdateCursorBox( 0, 0, 0 );  // マウスカーソルをクリアします。
        }

        private void CloseBtn_Click(object sender, EventArgs e)
        {
            Close();
        }

        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if( disposing && ( components != null ) )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        /// <summary>
        /// Both boxes of each range share one ValueChanged handler, and every box uses
        /// Numeric_Enter on focus. Time boxes step by 60 up to 3600, temperature boxes step by 5 up
        /// to 85 with two decimals, and duty boxes step by 5 with the NumericUpDown default maximum
        /// of 100.
        /// </summary>
        private void InitializeComponent()
        {
            this.IsAutoScroll = new System.Windows.Forms.CheckBox();
            this.IsCursorSelect = new System.Windows.Forms.CheckBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label3 = new System.Windows.Forms.Label();
            this.textTimeEnd = new System.Windows.Forms.NumericUpDown();
            this.textTimeStart = new System.Windows.Forms.NumericUpDown();
            this.label10 = new System.Windows.Forms.Label();
            this.textDutyStart = new System.Windows.Forms.NumericUpDown();
            this.textDutyEnd = new System.Windows.Forms.NumericUpDown();
            this.label4 = new System.Windows.Forms.Label();
            this.label11 = new System.Windows.Forms.Label();
            this.textTempEnd = new System.Windows.Forms.NumericUpDown();
            this.textTempStart = new System.Windows.Forms.NumericUpDown();
            this.label7 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.Resetbtn = new System.Windows.Forms.Button();
            this.CloseBtn = new System.Windows.Forms.Button();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeStart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyStart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempStart)).BeginInit();
            this.SuspendLayout();
            // 
            // IsAutoScroll
            // 
            this.IsAutoScroll.AutoSize = true;
            this.IsAutoScroll.Location = new System.Drawing.Point(45, 206);
            this.IsAutoScroll.Name = "IsAutoScroll";
            this.IsAutoScroll.Size = new System.Drawing.Size(103, 16);
            this.IsAutoScroll.TabIndex = 1;
            this.IsAutoScroll.Text = "オート・スクロール";
            this.IsAutoScroll.UseVisualStyleBackColor = true;
            this.IsAutoScroll.CheckedChanged += new System.EventHandler(this.CheckBox_CheckedChanged);
            // 
            // IsCursorSelect
            // 
            this.IsCursorSelect.AutoSize = true;
            this.IsCursorSelect.Location = new System.Drawing.Point(45, 233);
            this.IsCursorSelect.Name = "IsCursorSelect";
            this.IsCursorSelect.Size = new System.Drawing.Size(141, 16);
            this.IsCursorSelect.TabIndex = 2;
            this.IsCursorSelect.Text = "カーソルで目標値を選択";
            this.IsCursorSelect.UseVisualStyleBackColor = true;
            this.IsCursorSelect.CheckedChanged += new System.EventHandler(this.CheckBox_CheckedChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.textTimeEnd);
            this.groupBox1.Controls.Add(this.textTimeStart);
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Controls.Add(this.textDutyStart);
            this.groupBox1.Controls.Add(this.textDutyEnd);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label11);
            this.groupBox1.Controls.Add(this.textTempEnd);
            this.groupBox1.Controls.Add(this.textTempStart);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Location = new System.Drawing.Point(12, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(185, 179);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "範囲指定";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(11, 25);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 12);
            this.label3.TabIndex = 0;
            this.label3.Text = "時間 [sec]\u3000(0.5秒刻み)";
            // 
            // textTimeEnd
            // 
            this.textTimeEnd.DecimalPlaces = 1;
            this.textTimeEnd.Increment = new decimal(new int[] { 60, 0, 0, 0 });
            this.textTimeEnd.Location = new System.Drawing.Point(107, 46);
            this.textTimeEnd.Maximum = new decimal(new int[] { 3600, 0, 0, 0 });
            this.textTimeEnd.Name = "textTimeEnd";
            this.textTimeEnd.Size = new System.Drawing.Size(66, 19);
            this.textTimeEnd.TabIndex = 3;
            this.textTimeEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTimeEnd.ValueChanged += new System.EventHandler(this.textTime_ValueChanged);
            this.textTimeEnd.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // textTimeStart
            // 
            this.textTimeStart.DecimalPlaces = 1;
            this.textTimeStart.Increment = new decimal(new int[] { 60, 0, 0, 0 });
            this.textTimeStart.Location = new System.Drawing.Point(13, 46);
            this.textTimeStart.Maximum = new decimal(new int[] { 3600, 0, 0, 0 });
            this.textTimeStart.Name = "textTimeStart";
            this.textTimeStart.Size = new System.Drawing.Size(65, 19);
            this.textTimeStart.TabIndex = 1;
            this.textTimeStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTimeStart.ValueChanged += new System.EventHandler(this.textTime_ValueChanged);
            this.textTimeStart.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(86, 152);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(17, 12);
            this.label10.TabIndex = 10;
            this.label10.Text = "～";
            // 
            // textDutyStart
            // 
            this.textDutyStart.DecimalPlaces = 1;
            this.textDutyStart.Increment = new decimal(new int[] { 5, 0, 0, 0 });
            this.textDutyStart.Location = new System.Drawing.Point(12, 150);
            this.textDutyStart.Name = "textDutyStart";
            this.textDutyStart.Size = new System.Drawing.Size(66, 19);
            this.textDutyStart.TabIndex = 9;
            this.textDutyStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textDutyStart.ValueChanged += new System.EventHandler(this.textDuty_ValueChanged);
            this.textDutyStart.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // textDutyEnd
            // 
            this.textDutyEnd.DecimalPlaces = 1;
            this.textDutyEnd.Increment = new decimal(new int[] { 5, 0, 0, 0 });
            this.textDutyEnd.Location = new System.Drawing.Point(107, 150);
            this.textDutyEnd.Name = "textDutyEnd";
            this.textDutyEnd.Size = new System.Drawing.Size(66, 19);
            this.textDutyEnd.TabIndex = 11;
            this.textDutyEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textDutyEnd.ValueChanged += new System.EventHandler(this.textDuty_ValueChanged);
            this.textDutyEnd.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(85, 48);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(17, 12);
            this.label4.TabIndex = 2;
            this.label4.Text = "～";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(11, 130);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(67, 12);
            this.label11.TabIndex = 8;
            this.label11.Text = "デューティ [%]";
            // 
            // textTempEnd
            // 
            this.textTempEnd.DecimalPlaces = 2;
            this.textTempEnd.Increment = new decimal(new int[] { 5, 0, 0, 0 });
            this.textTempEnd.Location = new System.Drawing.Point(107, 98);
            this.textTempEnd.Maximum = new decimal(new int[] { 85, 0, 0, 0 });
            this.textTempEnd.Name = "textTempEnd";
            this.textTempEnd.Size = new System.Drawing.Size(66, 19);
            this.textTempEnd.TabIndex = 7;
            this.textTempEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTempEnd.ValueChanged += new System.EventHandler(this.textTemp_ValueChanged);
            this.textTempEnd.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // textTempStart
            // 
            this.textTempStart.DecimalPlaces = 2;
            this.textTempStart.Increment = new decimal(new int[] { 5, 0, 0, 0 });
            this.textTempStart.Location = new System.Drawing.Point(11, 98);
            this.textTempStart.Maximum = new decimal(new int[] { 85, 0, 0, 0 });
            this.textTempStart.Name = "textTempStart";
            this.textTempStart.Size = new System.Drawing.Size(67, 19);
            this.textTempStart.TabIndex = 5;
            this.textTempStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textTempStart.ValueChanged += new System.EventHandler(this.textTemp_ValueChanged);
            this.textTempStart.Enter += new System.EventHandler(this.Numeric_Enter);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(11, 78);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(53, 12);
            this.label7.TabIndex = 4;
            this.label7.Text = "温度 [℃]";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(85, 100);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(17, 12);
            this.label6.TabIndex = 6;
            this.label6.Text = "～";
            // 
            // Resetbtn
            // 
            this.Resetbtn.Location = new System.Drawing.Point(12, 280);
            this.Resetbtn.Name = "Resetbtn";
            this.Resetbtn.Size = new System.Drawing.Size(94, 23);
            this.Resetbtn.TabIndex = 3;
            this.Resetbtn.Text = "初期設定に戻す";
            this.Resetbtn.UseVisualStyleBackColor = true;
            this.Resetbtn.Click += new System.EventHandler(this.Resetbtn_Click);
            // 
            // CloseBtn
            // 
            this.CloseBtn.Location = new System.Drawing.Point(140, 280);
            this.CloseBtn.Name = "CloseBtn";
            this.CloseBtn.Size = new System.Drawing.Size(57, 23);
            this.CloseBtn.TabIndex = 4;
            this.CloseBtn.Text = "閉じる";
            this.CloseBtn.UseVisualStyleBackColor = true;
            this.CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
            // 
            // Config
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(208, 315);
            this.Controls.Add(this.CloseBtn);
            this.Controls.Add(this.IsAutoScroll);
            this.Controls.Add(this.IsCursorSelect);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.Resetbtn);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Config";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "設定";
            this.Activated += new System.EventHandler(this.Config_Activated);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeEnd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTimeStart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyStart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textDutyEnd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempEnd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textTempStart)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        public System.Windows.Forms.CheckBox IsAutoScroll;
        public System.Windows.Forms.CheckBox IsCursorSelect;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label3;
        public System.Windows.Forms.NumericUpDown textTimeEnd;
        public System.Windows.Forms.NumericUpDown textTimeStart;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Button Resetbtn;
        public System.Windows.Forms.NumericUpDown textDutyStart;
        public System.Windows.Forms.NumericUpDown textDutyEnd;
        public System.Windows.Forms.NumericUpDown textTempEnd;
        public System.Windows.Forms.NumericUpDown textTempStart;
        private System.Windows.Forms.Button CloseBtn;
    }
}
