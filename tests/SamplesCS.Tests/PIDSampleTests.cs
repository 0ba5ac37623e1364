/*
 * Tests the PID heater sample, its settings dialog and its CSV viewer against a board seeded with
 * a thermistor reading. The tests expect Start to take one sample, each timer tick to add a sample
 * 0.5 s later and update the duty, and Stop or a disconnect to turn the heater off. Charts, range
 * boxes, scroll bars and cursors are checked to follow the samples. Logs are written and read
 * back, and the viewer refuses gaps and runs past 3600 s.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using PIDSample;
using Xunit;

namespace SamplesCS.Tests
{
	public class PIDSampleTests
	{
		private static void Ticks(Form1 form, int count)
		{
			for (int i = 0; i < count; i++)
				Ui.Call(form, "timer1_Tick");
		}

		/// <summary>
		/// Reads one value from each point of a chart's first series: X for time, Y for temperature
		/// or duty.
		/// </summary>
		private static double[] Values(Chart chart, Func<DataPoint, double> value) => chart.Series[0].Points.Select(value).ToArray();

		private static double[] Range(Axis axis) => new[] { axis.Minimum, axis.Maximum };

		/// <summary>Clicks a chart where its cursors stand (the chart moves them to the clicked point).</summary>
		private static void Click(Chart chart, double time, double value = double.NaN)
		{
			chart.ChartAreas[0].CursorX.Position = time;
			chart.ChartAreas[0].CursorY.Position = value;
			Ui.Call(chart, "OnClick", EventArgs.Empty);
		}

		/// <summary>
		/// Opens the settings with 設定 and closes them with 閉じる. Without a window manager the
		/// dialog gets no Activated event, so a test calls Config_Activated itself.
		/// </summary>
		private static Config Settings(Form1 form)
		{
			Config config = null;
			// The handler captures the opened dialog and closes it at once, so the returned Config
			// can be driven directly afterwards.
			Ui.Run(() => Ui.Call(form, "btnConfig_Click"), f => { config = (Config)f; Ui.Call(f, "CloseBtn_Click"); });
			return config;
		}

		[Fact]
		public void ControlRunsPidOnTheThermistorAndStopTurnsTheHeaterOff()
		{
			using (var board = new Board("AD3 1.875\n"))
			using (var form = Ui.Connect(new Form1(), board)) {
				Assert.Equal(40m, Ui.Get<NumericUpDown>(form, "textTarget").Value);
				Ui.Call(form, "btnStart_Click");
				Assert.EndsWith("ch=0 mode=1 -> 0", board.Calls("TWB_TimerSetMode").Single());
				Assert.Contains("ch=0 f=10000 duty=0 phase=0 -> 0", board.Calls("TWB_TimerSetPwm").First());
				Assert.EndsWith("bits=0x1 -> 0", board.Calls("TWB_TimerStart").Single());
				board.Input("AD3 1.95\n");
				Ticks(form, 1);
				board.Input("AD3 2.5\n");
				Ticks(form, 1);
				board.Input("AD3 5\n");
				Ticks(form, 1);
				Assert.Equal("Err", Ui.Text(form, "textTemperature"));

				// The duty follows Kp 14, Ki 0.3, Kd 5 on target - temperature every 0.5 s, within 0..100 %.
				double[] temperatures = Values(form.chartTemperature, p => p.YValues[0]), duties = Values(form.chartDuty, p => p.YValues[0]);
				// Three ticks give four samples: one at 0 s from Start and one per tick in 0.5 s
				// steps.
				Assert.Equal(new[] { 0, 0.5, 1.0, 1.5 }, Values(form.chartTemperature, p => p.XValue));
				// The last reading, AD3 5, has no temperature; it is kept as -1 while the box
				// shows Err.
				Assert.Equal(new[] { 38.83, 37.04, 25.00, -1 }, temperatures.Select(t => Math.Round(t, 2)));
				double integral = 0;
				// Worked with the rounded temperatures: at 0 s the error is 1.17 and the integral
				// 0.585, so 14 × 1.17 + 0.3 × 0.585 ≈ 16.56, with no derivative term yet. At 1.0 s
				// an error of 15 alone gives 210, which is clamped to 100.
				for (int i = 0; i < 3; i++) {
					double error = 40 - temperatures[i];
					integral += error * 0.5;
					double pid = 14 * error + 0.3 * integral + (i == 0 ? 0 : 5 * (error - (40 - temperatures[i - 1])) / 0.5);
					Assert.Equal(Math.Max(0, Math.Min(100, pid)), duties[i], 9);
				}
				// The Err sample gets duty 0 rather than a PID value.
				Assert.Equal(new[] { 100.0, 0 }, duties.Skip(2));
				Assert.Equal("0.0", Ui.Text(form, "textDuty"));

				Ui.Call(form, "btnStop_Click");
				Assert.Contains(board.Calls("TWB_PortWrite"), c => c.Contains("port=0x00FFFFD9 data=0x00 mask=0x54"));
				Assert.Equal(3, board.Calls("TWB_TimerSetMode").Count(c => c.Contains("mode=0")));
				Assert.True(Ui.Get<Button>(form, "btnStart").Enabled);
				Ui.Call(form, "CloseBtn_Click");
				Assert.Single(board.Calls("TWB_Close"));
			}
		}

		[Fact]
		public void CsvLogIsWrittenFromTheStartAndReadBackIntoReadFile()
		{
			using (var board = new Board("AD3 2.5\n"))
			using (var form = Ui.Connect(new Form1(), board)) {
				string csv = Path.Combine(board.Dir, "run.csv");
				Ui.Get<CheckBox>(form, "chkLog").Checked = true;
				Assert.Empty(Ui.Run(() => Ui.Call(form, "btnStart_Click"), Ui.ChooseFile(csv)));
				Assert.NotNull(form.m_Writer);
				Ticks(form, 4);
				Ui.Call(form, "btnStop_Click");
				Assert.Null(form.m_Writer);
				// The first line holds the target, and each later line holds time, temperature and
				// duty, starting at 0.0 s from Start. Four ticks end the log at 2.0 s, five
				// samples in all.
				Assert.Equal(new[] { "40.00", "0.0,25.00,100.00", "0.5,25.00,100.00" }, File.ReadAllLines(csv).Take(3));
				Assert.Equal("2.0,25.00,100.00", File.ReadAllLines(csv).Last());

				Ui.Run(() => Ui.Call(form, "btnReadFile_Click"), Ui.ChooseFile(csv));
				using (var readFile = Application.OpenForms.OfType<ReadFile>().Single()) {
					Assert.Equal(2.0, readFile.m_dTotalTime);
					Assert.Equal(csv, readFile.textFilePath.Text);
					Assert.Equal(5, readFile.chartTemperature.Series[0].Points.Count);
					Assert.Equal(5, readFile.chartDuty.Series[0].Points.Count);
					Assert.Equal("40.00", Ui.Text(readFile, "textCursorTarget"));
				}

				// A gap in the times, and a log longer than the 3600 s that ReadFile takes, are refused.
				File.WriteAllText(csv, "40.00\n0.0,25.00,100.00\n1.0,25.00,100.00\n");
				Assert.Equal(new[] { "CSVファイルを読み込めませんでした。" }, Ui.Run(() => Ui.Call(form, "btnReadFile_Click"), Ui.ChooseFile(csv)));
				File.WriteAllLines(csv, new[] { "40.00" }.Concat(Enumerable.Range(0, 7202).Select(i => $"{i * 0.5:0.0},25.00,100.00")));
				Assert.Equal(new[] { "CSVファイルを読み込めませんでした。" }, Ui.Run(() => Ui.Call(form, "btnReadFile_Click"), Ui.ChooseFile(csv)));
				// Neither refused file leaves a viewer open.
				Assert.Empty(Application.OpenForms.OfType<ReadFile>());
			}
		}

		[Fact]
		public void ReadFileMovesTheViewShowsTheCursorAndResets()
		{
			using (var board = new Board())
			using (var form = Ui.Open(new Form1())) {
				string csv = Path.Combine(board.Dir, "saved.csv");
				// 21 samples from 0 to 10 s, with temperature 30 + t and duty 5t, under a target
				// of 45.50 on the first line.
				File.WriteAllLines(csv, new[] { "45.50" }.Concat(Enumerable.Range(0, 21).Select(i => $"{i * 0.5:0.0},{30 + i * 0.5:0.00},{i * 2.5:0.0}")));
				Ui.Run(() => Ui.Call(form, "btnReadFile_Click"), Ui.ChooseFile(csv));
				using (var readFile = Application.OpenForms.OfType<ReadFile>().Single()) {
					Axis time = readFile.chartDuty.ChartAreas[0].AxisX, temperature = readFile.chartTemperature.ChartAreas[0].AxisY;
					Assert.Equal(21, readFile.chartTemperature.Series[0].Points.Count);
					Assert.Equal(new[] { 0, 10.0 }, Range(time));

					// Range boxes take 0.5 s steps, and the scroll bar follows them.
					Ui.Get<NumericUpDown>(readFile, "textTimeStart").Value = 2.3m;
					Assert.Equal(new[] { 2.5, 10 }, Range(time));
					var hsbarTime = Ui.Get<HScrollBar>(readFile, "hsbarTime");
					Assert.Equal(new[] { 25, 75 }, new[] { hsbarTime.Value, hsbarTime.LargeChange });
					// Scrolling to 0 keeps the 7.5 s width.
					hsbarTime.Value = 0;
					Assert.Equal(new[] { 0, 7.5 }, Range(time));
					Ui.Get<VScrollBar>(readFile, "vsbarTemperature").Value = 2000;
					Assert.Equal(new[] { 25.0, 65 }, Range(temperature));
					// A start of 70 would pass the end of 65, so the box goes back to 25.
					Ui.Get<NumericUpDown>(readFile, "textTempStart").Value = 70;
					Assert.Equal(25m, Ui.Get<NumericUpDown>(readFile, "textTempStart").Value);

					// Time 5.0 is sample 10: temperature 30 + 5 = 35.00 and duty 25.0, and the
					// duty chart's cursor follows.
					Click(readFile.chartTemperature, 5.0);
					Assert.Equal(5.0, readFile.chartDuty.ChartAreas[0].CursorX.Position);
					Assert.Equal(new[] { "5.0", "35.00", "25.0" }, new[] { "textCursorTime", "textCursorTemperature", "textCursorDuty" }.Select(c => Ui.Text(readFile, c)));

					Ui.Call(readFile, "ResetRange_Click");
					Assert.Equal(new[] { 0, 10.0 }, Range(time));
					Assert.Equal(new[] { 20, 60.0 }, Range(temperature));
					Assert.Equal("", Ui.Text(readFile, "textCursorTime"));
				}
			}
		}

		[Fact]
		public void SettingsShowTheRangesPutBackAReversedOneAndScrollToTheCountTime()
		{
			using (var board = new Board("AD3 2.5\n"))
			using (var form = Ui.Connect(new Form1(), board)) {
				using (var config = Settings(form)) {
					Ui.Call(config, "Config_Activated");
					// Defaults are time 0 to 60 s, temperature 20 to 60 and duty 0 to 100.
					Assert.Equal(new[] { 0, 60m, 20, 60, 0, 100 }, new[] { config.textTimeStart, config.textTimeEnd, config.textTempStart, config.textTempEnd, config.textDutyStart, config.textDutyEnd }.Select(n => n.Value));
					Assert.True(config.IsAutoScroll.Checked);
					Assert.True(config.IsCursorSelect.Enabled);
					Axis time = form.chartDuty.ChartAreas[0].AxisX;

					// 12.3 becomes 12.5, the next 0.5 s step; an end of 0 below the start is put
					// back to 12.5.
					config.textTimeEnd.Value = 12.3m;
					Assert.Equal(new[] { 0, 12.5 }, Range(time));
					config.textTimeEnd.Value = 0;
					Assert.Equal(12.5m, config.textTimeEnd.Value);
					config.textTimeEnd.Value = 10;

					// Without auto-scroll the window stays; turned on, it moves to the count time.
					config.IsAutoScroll.Checked = false;
					Ui.Call(form, "btnStart_Click");
					// 30 ticks bring the count time to 15 s, outside the 0 to 10 window.
					// Auto-scroll moves to the 10 s window that holds 15, and 11 more ticks (20.5
					// s) move it on to 20 to 30.
					Ticks(form, 30);
					Assert.Equal(new[] { 0, 10.0 }, Range(time));
					config.IsAutoScroll.Checked = true;
					Assert.Equal(new[] { 10, 20.0 }, Range(time));
					Ticks(form, 11);
					Assert.Equal(new[] { 20, 30.0 }, Range(form.chartTemperature.ChartAreas[0].AxisX));

					Ui.Call(config, "Resetbtn_Click");
					Assert.Equal(new[] { 0, 60.0 }, Range(time));
					Assert.Equal(new[] { 20, 60.0 }, Range(form.chartTemperature.ChartAreas[0].AxisY));
					// Reset sets the cursor boxes to zero readings rather than clearing them.
					Assert.Equal(new[] { "0.0", "0.00", "0.0" }, new[] { "textCursorTime", "textCursorTemperature", "textCursorDuty" }.Select(c => Ui.Text(form, c)));

					// A disconnect during control turns the heater off first.
					Ui.Call(form, "Disconnect_Click");
					Assert.Contains(board.Calls("TWB_PortWrite"), c => c.Contains("port=0x00FFFFD9 data=0x00 mask=0x54"));
					Assert.Single(board.Calls("TWB_Close"));
					Assert.False(form.m_blStartPwm);
				}
			}
		}

		[Fact]
		public void ChartClickShowsTheSampleAndCanPickTheTarget()
		{
			using (var board = new Board("AD3 2.5\n"))
			using (var form = Ui.Open(new Form1())) {
				Assert.Equal(new[] { "デバイスに接続できません。" }, Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				Ui.Type(form, "textAddress", "192.168.1.9");
				Assert.Empty(Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				Ui.Call(form, "btnStart_Click");
				Ticks(form, 2);
				Ui.Call(form, "btnStop_Click");
				Click(form.chartDuty, 0.5);
				Assert.Equal(0.5, form.chartTemperature.ChartAreas[0].CursorX.Position);
				Assert.Equal(new[] { "0.5", "25.00", "100.0" }, new[] { "textCursorTime", "textCursorTemperature", "textCursorDuty" }.Select(c => Ui.Text(form, c)));

				Config config = Settings(form);
				config.IsCursorSelect.Checked = true;
				// Shown again, the settings keep the box ticked.
				Ui.Call(Settings(form), "Config_Activated");
				Assert.True(config.IsCursorSelect.Checked);
				// Cursor select is on, so the clicked Y value becomes the target.
				Click(form.chartTemperature, 1.0, 45.3);
				var target = Ui.Get<NumericUpDown>(form, "textTarget");
				Assert.Equal(45.3m, target.Value);
				Assert.Equal("1.0", Ui.Text(form, "textCursorTime"));

				// During a run the target stays as it was at Start.
				Ui.Call(form, "btnStart_Click");
				// While running, the click leaves the target unchanged and moves the Y cursor back
				// to it.
				Click(form.chartTemperature, 1.0, 50);
				Assert.Equal(45.3m, target.Value);
				Assert.Equal(45.3, form.chartTemperature.ChartAreas[0].CursorY.Position);
				Assert.False(target.Enabled);
			}
		}

		[Fact]
		public void OneSettingsDialogLoadsTheScrolledWindowUntilTheRunEndsAt3600()
		{
			using (var board = new Board("AD3 2.5\n"))
			using (var form = Ui.Connect(new Form1(), board)) {
				Config config = Settings(form);
				Ui.Call(config, "Config_Activated");
				config.textTimeEnd.Value = 70;
				Ui.Call(form, "btnStart_Click");
				// 141 ticks bring the count time to 70.5 s, so the 70 s window shows 70 to 140.
				Ticks(form, 141);
				Axis time = form.chartDuty.ChartAreas[0].AxisX;
				Assert.Equal(new[] { 70, 140.0 }, Range(time));
				// The settings button hands back the same dialog, which reloads the scrolled
				// window when activated.
				Assert.Same(config, Settings(form));
				Ui.Call(config, "Config_Activated");
				Assert.Equal(new[] { 70, 140m }, new[] { config.textTimeStart.Value, config.textTimeEnd.Value });

				// The window stops at 3600 s, and there the run ends as Stop ends it.
				form.m_dCountTime = 3599;
				Ticks(form, 2);
				Assert.Equal(new[] { 3530, 3600.0 }, Range(time));
				Assert.False(form.m_blStartPwm);
				Assert.True(Ui.Get<Button>(form, "btnStart").Enabled);
				Ui.Call(config, "Config_Activated");
				Assert.Equal(3530m, config.textTimeStart.Value);
			}
		}
	}
}
