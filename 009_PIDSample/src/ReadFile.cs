/*
 * Shows recorded control data as two linked charts, temperature and duty over time, and lets the
 * user pan and zoom them. The caller must set m_dTotalTime, m_dTargetTemperature and
 * m_dControlData before the form loads. The Load handler then resets the view, plots the samples
 * and sizes the time controls from the total time. The visible range lives in m_AreaConfig. The
 * scroll bars, the numeric range boxes and the reset button each update it before pushing it to
 * the charts through SetChartViewArea, which also writes the range back into the boxes. Clicking
 * either chart moves the time cursor on both and shows the sample values at that time.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;

namespace PIDSample
{
    public partial class ReadFile : Form
    {
        /// <summary>
        /// Total recorded time in seconds. It sets the time axis range, the time scroll bar scale
        /// and how many samples Load plots.
        /// </summary>
        public double m_dTotalTime;
        /// <summary>
        /// Drawn as the horizontal cursor on the temperature chart and shown in the target box when
        /// the form loads.
        /// </summary>
        public double m_dTargetTemperature;
        /// <summary>
        /// Flat array of samples stored as triples of time, temperature and duty, where triple k
        /// starts at index 3k. Load reads at most up to index (int)(m_dTotalTime*6)+2.
        /// </summary>
        public double[] m_dControlData;

        /// <summary>
        /// Visible range of all three axes, shared by the scroll bar handlers, the range box
        /// handlers and the reset, so changing one axis keeps the others as they were.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        public struct CHART_AREA
        {
            public double dTimeMax, dTimeMin;
            public double dTemperatureMax, dTemperatureMin;
            public double dDutyMax, dDutyMin;
        }
        /// <summary>
        /// A field rather than a property, so the handlers can assign single members such as
        /// m_AreaConfig.dTimeMin in place.
        /// </summary>
        public CHART_AREA m_AreaConfig = new CHART_AREA();
        

        /// <summary>
        /// Sets the default views before any data exists: 0 to 60 s on both charts, 20 to 60 °C for
        /// temperature and 0 to 100 % for duty. InitChart also empties both series.
        /// </summary>
        public ReadFile()
        {
            InitializeComponent();
            InitChart(chartTemperature, 60, 0, 60, 20);
            InitChart(chartDuty, 60, 0, 100, 0);
        }

        /// <summary>
        /// Reads the data fields, so the caller must fill them before showing the form. The reset
        /// comes first so the time range uses m_dTotalTime.
        /// </summary>
        private void ReadFile_Load(object sender, EventArgs e)
        {
            //リセット
            ResetRange_Click(null, null);

            // Adds one point per triple. With m_dTotalTime 60 the bound is 360, giving i = 0, 3,
            // ..., 360 and 121 points. Chart_Click's index arithmetic expects these to be one
            // point per 0.5 s.
            for (int i = 0; i <= (int)(m_dTotalTime * 6); i += 3)
            {
                chartTemperature.Series[0].Points.Add(new DataPoint() { XValue = m_dControlData[i], YValues = new double[] { m_dControlData[i + 1] } });
                chartDuty.Series[0].Points.Add(new DataPoint() { XValue = m_dControlData[i], YValues = new double[] { m_dControlData[i + 2] } });
            }
            // Places the horizontal target line at the target temperature.
            chartTemperature.ChartAreas[0].CursorY.Position = m_dTargetTemperature;
            textCursorTarget.Text = m_dTargetTemperature.ToString("0.00");

            //時間
            labelTimeRange.Text = "Range：0.0 ～ " + m_dTotalTime.ToString("0.0");
            // Scroll units are 0.1 s. For 60 s, Maximum 599 and LargeChange 600 make the thumb
            // fill the whole bar, so it starts on the full range.
            hsbarTime.Maximum = (int)(m_dTotalTime * 10) - 1;
            hsbarTime.LargeChange = (int)(m_dTotalTime * 10);
            // One arrow click moves m_dTotalTime tenths of a second, e.g. 6 s for a 60 s record.
            hsbarTime.SmallChange = (int)m_dTotalTime;
            textTimeStart.Maximum = (decimal)m_dTotalTime;
            textTimeEnd.Maximum = (decimal)m_dTotalTime;
            // Integer division: 60 s gives steps of 6 s, while a record shorter than 10 s gives 0.
            textTimeStart.Increment = (decimal)((int)m_dTotalTime / 10);
            textTimeEnd.Increment = (decimal)((int)m_dTotalTime / 10);
        }

        #region イベントハンドラ
        /// <summary>
        /// Shared by both charts; it reads the position the chart's user cursor took on the click.
        /// </summary>
        private void Chart_Click(object sender, EventArgs e)
        {
            Chart chart = (Chart)sender;

            double dCursorX = chart.ChartAreas[0].CursorX.Position;
            if (double.IsNaN(dCursorX))
                return;  //クリックした位置に点が無いときは無効にする

            //全てのChartの縦(時間)カーソルを同期
            chartTemperature.ChartAreas[0].CursorX.Position = dCursorX;
            chartDuty.ChartAreas[0].CursorX.Position = dCursorX;

            // Converts time to a point index, taking point k to sit at k × 0.5 s. For example,
            // 12.5 s gives index 25, which is the triple starting at 75 in m_dControlData.
            int nPointIndex = (int)(dCursorX * 2);

            //交点を更新
            double dTemperature = chartTemperature.Series[0].Points.ElementAt(nPointIndex).YValues[0];
            double dDuty = chartDuty.Series[0].Points.ElementAt(nPointIndex).YValues[0];
            UpdateCursorBox(dCursorX, dTemperature, dDuty);
        }

        //時間軸
        private void hsbarTime_ValueChanged(object sender, EventArgs e)
        {
            //0.5秒単位に丸める
            double dViewTimeMin = Math.Round(hsbarTime.Value / 10.0, 1, MidpointRounding.AwayFromZero);
            // The right edge is the far end of the thumb: Value 150 with LargeChange 200 gives
            // 15.0 to 35.0 s.
            double dViewTimeMax = Math.Round((hsbarTime.Value + hsbarTime.LargeChange) / 10.0, 1, MidpointRounding.AwayFromZero);
            // Snaps both edges to the 0.5 s grid: 12.3 is 24.6 halves, which rounds to 25, so 12.5
            // s.
            dViewTimeMin = Math.Round(dViewTimeMin / 0.5, MidpointRounding.AwayFromZero) * 0.5;
            dViewTimeMax = Math.Round(dViewTimeMax / 0.5, MidpointRounding.AwayFromZero) * 0.5;

            if (dViewTimeMin < 0) dViewTimeMin = 0;
            // Keeps the right edge within the record length.
            if (dViewTimeMax > m_dTotalTime) dViewTimeMax = m_dTotalTime;

            //設定保存
            m_AreaConfig.dTimeMin = dViewTimeMin;
            m_AreaConfig.dTimeMax = dViewTimeMax;

            //Chart反映
            SetChartViewArea(chartTemperature, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dTemperatureMax, m_AreaConfig.dTemperatureMin);
            SetChartViewArea(chartDuty, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dDutyMax, m_AreaConfig.dDutyMin);
        }

        //温度軸
        private void vsbarTemperature_ValueChanged(object sender, EventArgs e)
        {
            //0.01度単位に丸める
            double dViewTempMin = Math.Round(85 - (vsbarTemperature.Value + vsbarTemperature.LargeChange) / 100.0, 2, MidpointRounding.AwayFromZero);
            // The bar is inverted and counts 0.01 °C down from 85 °C. Value 2500 with LargeChange
            // 4000 shows 60 °C at the top and 20 °C at the bottom.
            double dViewTempMax = Math.Round(85 - vsbarTemperature.Value / 100.0, 2, MidpointRounding.AwayFromZero);

            if (dViewTempMin < 0) dViewTempMin = 0;
            if (dViewTempMax > 85) dViewTempMax = 85;

            //設定保存
            m_AreaConfig.dTemperatureMin = dViewTempMin;
            m_AreaConfig.dTemperatureMax = dViewTempMax;

            //Chart反映
            SetChartViewArea(chartTemperature, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dTemperatureMax, m_AreaConfig.dTemperatureMin);
        }

        //デューティー軸
        private void vsbarDuty_ValueChanged(object sender, EventArgs e)
        {
            //0.1%単位に丸める
            double dViewDutyMin = Math.Round(100 - (vsbarDuty.Value + vsbarDuty.LargeChange) / 10.0, 2, MidpointRounding.AwayFromZero);
            // Same inversion, counted in 0.1 % steps down from 100 %. Value 200 with LargeChange
            // 600 shows 80 % down to 20 %.
            double dViewDutyMax = Math.Round(100 - vsbarDuty.Value / 10.0, 2, MidpointRounding.AwayFromZero);

            if (dViewDutyMin < 0) dViewDutyMin = 0;
            if (dViewDutyMax > 100) dViewDutyMax = 100;

            //設定保存
            m_AreaConfig.dDutyMin = dViewDutyMin;
            m_AreaConfig.dDutyMax = dViewDutyMax;

            //Chart反映
            SetChartViewArea(chartDuty, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dDutyMax, m_AreaConfig.dDutyMin);
        }

        //時間
        private void textTime_ValueChanged(object sender, EventArgs e)
        {
            //0.5秒単位に丸める
            double dViewTimeMin = Math.Round((double)textTimeStart.Value, 1, MidpointRounding.AwayFromZero);
            double dViewTimeMax = Math.Round((double)textTimeEnd.Value, 1, MidpointRounding.AwayFromZero);
            dViewTimeMin = Math.Round(dViewTimeMin / 0.5, MidpointRounding.AwayFromZero) * 0.5;
            dViewTimeMax = Math.Round(dViewTimeMax / 0.5, MidpointRounding.AwayFromZero) * 0.5;

            // An empty or reversed range is refused by writing the last stored range back into
            // both boxes. That write raises this handler again, now with a valid range.
            if (dViewTimeMin >= dViewTimeMax)
            {
                textTimeStart.Value = (decimal)m_AreaConfig.dTimeMin;
                textTimeEnd.Value = (decimal)m_AreaConfig.dTimeMax;
                return;
            }

            //設定保存
            m_AreaConfig.dTimeMin = dViewTimeMin;
            m_AreaConfig.dTimeMax = dViewTimeMax;

            //Chart反映
            SetChartViewArea(chartTemperature, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dTemperatureMax, m_AreaConfig.dTemperatureMin);
            SetChartViewArea(chartDuty, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dDutyMax, m_AreaConfig.dDutyMin);

            //スクロールバーにも反映
            hsbarTime.LargeChange = (int)Math.Round((dViewTimeMax - dViewTimeMin) * 10, 1, MidpointRounding.AwayFromZero);
            hsbarTime.Value = (int)(dViewTimeMin * 10);
        }

        //温度
        private void textTemperature_ValueChanged(object sender, EventArgs e)
        {
            //0.01度単位に丸める
            double dViewTempMin = Math.Round((double)textTempStart.Value, 2, MidpointRounding.AwayFromZero);
            double dViewTempMax = Math.Round((double)textTempEnd.Value, 2, MidpointRounding.AwayFromZero);

            // Same rollback as for time: a range whose start is not below its end is replaced by
            // the stored one.
            if (dViewTempMin >= dViewTempMax)
            {
                textTempStart.Value = (decimal)m_AreaConfig.dTemperatureMin;
                textTempEnd.Value = (decimal)m_AreaConfig.dTemperatureMax;
                return;
            }

            //設定保存
            m_AreaConfig.dTemperatureMin = dViewTempMin;
            m_AreaConfig.dTemperatureMax = dViewTempMax;

            //Chart反映
            SetChartViewArea(chartTemperature, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dTemperatureMax, m_AreaConfig.dTemperatureMin);

            //スクロールバーにも反映
            vsbarTemperature.LargeChange = (int)Math.Round((dViewTempMax - dViewTempMin) * 100, 1, MidpointRounding.AwayFromZero);
            vsbarTemperature.Value = (int)((85 - dViewTempMax) * 100);
        }

        //デューティー
        private void textDuty_ValueChanged(object sender, EventArgs e)
        {
            //0.1%単位に丸める
            double dViewDutyMin = Math.Round((double)textDutyStart.Value, 1, MidpointRounding.AwayFromZero);
            double dViewDutyMax = Math.Round((double)textDutyEnd.Value, 1, MidpointRounding.AwayFromZero);

            if (dViewDutyMin >= dViewDutyMax)
            {
                textDutyStart.Value = (decimal)m_AreaConfig.dDutyMin;
                textDutyEnd.Value = (decimal)m_AreaConfig.dDutyMax;
                return;
            }

            //設定保存
            m_AreaConfig.dDutyMin = dViewDutyMin;
            m_AreaConfig.dDutyMax = dViewDutyMax;

            //Chart反映
            SetChartViewArea(chartDuty, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dDutyMax, m_AreaConfig.dDutyMin);

            //スクロールバーにも反映
            vsbarDuty.LargeChange = (int)Math.Round((dViewDutyMax - dViewDutyMin) * 10, 1, MidpointRounding.AwayFromZero);
            vsbarDuty.Value = (int)((100 - dViewDutyMax) * 10);
        }

        //テキストボックス
        private void Numeric_Enter(object sender, EventArgs e)
        {
            ((NumericUpDown)sender).Select(0, ((NumericUpDown)sender).Value.ToString().Length + 3);    //整数＋小数点＋小数点以下
        }

        //リセット
        private void ResetRange_Click(object sender, EventArgs e)
        {
            //カーソルを非表示に
            chartTemperature.ChartAreas[0].CursorX.Position = -1;
            chartDuty.ChartAreas[0].CursorX.Position = -1;

            textCursorTime.Text = "";
            textCursorTemperature.Text = "";
            textCursorDuty.Text = "";

            //設定初期化
            m_AreaConfig.dTimeMax   = m_dTotalTime;
            m_AreaConfig.dTimeMin = 0;
            m_AreaConfig.dTemperatureMax  = 60;
            m_AreaConfig.dTemperatureMin = 20;
            m_AreaConfig.dDutyMax = 100;
            m_AreaConfig.dDutyMin = 0;

            //Chart反映
            SetChartViewArea(chartTemperature, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dTemperatureMax, m_AreaConfig.dTemperatureMin);
            SetChartViewArea(chartDuty, m_AreaConfig.dTimeMax, m_AreaConfig.dTimeMin, m_AreaConfig.dDutyMax, m_AreaConfig.dDutyMin);
        }


        //閉じるボタン
        private void CloseBtn_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion


        #region Chart
        //Chart設定を初期化
        public void InitChart(Chart chart, double dMaxViewX, double dMinViewX, double dMaxViewY, double dMinViewY)
        {
            // Both charts get identical inner plot percentages, so their plot areas have the same
            // size and offset.
            chart.BackColor = Color.Black;
            chart.ChartAreas[0].BackColor = Color.Transparent;
            chart.ChartAreas[0].InnerPlotPosition.Auto = false;
            chart.ChartAreas[0].InnerPlotPosition.Height = 78;
            chart.ChartAreas[0].InnerPlotPosition.Width = 90;
            chart.ChartAreas[0].InnerPlotPosition.X = 10;
            chart.ChartAreas[0].InnerPlotPosition.Y = 9;

            // Position -1 lies left of every time axis start used here, so no vertical cursor
            // shows until the user clicks.
            chart.ChartAreas[0].CursorX.Position = -1;
            chart.ChartAreas[0].CursorX.IsUserEnabled = true;
            chart.ChartAreas[0].CursorX.Interval = 0.5;
            chart.ChartAreas[0].CursorX.LineColor = Color.White;
            // Only the vertical cursor follows clicks; the horizontal one is moved from code.
            chart.ChartAreas[0].CursorY.IsUserEnabled = false;
            chart.ChartAreas[0].CursorY.Interval = 0.1;
            chart.ChartAreas[0].CursorY.LineDashStyle = ChartDashStyle.Dot;

            if (chart == chartTemperature)
            {
                // Placeholder level; Load moves the line to m_dTargetTemperature.
                chart.ChartAreas[0].CursorY.Position = 40;
                chart.ChartAreas[0].CursorY.LineColor = Color.Red;
            }
            else if (chart == chartDuty)
            {
                chart.ChartAreas[0].CursorY.Position = 0;
                // Transparent, so the duty chart shows only the vertical cursor.
                chart.ChartAreas[0].CursorY.LineColor = Color.Transparent;

                chart.Titles[0].Text = "Kp = 14.00, Ki = 0.30, Kd = 5.00";
                chart.Titles[0].Visible = true;
            }

            // Applied to both axes of the given chart so grid and label styling match.
            Action<Axis> setAxisInfo = (Axis axisInfo) =>
            {
                axisInfo.TitleFont = new Font("ＭＳ ゴシック", 8);
                axisInfo.TitleForeColor = Color.White;
                axisInfo.LabelStyle.Font = new Font("ＭＳ ゴシック", 9);
                axisInfo.LabelAutoFitMaxFontSize = 9;
                axisInfo.LabelAutoFitMinFontSize = 8;
                axisInfo.LabelStyle.ForeColor = Color.White;
                axisInfo.LineColor = Color.Transparent;

                axisInfo.MajorGrid.Enabled = true;
                axisInfo.MajorGrid.LineColor = System.Drawing.ColorTranslator.FromHtml("#008242");
                axisInfo.MajorTickMark.TickMarkStyle = TickMarkStyle.None;

                axisInfo.MinorGrid.Enabled = true;
                axisInfo.MinorGrid.LineColor = System.Drawing.ColorTranslator.FromHtml("#008242");
                axisInfo.MinorGrid.LineDashStyle = ChartDashStyle.Dot;
            };
            setAxisInfo(chart.ChartAreas[0].AxisX);
            setAxisInfo(chart.ChartAreas[0].AxisY);

            chart.ChartAreas[0].AxisX.IsLabelAutoFit = true;
            chart.ChartAreas[0].AxisX.IntervalAutoMode = IntervalAutoMode.VariableCount;
            chart.ChartAreas[0].AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount;
            chart.ChartAreas[0].AxisY.LabelStyle.Format = "#.#";
            chart.ChartAreas[0].AxisY.TextOrientation = TextOrientation.Stacked;

            //表示範囲設定
            SetChartViewArea(chart, dMaxViewX, dMinViewX, dMaxViewY, dMinViewY);

            chart.AntiAliasing = AntiAliasingStyles.None;
            // Leaves the series empty; Load adds the points.
            chart.Series[0].Points.Clear();
        }

        //カーソルの位置のボックスを更新
        private void UpdateCursorBox(double dTime, double dTemperature, double dDuty)
        {
            //数字確定
            textCursorTime.Text = dTime.ToString("0.0");
            // Two decimals for temperature, matching the 0.01 °C step of its range boxes; time and
            // duty use one decimal.
            textCursorTemperature.Text = dTemperature.ToString("0.00");
            textCursorDuty.Text = dDuty.ToString("0.0");
        }

        //Chartを直接操作せずこのメソッドで統一
        private void SetChartViewArea(Chart chart, double dMaxViewX, double dMinViewX, double dMaxViewY, double dMinViewY)
        {
            // Mirrors the range into the boxes: the time boxes for either chart, the value boxes
            // only for the matching chart. Each write that changes a value raises that box's
            // ValueChanged handler, which can call this method again.
            textTimeStart.Value = (decimal)dMinViewX;
            textTimeEnd.Value = (decimal)dMaxViewX;
            if (chart == chartTemperature)
            {
                textTempStart.Value = (decimal)dMinViewY;
                textTempEnd.Value = (decimal)dMaxViewY;
            }
            else if (chart == chartDuty)
            {
                textDutyStart.Value = (decimal)dMinViewY;
                textDutyEnd.Value = (decimal)dMaxViewY;
            }

            chart.ChartAreas[0].AxisX.Maximum = dMaxViewX;
            chart.ChartAreas[0].AxisX.Minimum = dMinViewX;
            chart.ChartAreas[0].AxisY.Maximum = dMaxViewY;
            chart.ChartAreas[0].AxisY.Minimum = dMinViewY;
            // Time gets five labelled intervals and twenty minor ones, and the value axis gets
            // five and ten. For 0 to 60 s and 20 to 60 °C this puts labels every 12 s and 8 °C,
            // with minor lines every 3 s and 4 °C.
            chart.ChartAreas[0].AxisX.Interval = (dMaxViewX - dMinViewX) / 5;
            chart.ChartAreas[0].AxisX.MajorGrid.Interval = (dMaxViewX - dMinViewX) / 5;
            chart.ChartAreas[0].AxisX.MinorGrid.Interval = (dMaxViewX - dMinViewX) / 20;
            chart.ChartAreas[0].AxisY.Interval = (dMaxViewY - dMinViewY) / 5;
            chart.ChartAreas[0].AxisY.MajorGrid.Interval = (dMaxViewY - dMinViewY) / 5;
            chart.ChartAreas[0].AxisY.MinorGrid.Interval = (dMaxViewY - dMinViewY) / 10;
        }
        #endregion

    }
}
