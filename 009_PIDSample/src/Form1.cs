/*
 * A Windows Forms PID temperature controller: it opens a TWB device by number or by address, and
 * once started it reads a thermistor on analog input 3 every SAMPLE_TIME, computes a heater duty
 * and writes it to the PWM of timer channel 0. Each sample goes to the temperature and duty charts
 * and, if logging is on, to a CSV whose first line is the target. btnReadFile_Click reads that CSV
 * format back, checks it and hands it to ReadFile. m_hDev (IntPtr.Zero means not connected) and
 * m_blStartPwm (control running) are the state every handler checks, and UpdateControlEnable must
 * follow each change of them. Any device error goes through Disconnect_Click, which stops the PWM
 * first if control is running.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using Galvivik.IO;

namespace PIDSample
{
    /// <summary>
    /// PID制御で温度を目標値に保つサンプルのメインフォームです。
    /// AD3のサーミスタで温度を測り、タイマ0chのPWMのデューティでヒーターを操作します。
    /// 0.5秒ごとの温度とデューティをグラフに描き、CSVファイルに記録することもできます。
    /// </summary>
    public partial class Form1 : Form
    {
        // PIDのゲイン(ReadFileのデューティのタイトルと同じ値)
        private const double KP = 14.00;
        private const double KI = 0.30;
        private const double KD = 5.00;
        private const double SAMPLE_TIME = 0.5;       // 制御周期[sec]
        private const double PWM_FREQUENCY = 10000;   // PWMの周波数[Hz]
        private const int PWM_CH = 0;                 // ヒーターをつないだタイマのチャンネル
        private const double MAX_TIME = 3600;         // 設定とCSV読込みの時間ボックスが扱える最長時間[sec]

        /// <summary>
        /// IntPtr.Zero means no device is open; every handler that calls TWB checks it first.
        /// </summary>
        private IntPtr m_hDev;
        /// <summary>
        /// The fields below are read and written by Config.
        /// </summary>
        public bool m_blAutoScroll;
        public StreamWriter m_Writer;
        public bool m_blStartPwm;
        public double m_dCountTime;
        /// <summary>
        /// Running sum of error × SAMPLE_TIME in °C·s, reset to 0 at each start.
        /// </summary>
        private double m_dIntegral;
        /// <summary>
        /// NaN means there is no earlier sample yet, so the first derivative term is 0.
        /// </summary>
        private double m_dLastError;
        private Config m_Config;

        public Form1()
        {
            InitializeComponent();
            m_hDev = IntPtr.Zero;
            m_blAutoScroll = true;
            // One Config is created and reused for the life of the form; it is given this form so
            // it can set the public fields.
            m_Config = new Config(this);

            //表示範囲設定
            SetChartViewArea(chartTemperature.ChartAreas[0].AxisX, 60, 0);
            SetChartViewArea(chartTemperature.ChartAreas[0].AxisY, 60, 20);
            SetChartViewArea(chartDuty.ChartAreas[0].AxisX, 60, 0);
            SetChartViewArea(chartDuty.ChartAreas[0].AxisY, 100, 0);
            // The horizontal cursor line of the temperature chart marks the target temperature.
            chartTemperature.ChartAreas[0].CursorY.Position = (double)textTarget.Value;
        }

        private void ErrMsgBox(string str)
        {
            MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }

        private string GetErrMsg(TWB.STATUS tw_status)
        {
            // The status is shown as eight uppercase hex digits, e.g. 0x1F gives "0000001F".
            return string.Format("エラーが発生しました。TWB.STATUS = {0,0:X8}(HEX)", (uint)tw_status);
        }

        private void Connect_Click(object sender, EventArgs e)
        {
            int Number = 0;

            if (m_hDev != IntPtr.Zero)
                return;

            if (!int.TryParse(textNumber.Text, out Number)) {
                ErrMsgBox("装置番号に数値を入力してください。");
                return;
            }

            if (Number < 0 || Number > 65535) {
                ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
                return;
            }

            // The status Open returns is not read; success is judged only by whether the handle
            // was set.
            TWB.Open(out m_hDev, null, Number, TWB.OPEN_OPT.IF_ANY | TWB.OPEN_OPT.LIST_UPDATE);

            if (m_hDev == IntPtr.Zero) {
                ErrMsgBox("デバイスに接続できません。");
                return;
            }
            UpdateControlEnable();
        }

        private void AddressConnect_Click(object sender, EventArgs e)
        {
            if (m_hDev != IntPtr.Zero)
                return;

            TWB.OpenByAddress(out m_hDev, textAddress.Text, TWB.OPEN_OPT.IF_ANY);

            if (m_hDev == IntPtr.Zero) {
                ErrMsgBox("デバイスに接続できません。");
                return;
            }
            UpdateControlEnable();
        }

        private void Disconnect_Click(object sender, EventArgs e)
        {
            if (m_hDev == IntPtr.Zero)
                return;
            //制御中ならヒーターを止める
            if (m_blStartPwm)
                StopPwm();
            TWB.Close(m_hDev);
            m_hDev = IntPtr.Zero;
            UpdateControlEnable();
        }

        private void CloseBtn_Click(object sender, EventArgs e)
        {
            //終了ボタン押下
            Close();
        }

        private void Form1_FormClosing(object sender, FormClosingEventArgs e)
        {
            //フォームクローズ時切断(忘れ防止)
            Disconnect_Click(null, null);
        }

        private void UpdateControlEnable()
        {
            Connect.Enabled = (m_hDev == IntPtr.Zero);
            AddressConnect.Enabled = (m_hDev == IntPtr.Zero);
            Disconnect.Enabled = (m_hDev != IntPtr.Zero);
            // Start needs an open device and no running control; Stop is enabled only while
            // control runs.
            btnStart.Enabled = (m_hDev != IntPtr.Zero && !m_blStartPwm);
            btnStop.Enabled = m_blStartPwm;
            chkLog.Enabled = !m_blStartPwm;
            //制御中は目標温度を変えない(CSVの1行目の目標温度が制御全体の値になる)
            textTarget.Enabled = !m_blStartPwm;
        }

        #region 温度制御
        private void btnStart_Click(object sender, EventArgs e)
        {
            TWB.STATUS tw_status;

            if (m_hDev == IntPtr.Zero || m_blStartPwm)
                return;

            //CSVファイルに記録する場合は、1行目に目標温度を書き込む
            if (chkLog.Checked) {
                SaveFileDialog dlg = new SaveFileDialog();
                dlg.Filter = "CSVファイル (*.csv)|*.csv";
                // Cancelling the dialog leaves everything as it was, because nothing has been
                // changed yet.
                if (dlg.ShowDialog() != DialogResult.OK)
                    return;
                m_Writer = new StreamWriter(dlg.FileName);
                // The target is written with two decimals in invariant culture, e.g. 45 gives
                // "45.00", which btnReadFile_Click parses back.
                m_Writer.WriteLine(((double)textTarget.Value).ToString("0.00", CultureInfo.InvariantCulture));
            }

            //グラフを消去し、時間軸を0秒からにする
            chartTemperature.Series[0].Points.Clear();
            chartDuty.Series[0].Points.Clear();
            Axis axisTime = chartTemperature.ChartAreas[0].AxisX;
            double dWidth = axisTime.Maximum - axisTime.Minimum;
            // The current window width is kept but moved to start at 0, e.g. a 120–180 window
            // becomes 0–60.
            SetChartViewArea(chartTemperature.ChartAreas[0].AxisX, dWidth, 0);
            SetChartViewArea(chartDuty.ChartAreas[0].AxisX, dWidth, 0);
            m_dCountTime = 0;
            m_dIntegral = 0;
            m_dLastError = double.NaN;

            //タイマ0chをPWM出力にして、デューティ0%で開始する
            double dFrequency = PWM_FREQUENCY, dDuty = 0, dPhase = 0;
            // The three calls short-circuit, so tw_status holds the first failing status.
            // Disconnect_Click runs here while m_blStartPwm is still false, so it closes the
            // device without calling StopPwm.
            if ((tw_status = TWB.TimerSetMode(m_hDev, PWM_CH, TWB.TIMER_MODE.PWM)) != TWB.STATUS.TW_OK
                || (tw_status = TWB.TimerSetPwm(m_hDev, PWM_CH, ref dFrequency, ref dDuty, ref dPhase)) != TWB.STATUS.TW_OK
                || (tw_status = TWB.TimerStart(m_hDev, TWB.TIMER_BITS.TIMER0)) != TWB.STATUS.TW_OK) {
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }
            m_blStartPwm = true;
            UpdateControlEnable();

            // The first sample is taken at once, at 0 s; the timer takes one every 0.5 s after it.
            Sample();
            // Sample may already have disconnected on a device error; that clears m_blStartPwm
            // through StopPwm, so the timer is enabled only if control is still running.
            timer1.Enabled = m_blStartPwm;
        }

        private void btnStop_Click(object sender, EventArgs e)
        {
            TWB.STATUS tw_status = StopPwm();
            if (tw_status != TWB.STATUS.TW_OK) {
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }
            UpdateControlEnable();
        }

        /// <summary>
        /// Stops sampling and the CSV log, then stops the PWM output in the way of PwmSample's stop
        /// button: the PWM pins of PA driven low and all three timer channels disabled.
        /// </summary>
        private TWB.STATUS StopPwm()
        {
            TWB.STATUS tw_status;

            // The timer, the flag and the log are cleared before any device call, so even if a
            // port call fails below, no further samples run and the file is closed.
            timer1.Enabled = false;
            m_blStartPwm = false;
            if (m_Writer != null) {
                m_Writer.Close();
                m_Writer = null;
            }

            if ((tw_status = TWB.PortWrite(m_hDev, TWB.WPORT.PA, 0, 0x54)) != TWB.STATUS.TW_OK)
                return tw_status;
            if ((tw_status = TWB.PortSetDir(m_hDev, TWB.RWPORT.PA, 0x54)) != TWB.STATUS.TW_OK)
                return tw_status;
            // Only the status of TimerSetLevel reaches the caller.
            for (int i = 0; i <= 2; ++i)
                TWB.TimerSetMode(m_hDev, i, TWB.TIMER_MODE.DISABLE);
            return TWB.TimerSetLevel(m_hDev, 0);
        }

        private void timer1_Tick(object sender, EventArgs e)
        {
            // A tick can still arrive after a disconnect or a stop, so it does nothing then.
            if (m_hDev == IntPtr.Zero || !m_blStartPwm)
                return;
            // The time grows by exactly SAMPLE_TIME per sample, so it always equals the sample
            // index × 0.5; the CSV check and Chart_Click's point index rely on this.
            m_dCountTime += SAMPLE_TIME;
            Sample();
            //最長時間に達したら、停止ボタンと同じく制御を終える
            if (m_blStartPwm && m_dCountTime >= MAX_TIME)
                btnStop_Click(null, null);
        }

        /// <summary>
        /// Reads the temperature, computes the duty by PID and sends it, then adds the sample to the
        /// charts and the CSV log.
        /// </summary>
        private void Sample()
        {
            TWB.STATUS tw_status;
            int value;
            double dTemperature, dDuty;

            // AD3の電圧をサーミスタの抵抗値にして温度に変換する(AnalogSampleと同じ)
            if ((tw_status = TWB.ADRead(m_hDev, 3, out value)) != TWB.STATUS.TW_OK) {
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }
            double dVolt = TWB.An16ToVolt(value);
            // Divider with a 10 kΩ resistor on 5 V: R = V·10000/(5−V), e.g. 2.5 V gives 10000 Ω.
            dTemperature = SMTC.ThermFromResist(dVolt * 10000.0 / (5.0 - dVolt));

            // On an error sample the integral and last error are left as they are, so they carry
            // over to the next valid sample.
            if (dTemperature == -1) {
                // The thermistor reads out of range, so the heater is turned off.
                textTemperature.Text = "Err";
                dDuty = 0;
            } else {
                // The error is positive below the target. Example: target 50, temperature 48 gives
                // error 2; on the first sample P = 28, I = 0.3 × 1 = 0.3, D = 0, so the duty is
                // 28.3 %.
                double dError = (double)textTarget.Value - dTemperature;
                m_dIntegral += dError * SAMPLE_TIME;
                double dDerivative = double.IsNaN(m_dLastError) ? 0 : (dError - m_dLastError) / SAMPLE_TIME;
                m_dLastError = dError;
                // The duty is clamped to 0–100 %, but the integral keeps accumulating while it is
                // clamped.
                dDuty = Math.Max(0, Math.Min(100, KP * dError + KI * m_dIntegral + KD * dDerivative));
                textTemperature.Text = dTemperature.ToString("0.00");
            }

            // The duty is passed as a fraction (28.3 % → 0.283), and the ref arguments come back
            // with the values the device applied.
            double dFrequency = PWM_FREQUENCY, dRatio = dDuty / 100, dPhase = 0;
            if ((tw_status = TWB.TimerSetPwm(m_hDev, PWM_CH, ref dFrequency, ref dRatio, ref dPhase)) != TWB.STATUS.TW_OK) {
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }
            //実際に設定された値を表示する
            dDuty = dRatio * 100;
            textDuty.Text = dDuty.ToString("0.0");
            textTime.Text = m_dCountTime.ToString("0.0");

            // On an error sample the temperature plotted and logged is -1.
            chartTemperature.Series[0].Points.Add(new DataPoint() { XValue = m_dCountTime, YValues = new double[] { dTemperature } });
            chartDuty.Series[0].Points.Add(new DataPoint() { XValue = m_dCountTime, YValues = new double[] { dDuty } });
            if (m_Writer != null)
                m_Writer.WriteLine(string.Format(CultureInfo.InvariantCulture, "{0:0.0},{1:0.00},{2:0.00}", m_dCountTime, dTemperature, dDuty));

            //オート・スクロール：時間が表示範囲を過ぎたら、範囲の幅だけ先へ進める
            Axis axisTime = chartTemperature.ChartAreas[0].AxisX;
            // Example: a 0–60 window moves to 60–120 when the time reaches 60.5. Near the end, a
            // 3000–3400 window becomes 3400–3800, which is clamped to 3200–3600. The loop repeats
            // until the time is inside the window.
            while (m_blAutoScroll && m_dCountTime > axisTime.Maximum) {
                double dWidth = axisTime.Maximum - axisTime.Minimum;
                double dMax = axisTime.Maximum + dWidth, dMin = axisTime.Minimum + dWidth;
                //窓の終わりは設定ダイアログの時間ボックスの最大値MAX_TIMEまで
                if (dMax > MAX_TIME) {
                    dMin -= dMax - MAX_TIME;
                    dMax = MAX_TIME;
                }
                SetChartViewArea(chartTemperature.ChartAreas[0].AxisX, dMax, dMin);
                SetChartViewArea(chartDuty.ChartAreas[0].AxisX, dMax, dMin);
                // Config's CheckBox_CheckedChanged caps the start box at the count time of that
                // moment; it is raised with the window, so that the next activation can load it.
                m_Config.textTimeStart.Maximum = Math.Max(m_Config.textTimeStart.Maximum, (decimal)m_dCountTime);
            }
        }

        private void textTarget_ValueChanged(object sender, EventArgs e)
        {
            // The horizontal cursor line follows the target temperature.
            chartTemperature.ChartAreas[0].CursorY.Position = (double)textTarget.Value;
        }
        #endregion

        #region 設定とCSV読込み
        private void btnConfig_Click(object sender, EventArgs e)
        {
            //設定ダイアログはひとつを使い回す(閉じるボタンのCloseではダイアログは破棄されない)
            m_Config.ShowDialog(this);
        }

        /// <summary>
        /// Opens a CSV written by the log: the target temperature on the first line, then a line of
        /// time, temperature and duty for every 0.5 s from 0, and shows it in ReadFile.
        /// </summary>
        private void btnReadFile_Click(object sender, EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            dlg.Filter = "CSVファイル (*.csv)|*.csv";
            if (dlg.ShowDialog() != DialogResult.OK)
                return;

            double dTargetTemperature;
            double[] dControlData;
            try {
                // Blank lines are dropped first; an empty file then throws on lines[0], which is
                // caught below.
                string[] lines = File.ReadAllLines(dlg.FileName).Where(line => line.Trim().Length > 0).ToArray();
                dTargetTemperature = double.Parse(lines[0], CultureInfo.InvariantCulture);
                // All rows are flattened into one array t,T,d,t,T,d…; the checks below compare its
                // length with the row count and each triple's first value with the time it should
                // have.
                dControlData = lines.Skip(1).SelectMany(line => line.Split(',').Select(item => double.Parse(item, CultureInfo.InvariantCulture))).ToArray();
                // ReadFile expects one triple per 0.5 s from 0 to the last time, at most MAX_TIME.
                if (dControlData.Length < 3 || lines.Length - 1 != dControlData.Length / 3
                    || dControlData[dControlData.Length - 3] > MAX_TIME
                    || Enumerable.Range(0, dControlData.Length / 3).Any(i => dControlData[i * 3] != i * SAMPLE_TIME))
                    throw new FormatException();
            } catch (Exception) {
                // Any parse, index or format error ends here.
                ErrMsgBox("CSVファイルを読み込めませんでした。");
                return;
            }

            ReadFile readFile = new ReadFile();
            // The last sample time is the total time of the run.
            readFile.m_dTotalTime = dControlData[dControlData.Length - 3];
            readFile.m_dTargetTemperature = dTargetTemperature;
            readFile.m_dControlData = dControlData;
            readFile.textFilePath.Text = dlg.FileName;
            readFile.Show();
        }
        #endregion

        #region Chart
        private void Chart_Click(object sender, EventArgs e)
        {
            Chart chart = (Chart)sender;

            // A NaN position means the click set no cursor position.
            double dCursorX = chart.ChartAreas[0].CursorX.Position;
            if (double.IsNaN(dCursorX))
                return;  //クリックした位置に点が無いときは無効にする

            //全てのChartの縦(時間)カーソルを同期
            chartTemperature.ChartAreas[0].CursorX.Position = dCursorX;
            chartDuty.ChartAreas[0].CursorX.Position = dCursorX;

            // Samples are 0.5 s apart from 0, so 12.5 s is point 25. Past the last sample there is
            // nothing to show.
            int nPointIndex = (int)(dCursorX * 2);
            if (nPointIndex < chartTemperature.Series[0].Points.Count)
                UpdateCursorBox(dCursorX, chartTemperature.Series[0].Points[nPointIndex].YValues[0], chartDuty.Series[0].Points[nPointIndex].YValues[0]);

            //カーソルで目標値を選択(制御中は変えない)
            double dCursorY = chart.ChartAreas[0].CursorY.Position;
            // Only the temperature chart, with its user cursor enabled and control stopped, sets
            // the target, clamped to the box's range.
            if (chart == chartTemperature && chart.ChartAreas[0].CursorY.IsUserEnabled && !double.IsNaN(dCursorY) && !m_blStartPwm)
                textTarget.Value = Math.Max(textTarget.Minimum, Math.Min(textTarget.Maximum, (decimal)dCursorY));
            //横のカーソル線はクリックした位置ではなく目標温度を示す
            chartTemperature.ChartAreas[0].CursorY.Position = (double)textTarget.Value;
        }

        //カーソルの位置のボックスを更新
        public void UpdateCursorBox(double dTime, double dTemperature, double dDuty)
        {
            textCursorTime.Text = dTime.ToString("0.0");
            textCursorTemperature.Text = dTemperature.ToString("0.00");
            textCursorDuty.Text = dDuty.ToString("0.0");
        }

        /// <summary>
        /// Sets the range of one axis, maximum first, and its intervals as ReadFile does: labels and
        /// the major grid split the span into five, the minor grid into twenty (time) or ten.
        /// </summary>
        public void SetChartViewArea(Axis axis, double dMax, double dMin)
        {
            // Example: a 0–60 time axis gets labels every 12 s and minor grid every 3 s; 20–60 °C
            // gets labels every 8 and minor grid every 4.
            bool isTime = (axis == chartTemperature.ChartAreas[0].AxisX || axis == chartDuty.ChartAreas[0].AxisX);
            axis.Maximum = dMax;
            axis.Minimum = dMin;
            axis.Interval = (dMax - dMin) / 5;
            axis.MajorGrid.Interval = (dMax - dMin) / 5;
            axis.MinorGrid.Interval = (dMax - dMin) / (isTime ? 20 : 10);
        }
        #endregion
    }
}
