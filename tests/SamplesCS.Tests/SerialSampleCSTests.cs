/*
 * Checks the serial form: text typed in the send box goes out on channel 0 and comes back in the
 * receive box over the next ticks, including text longer than one read. A second test opens the
 * settings dialog, reads the shown settings, stores new ones with OK, and then finds that Cancel
 * leaves them unchanged. It also checks that the stored newline setting changes how CR+LF is sent
 * and shown.
 */
using System.Linq;
using System.Windows.Forms;
using SerialSampleCS;
using Xunit;

namespace SamplesCS.Tests
{
	public class SerialSampleCSTests
	{
		/// <summary>
		/// Clearing the receive box before the tick makes the result only what that one tick
		/// received.
		/// </summary>
		private static string SendAndReceive(Form form, string text)
		{
			Ui.Type(form, "textSend", text);
			Ui.Call(form, "btnSend_Click");
			Assert.Equal("", Ui.Text(form, "textSend"));
			Ui.Get<TextBox>(form, "textRecv").Clear();
			Ui.Call(form, "timer1_Tick");
			return Ui.Text(form, "textRecv");
		}

		[Fact]
		public void TypedTextIsSentOnSci0AndComesBackInTheReceiveBox()
		{
			using (var board = new Board())
			using (var form = Ui.Connect(new Form1(), board, "timer1")) {
				Assert.EndsWith("ch=0 mode=0x00 baud=80 -> 0", board.Calls("TWB_SCISetMode").Single());
				Assert.True(Ui.Get<Button>(form, "btnSend").Enabled);
				Assert.Equal("Hello 日本語\r\n", SendAndReceive(form, "Hello 日本語\r\n"));
				// The 14 bytes are 8 single-byte characters (including CR and LF) plus two bytes
				// each for the three other characters.
				Assert.Contains("ch=0 n=14 data=48 65 6C 6C 6F 20 93 FA 96 7B 8C EA 0D 0A", board.Calls("TWB_SCIWrite").Single());

				// More than the receive buffer holds arrives whole over the next ticks.
				string line = string.Concat(Enumerable.Repeat("0123456789", 20));
				SendAndReceive(form, line);
				// The receive box is not cleared here, so the second tick appends the rest and the
				// box ends up holding the whole line.
				Ui.Call(form, "timer1_Tick");
				Assert.Equal(line, Ui.Text(form, "textRecv"));
				Ui.Call(form, "CloseBtn_Click");
				Assert.Single(board.Calls("TWB_Close"));
			}
		}

		[Fact]
		public void SettingsDialogShowsStoresOrKeepsTheSettings()
		{
			using (var board = new Board()) {
				// This form is opened without connecting by number; it connects by address after
				// its timer is stopped.
				var form = Ui.Open(new Form1());
				Ui.Get<Timer>(form, "timer1").Enabled = false;
				Ui.Type(form, "textAddress", "10.1.2.3");
				Assert.Empty(Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				Assert.EndsWith("ch=0 mode=0x00 baud=80 -> 0", board.Calls("TWB_SCISetMode").Single());
				string[] shown = null;
				// The first answer records which radios are checked and the baud text, then picks
				// other settings and presses OK.
				Ui.Run(() => Ui.Call(form, "btnOption_Click"), dialog => {
					shown = new[] { "Parity_RadioButton_0", "DataLength_RadioButton_1", "StopBit_RadioButton_0", "NewLine_RadioButton_1" }
						.Where(r => Ui.Get<RadioButton>(dialog, r).Checked).Append(Ui.Text(dialog, "BaudCombo")).ToArray();
					Ui.Get<ComboBox>(dialog, "BaudCombo").SelectedIndex = 8;
					Ui.Get<RadioButton>(dialog, "Parity_RadioButton_1").Checked = true;
					Ui.Get<RadioButton>(dialog, "DataLength_RadioButton_0").Checked = true;
					Ui.Get<RadioButton>(dialog, "StopBit_RadioButton_1").Checked = true;
					Ui.Get<RadioButton>(dialog, "NewLine_RadioButton_0").Checked = true;
					Ui.Get<Button>(dialog, "OKButton").PerformClick();
				});
				Assert.Equal(new[] { "Parity_RadioButton_0", "DataLength_RadioButton_1", "StopBit_RadioButton_0", "NewLine_RadioButton_1", "9600" }, shown);
				Assert.EndsWith("ch=0 mode=0x68 baud=19 -> 0", board.Calls("TWB_SCISetMode").Last());

				// With newline CR, the box's CR+LF is sent as CR and a received CR is shown as a new line.
				Assert.Equal("ab\r\ncd", SendAndReceive(form, "ab\r\ncd"));
				// With newline CR, "ab\r\ncd" becomes 5 bytes, the CR+LF pair sent as one 0D.
				Assert.Contains("n=5 data=61 62 0D 63 64", board.Calls("TWB_SCIWrite").Single());

				// The second answer reads the radios chosen above, changes the baud, and presses
				// Cancel.
				Ui.Run(() => Ui.Call(form, "btnOption_Click"), dialog => {
					shown = new[] { "Parity_RadioButton_1", "DataLength_RadioButton_0", "StopBit_RadioButton_1", "NewLine_RadioButton_0" }
						.Where(r => Ui.Get<RadioButton>(dialog, r).Checked).Append(Ui.Text(dialog, "BaudCombo")).ToArray();
					Ui.Get<ComboBox>(dialog, "BaudCombo").SelectedIndex = 0;
					Ui.Get<Button>(dialog, "CancelBtn").PerformClick();
				});
				// Five entries mean all four chosen radios were checked, so the OK settings were
				// stored.
				Assert.Equal(5, shown.Length);
				// Cancel must not lead to a third SCISetMode call.
				Assert.Equal(2, board.Calls("TWB_SCISetMode").Count);
				Ui.Call(form, "Disconnect_Click");
				Assert.False(Ui.Get<Button>(form, "btnSend").Enabled);
				form.Close();
			}
		}
	}
}
