/*
 * Checks that one tick of the port form reads each port's value from the board's input file into
 * its hex box and bit checkboxes. It also checks that after P4 is switched to output, the next
 * tick writes the checked P4 bits and the POUT bits to the board instead of reading them.
 */
using System.Linq;
using System.Windows.Forms;
using PortSampleCS;
using Xunit;

namespace SamplesCS.Tests
{
	public class PortSampleCSTests
	{
		/// <summary>
		/// Builds one character per checkbox, named prefix0 to prefix(bits-1), so character i holds
		/// checkbox prefix+i ("1" when checked).
		/// </summary>
		private static string Checks(Form form, string prefix, int bits) =>
			string.Concat(Enumerable.Range(0, bits).Select(i => Ui.Get<CheckBox>(form, prefix + i).Checked ? "1" : "0"));

		[Fact]
		public void TickReadsInputPortsAndWritesOutputPorts()
		{
			// Each input line pairs a port with its value; 0xA5, 0x81 and 0x42 give bit strings
			// that read the same from either end, so the checks below hold whichever end is bit 0.
			using (var board = new Board("P1 0xA5\nP2 0x3C\nP5 0x0F\nP4 0x81\nPA 0x42\n"))
			using (var form = Ui.Connect(new Form1(), board, "timer1")) {
				Ui.Call(form, "timer1_Tick_1");
				Assert.Equal("10100101", Checks(form, "P1", 8));
				Assert.Equal(new[] { "A5", "3C", "0F", "81", "42" }, new[] { "textP1", "textP2", "textP5", "textP4", "textPA" }.Select(c => Ui.Text(form, c)));
				Assert.Equal("10000001", Checks(form, "P4", 8));
				Assert.Equal("01000010", Checks(form, "PA", 8));

				// P4 as output drives the checked bits; PA stays an input.
				Ui.Get<RadioButton>(form, "P4O").Checked = true;
				Ui.Get<CheckBox>(form, "P43").Checked = true;
				Ui.Get<CheckBox>(form, "POUT0").Checked = true;
				Ui.Call(form, "timer1_Tick_1");
				// The P4 boxes still hold 0x81 from the first tick (bits 0 and 7), and checking
				// P43 adds 0x08, so the written value is 0x81 | 0x08 = 0x89.
				Assert.Equal("89", Ui.Text(form, "textP4"));
				Assert.Contains("port=0x00FFFFD3 dir=0xFF", board.Calls("TWB_PortSetDir").Last(c => c.Contains("0x00FFFFD3")));
				Assert.Contains("port=0x00FFFFD3 data=0x89 mask=0xFF", board.Calls("TWB_PortWrite").Last(c => c.Contains("0x00FFFFD3")));
				// The last PortWrite of the tick goes to 0xFFFFFFFF and carries POUT0 alone, so
				// data is 0x01.
				Assert.Contains("port=0xFFFFFFFF data=0x01 mask=0xFF", board.Calls("TWB_PortWrite").Last());
				Assert.Equal("01", Ui.Text(form, "textPOUT"));
			}
		}
	}
}
