/*
 * Checks the PWM form: each channel is set through checkboxes, text boxes and sliders, started
 * with the Start button, and followed by ticks the test calls itself. A counted channel must stop
 * on its own once its pulses are done. An uncounted channel must run until disconnect. Typed or
 * slid values must reach the board's PWM call, and rejected text must be replaced in its box.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using PwmSampleCS;
using Xunit;

namespace SamplesCS.Tests
{
	public class PwmSampleCSTests
	{
		/// <summary>Types into a box and leaves it, which raises its Leave handlers.</summary>
		private static void Enter(Form form, string box, string text)
		{
			Ui.Type(form, box, text);
			// Because one argument is passed, Call picks the one-parameter OnLeave and raises the
			// box's Leave handlers.
			Ui.Call(Ui.Get<Control>(form, box), "OnLeave", EventArgs.Empty);
		}

		private static void Start(Form form)
		{
			Ui.Call(form, "btnStart_Click");
			// Start enables timer1, so it is turned off again right after the click, leaving ticks
			// to the test.
			Ui.Get<Timer>(form, "timer1").Enabled = false;
		}

		/// <summary>
		/// Running means Stop is enabled while Start is disabled.
		/// </summary>
		private static bool Running(Form form) => Ui.Get<Button>(form, "btnStop").Enabled && !Ui.Get<Button>(form, "btnStart").Enabled;

		private static void AssertStopped(Board board)
		{
			Assert.Contains(board.Calls("TWB_PortWrite"), c => c.Contains("port=0x00FFFFD9 data=0x00 mask=0x54"));
			// The digit after "ch=" minus '0' gives the channel, so mode=0 must be set on channels
			// 0, 1 and 2 in that order.
			Assert.Equal(new[] { 0, 1, 2 }, board.Calls("TWB_TimerSetMode").Where(c => c.Contains("mode=0")).Select(c => c[c.IndexOf("ch=") + 3] - '0'));
		}

		[Fact]
		public void CountedChannelShowsItsPulsesAndStopsByItself()
		{
			using (var board = new Board())
			using (var form = Ui.Connect(new Form1(), board)) {
				Assert.EndsWith("opt=0xFFFFFFFF -> 0", board.Calls("TWB_Initialize").Single());
				Ui.Get<CheckBox>(form, "chkPwm0").Checked = true;
				Ui.Get<CheckBox>(form, "chkEnableNum0").Checked = true;
				Enter(form, "textFreq0", "100");
				Enter(form, "textNum0", "20");
				Start(form);
				Assert.Contains("ch=0 n=20 -> 0", board.Calls("TWB_TimerSetNumOfPulse").Single());
				Assert.Contains("bits=0x1 -> 0", board.Calls("TWB_TimerStart").Single());
				Ui.Call(form, "timer1_Tick");
				Assert.InRange(int.Parse(Ui.Text(form, "textCur0")), 0, 19);
				Assert.True(Running(form));
				// Twenty pulses at 100 Hz take 0.2 s, so after 300 ms the tick must show all 20
				// and find the run stopped.
				System.Threading.Thread.Sleep(300);
				Ui.Call(form, "timer1_Tick");
				Assert.Equal("20", Ui.Text(form, "textCur0"));
				Assert.False(Running(form));
				AssertStopped(board);
			}
		}

		[Fact]
		public void ChannelWithoutCountRunsUntilDisconnectAndAReconnectCanStartAgain()
		{
			using (var board = new Board())
			using (var form = Ui.Connect(new Form1(), board)) {
				Ui.Get<CheckBox>(form, "chkPwm1").Checked = true;
				Ui.Call(form, "btnStart_Click");
				System.Threading.Thread.Sleep(50);
				Ui.Call(form, "timer1_Tick");
				Assert.True(Running(form));
				Ui.Call(form, "Disconnect_Click");
				AssertStopped(board);
				Assert.False(Ui.Get<Timer>(form, "timer1").Enabled);
				Ui.Call(form, "Connect_Click");
				Assert.True(Ui.Get<Button>(form, "btnStart").Enabled);
				Assert.False(Ui.Get<Button>(form, "btnStop").Enabled);
			}
		}

		[Fact]
		public void TypedAndSliderValuesReachTheBoardAndBadTextIsPutBack()
		{
			using (var board = new Board())
			using (var form = Ui.Connect(new Form1(), board)) {
				Ui.Get<CheckBox>(form, "chkPwm2").Checked = true;
				Enter(form, "textFreq2", "10");
				// The typed 10 is not kept: the box shows 10000 and no PWM call is made.
				Assert.Equal("10000", Ui.Text(form, "textFreq2"));
				Assert.Empty(board.Calls("TWB_TimerSetPwm"));
				Enter(form, "textDuty2", "25.5");
				// A duty of 25.5 reaches the board as the fraction 0.255, together with the
				// frequency still shown.
				Assert.Contains("ch=2 f=10000 duty=0.255 phase=0 -> 0", board.Calls("TWB_TimerSetPwm").Last());
				Assert.Equal("25.5", Ui.Text(form, "textDuty2"));
				Ui.Get<TrackBar>(form, "trackPhase2").Value = 100;
				Ui.Call(form, "trackPhase2_Scroll");
				Assert.Contains("phase=0 -> 0", board.Calls("TWB_TimerSetPwm").Last());
				// Moving the phase slider to 100 still sends phase 0 and shows "0.0".
				Assert.Equal("0.0", Ui.Text(form, "textPhase2"));
				Ui.Get<TrackBar>(form, "trackFreq2").Value = 500;
				Ui.Call(form, "trackFreq2_Scroll");
				// Moving the frequency slider to 500 shows 500 and also changes the shown duty to
				// 26.0.
				Assert.Equal(new[] { "500", "26.0" }, new[] { Ui.Text(form, "textFreq2"), Ui.Text(form, "textDuty2") });
			}
		}
	}
}
