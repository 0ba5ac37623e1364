/*
 * Checks the pulse-count form against a board whose counters grow at rates set in its input file.
 * On connect, the form must set up the counter and timer modes and start them. One tick must then
 * show counts that fit the elapsed time, and the clear buttons must zero them. A second test
 * covers the phase radio buttons, which set the board, and checks that a reconnect reads the
 * stored modes back instead of writing them.
 */
using System.Diagnostics;
using System.Linq;
using System.Windows.Forms;
using PulseCountSampleCS;
using Xunit;

namespace SamplesCS.Tests
{
	public class PulseCountSampleCSTests
	{
		/// <summary>
		/// Throws if the box holds anything but an integer.
		/// </summary>
		private static int Count(Form form, string box) => int.Parse(Ui.Text(form, box));

		/// <summary>A count that grew at rate for at least seconds and at most the watch's time.</summary>
		private static void AssertGrew(Form form, string box, double rate, double seconds, Stopwatch watch)
		{
			// The lower bound is rate times the time known to have passed and the upper bound is
			// rate times the stopwatch time; Min and Max order them for negative rates, e.g. rate
			// -500, seconds 0.4, elapsed 0.45 gives bounds -200 and -225, so the range is -226 to
			// -199.
			double[] bounds = { rate * seconds, rate * watch.Elapsed.TotalSeconds };
			Assert.InRange(Count(form, box), bounds.Min() - 1, bounds.Max() + 1);
		}

		[Fact]
		public void FreshBoardCountsEveryTickAndClearButtonsZeroTheirCounters()
		{
			// The assertions treat each value as counts per second, and a negative value counts
			// down.
			using (var board = new Board("PC0 1000\nPC1 2000\nPC2 -500\nPC3 100\nTCLKA 100000\nTCLKB -1000\n")) {
				var watch = Stopwatch.StartNew();
				// Connect stops timer1, so counts are read only when the test calls the tick.
				var form = Ui.Connect(new Form1(), board, "timer1");
				Assert.EndsWith("bits=0x36 mode=3 -> 0", board.Calls("TWB_PCSetMode").Single());
				Assert.EndsWith("bits=0x36 -> 0", board.Calls("TWB_PCStart").Single());
				// Cutting each trace line at "ch=" drops whatever comes before the channel.
				Assert.Equal(new[] { "ch=1 mode=2 -> 0", "ch=2 mode=2 -> 0" }, board.Calls("TWB_TimerSetMode").Select(c => c.Substring(c.IndexOf("ch="))));
				Assert.EndsWith("bits=0x6 -> 0", board.Calls("TWB_TimerStart").Single());
				Assert.Contains("port=0x00FFE7F6 data=0x15 mask=0xFF -> 0", board.Calls("TWB_PortWrite").Single());
				System.Threading.Thread.Sleep(400);
				Ui.Call(form, "timer1_Tick");
				AssertGrew(form, "textPC0", 1000, 0.4, watch);
				AssertGrew(form, "textPC2", -500, 0.4, watch);
				// The combined boxes must equal the sum of their two counter boxes.
				Assert.Equal(Count(form, "textPC0") + Count(form, "textPC1"), Count(form, "textPC01"));
				Assert.Equal(Count(form, "textPC2") + Count(form, "textPC3"), Count(form, "textPC23"));
				// Timer 1 reads unsigned (past 32767 here); timer 2 counts its input's size in single phase.
				AssertGrew(form, "textTimer1", 100000, 0.4, watch);
				AssertGrew(form, "textTimer2", 1000, 0.4, watch);

				foreach (string clear in new[] { "btnClearPC01_Click", "btnClearPC23_Click", "btnClearTimer1_Click", "btnClearTimer2_Click" })
					Ui.Call(form, clear);
				// After the clears, seconds is 0, so each count must lie between 0 and rate times
				// the time since this restart.
				watch.Restart();
				Ui.Call(form, "timer1_Tick");
				AssertGrew(form, "textPC1", 2000, 0, watch);
				AssertGrew(form, "textPC2", -500, 0, watch);
				AssertGrew(form, "textTimer1", 100000, 0, watch);
				AssertGrew(form, "textTimer2", 1000, 0, watch);
				// The form is not in a using block, so it is closed here.
				form.Close();
			}
		}

		[Fact]
		public void ModeButtonsSetTheBoardAndAReconnectShowsTheStoredModes()
		{
			// Only timer 2 has an input, and it counts down, which is why its count is negative
			// below.
			using (var board = new Board("TCLKB -1000\n")) {
				using (var form = Ui.Connect(new Form1(), board, "timer1")) {
					// Clearing the trace drops the calls made on connect, so Single() sees only
					// the calls caused by the radio buttons.
					board.ClearTrace();
					Ui.Get<RadioButton>(form, "radPC01Double").Checked = true;
					Assert.EndsWith("bits=0x30 mode=1 -> 0", board.Calls("TWB_PCSetMode").Single());
					Ui.Get<RadioButton>(form, "radT2Double").Checked = true;
					Assert.EndsWith("ch=2 mode=5 -> 0", board.Calls("TWB_TimerSetMode").Single());
					Assert.EndsWith("bits=0x4 -> 0", board.Calls("TWB_TimerStart").Single());
					// Nineteen characters take exactly "data=0x.. mask=0x.." from each write.
					Assert.Equal(new[] { "data=0x08 mask=0x0C", "data=0x02 mask=0x03" }, board.Calls("TWB_PortWrite").Select(c => c.Substring(c.IndexOf("data="), 19)));
					System.Threading.Thread.Sleep(100);
					Ui.Call(form, "timer1_Tick");
					Assert.True(Count(form, "textTimer2") < 0);
					Ui.Call(form, "Disconnect_Click");
				}
				board.ClearTrace();
				// Reconnecting the same board number must check the radios stored earlier without
				// calling PCSetMode again.
				using (var form = Ui.Connect(new Form1(), board, "timer1")) {
					Assert.True(Ui.Get<RadioButton>(form, "radPC01Double").Checked);
					Assert.True(Ui.Get<RadioButton>(form, "radT2Double").Checked);
					Assert.True(Ui.Get<RadioButton>(form, "radPC23Single").Checked);
					Assert.Empty(board.Calls("TWB_PCSetMode"));
					Assert.True(Ui.Get<Button>(form, "btnClearPC23").Enabled);

					// Another board shows its own modes: single-phase when set up fresh, and when stored.
					int other = board.Number + 5000;
					// The order other, own, other shows that the fresh board is single-phase, that
					// the own board's stored double-phase comes back, and that single-phase stays
					// stored on the other board.
					foreach (int number in new[] { other, board.Number, other }) {
						Ui.Call(form, "Disconnect_Click");
						Ui.Type(form, "textNumber", number.ToString());
						Assert.Empty(Ui.Run(() => Ui.Call(form, "Connect_Click")));
						Assert.Equal(number == other, Ui.Get<RadioButton>(form, "radPC01Single").Checked && Ui.Get<RadioButton>(form, "radT2Single").Checked);
					}
				}
			}
		}
	}
}
