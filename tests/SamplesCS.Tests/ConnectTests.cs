/*
 * Runs the same device-number checks on each of six sample forms: a non-numeric number and one
 * above 65535 each bring their own message, and neither attempt opens the board.
 */
using System;
using System.Windows.Forms;
using Xunit;

namespace SamplesCS.Tests
{
	public class ConnectTests
	{
		[Theory]
		[InlineData(typeof(AnalogSampleCS.Form1))]
		[InlineData(typeof(PortSampleCS.Form1))]
		[InlineData(typeof(PulseCountSampleCS.Form1))]
		[InlineData(typeof(PwmSampleCS.Form1))]
		[InlineData(typeof(SerialSampleCS.Form1))]
		[InlineData(typeof(PIDSample.Form1))]
		public void DeviceNumberMustBeANumberInRange(Type program)
		{
			using (var board = new Board())
			using (var form = Ui.Open((Form)Activator.CreateInstance(program))) {
				Ui.Type(form, "textNumber", "abc");
				Assert.Equal(new[] { "装置番号に数値を入力してください。" }, Ui.Run(() => Ui.Call(form, "Connect_Click")));
				// 65536 is one past the largest number the range message allows.
				Ui.Type(form, "textNumber", "65536");
				Assert.Equal(new[] { "装置番号は0-65535の範囲で入力してください。" }, Ui.Run(() => Ui.Call(form, "Connect_Click")));
				Assert.Empty(board.Calls("TWB_OpenA"));
			}
		}
	}
}
