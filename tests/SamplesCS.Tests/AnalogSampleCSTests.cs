/*
 * Drives the analog sample form against a board seeded with AD readings. It checks what a timer
 * tick writes and shows, that closing releases the device once, that a new connection reads the
 * sliders back from the board, and that connecting by address needs an address.
 */
using System.Linq;
using System.Windows.Forms;
using AnalogSampleCS;
using Xunit;

namespace SamplesCS.Tests
{
	public class AnalogSampleCSTests
	{
		/// <summary>
		/// Reads the four input boxes in channel order 0 to 3, so the expected arrays line up with
		/// AD0 to AD3.
		/// </summary>
		private static string[] Inputs(Form form) => new[] { "textAD0", "textAD1", "textAD2", "textAD3" }.Select(c => Ui.Text(form, c)).ToArray();

		[Fact]
		public void TickWritesTheSlidersShowsTheInputsAndQuitClosesTheDevice()
		{
			using (var board = new Board("AD0 1.25\nAD1 5\nAD2 0.625\nAD3 2.5\n")) {
				var form = Ui.Connect(new Form1(), board, "timer1");
				Assert.True(Ui.Get<Button>(form, "Disconnect").Enabled);
				Ui.Get<TrackBar>(form, "trackDA0").Value = 128;
				Ui.Get<TrackBar>(form, "trackDA1").Value = 255;
				Ui.Call(form, "timer1_Tick");
				// The expected strings equal slider × 5 / 256 to two places: 128 gives 2.50 and
				// 255 gives 4.98.
				Assert.Equal("2.50", Ui.Text(form, "textDA0"));
				Assert.Equal("4.98", Ui.Text(form, "textDA1"));
				Assert.Equal(new[] { "1.25", "5.00", "240.38", "25.00" }, Inputs(form));
				// 0x80 and 0xFF are the slider values 128 and 255 in hex, one write per output
				// channel.
				Assert.Contains(board.Calls("TWB_PortWrite"), c => c.Contains("port=0x00FFFF9C data=0x80 "));
				Assert.Contains(board.Calls("TWB_PortWrite"), c => c.Contains("port=0x00FFFF9D data=0xFF "));
				Ui.Call(form, "CloseBtn_Click");
				Assert.Single(board.Calls("TWB_Close"));

				// A new connection to the board starts the sliders at what the board outputs.
				using (var again = Ui.Connect(new Form1(), board, "timer1")) {
					Assert.Equal(128, Ui.Get<TrackBar>(again, "trackDA0").Value);
					Assert.Equal(255, Ui.Get<TrackBar>(again, "trackDA1").Value);
					Ui.Call(again, "Disconnect_Click");
					Assert.True(Ui.Get<Button>(again, "Connect").Enabled);
				}
			}
		}

		[Fact]
		public void TemperatureOutsideTheThermistorRangeShowsErr()
		{
			using (var board = new Board("AD3 5\n"))
			using (var form = Ui.Connect(new Form1(), board, "timer1")) {
				Ui.Call(form, "timer1_Tick");
				Assert.Equal("Err", Ui.Text(form, "textAD3"));
			}
		}

		[Fact]
		public void ConnectByAddressNeedsADottedAddress()
		{
			using (var board = new Board())
			using (var form = Ui.Open(new Form1())) {
				// With the address box still empty the connect is refused with a message; a dotted
				// address then connects without one and disables the button.
				Assert.Equal(new[] { "デバイスに接続できません。" }, Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				Ui.Type(form, "textAddress", "192.168.0.10");
				Assert.Empty(Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				Assert.False(Ui.Get<Button>(form, "AddressConnect").Enabled);
			}
		}
	}
}
