/*
 * Runs a WinForms panel that drives a device's two analog outputs and shows its four analog
 * inputs. Connecting by number or by address opens a handle into m_hDev, and Initialize loads the
 * device's current output levels into the track bars. On each timer tick, the form writes the
 * track bar values out and reads the inputs back. Any failure in a tick disconnects, as do the
 * Disconnect button and closing the form. All handlers test m_hDev against IntPtr.Zero to tell
 * whether a device is open.
 */
using System;
using System.Windows.Forms;
using Galvivik.IO;

namespace AnalogSampleCS
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// IntPtr.Zero means no device is open; every path that closes the handle resets it here.
		/// </summary>
		private IntPtr m_hDev;

		public Form1()
		{
			InitializeComponent();
			m_hDev = IntPtr.Zero;
		}

		private void ErrMsgBox(string str)
		{
			MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning);
		}

		private string GetErrMsg(Galvivik.IO.TWB.STATUS tw_status)
		{
			return string.Format("エラーが発生しました。TWB.STATUS = {0,0:X8}(HEX)", (uint)tw_status);
		}

		private void Connect_Click(object sender, System.EventArgs e)
		{
			Galvivik.IO.TWB.STATUS ret;

			int Number = 0;

			if ((m_hDev != IntPtr.Zero))
				return;

			if ((!int.TryParse(textNumber.Text, out Number))) {
				ErrMsgBox("装置番号に数値を入力してください。");
				return;
			}

			// The number box accepts up to five digits, so values such as 99999 parse and must be
			// rejected here.
			if (Number < 0 || Number > 65535) {
				ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
				return;
			}

			TWB.Open(out m_hDev, null, Number, TWB.OPEN_OPT.IF_ANY | TWB.OPEN_OPT.LIST_UPDATE);

			if (m_hDev == IntPtr.Zero) {
				ErrMsgBox("デバイスに接続できません。");
				return;
			}

			// If initialization fails, the handle opened just above is closed so the form returns
			// to the disconnected state.
			if ((ret = Initialize()) != TWB.STATUS.TW_OK) {
				TWB.Close(m_hDev);
				m_hDev = IntPtr.Zero;
				ErrMsgBox(GetErrMsg(ret));
				return;
			}

			Connect.Enabled = false;
			AddressConnect.Enabled = false;
			Disconnect.Enabled = true;

		}

		private void AddressConnect_Click(object sender, System.EventArgs e)
		{
			Galvivik.IO.TWB.STATUS ret;

			if ((m_hDev != IntPtr.Zero))
				return;

			// Unlike Connect_Click, this path does no validation of the text and passes no
			// list-update option.
			TWB.OpenByAddress(out m_hDev, textAddress.Text, TWB.OPEN_OPT.IF_ANY);

			if (m_hDev == IntPtr.Zero) {
				ErrMsgBox("デバイスに接続できません。");
				return;
			}

			if ((ret = Initialize()) != TWB.STATUS.TW_OK) {
				TWB.Close(m_hDev);
				m_hDev = IntPtr.Zero;
				ErrMsgBox(GetErrMsg(ret));
				return;
			}

			Connect.Enabled = false;
			AddressConnect.Enabled = false;
			Disconnect.Enabled = true;
		}

		private void Disconnect_Click(object sender, System.EventArgs e)
		{
			if ((m_hDev == IntPtr.Zero))
				return;
			TWB.Close(m_hDev);
			m_hDev = IntPtr.Zero;
			Connect.Enabled = true;
			AddressConnect.Enabled = true;
			Disconnect.Enabled = false;
		}

		private void CloseBtn_Click(object sender, EventArgs e)
		{
			//終了ボタン押下
			this.Close();
		}

		/// <summary>
		/// Disconnect_Click returns at once when nothing is open, so this call is harmless on an
		/// unconnected form.
		/// </summary>
		private void Form1_FormClosing(object sender, FormClosingEventArgs e)
		{
			//フォームクローズ時切断(忘れ防止)
			Disconnect_Click(null, null);
		}

		private Galvivik.IO.TWB.STATUS Initialize()
		{
			Galvivik.IO.TWB.STATUS ret;
			byte value;

			if (m_hDev == IntPtr.Zero)
				return TWB.STATUS.TW_INVALID_HANDLE;

			// The track bars are seeded from the device so the first tick writes back the existing
			// levels rather than 0.
			if ((ret = TWB.PortRead(m_hDev, TWB.RPORT.DA0, out value)) != TWB.STATUS.TW_OK)
				return ret;
			trackDA0.Value = value;

			if ((ret = TWB.PortRead(m_hDev, TWB.RPORT.DA1, out value)) != TWB.STATUS.TW_OK)
				return ret;
			trackDA1.Value = value;

			return TWB.STATUS.TW_OK;
		}

		private void timer1_Tick(object sender, EventArgs e)
		{
			// Track bar 0–255 maps to volts as value * 5 / 256; for example, 128 shows 2.50.
			textDA0.Text = (trackDA0.Value * 5.0 / 256.0).ToString("0.00");
			textDA1.Text = (trackDA1.Value * 5.0 / 256.0).ToString("0.00");

			Galvivik.IO.TWB.STATUS ret;
			int value;
			double volt, resist, temp;

			if (m_hDev == IntPtr.Zero)
				return;

			try {
				if ((ret = TWB.PortWrite(m_hDev, TWB.WPORT.DA0, (byte)trackDA0.Value)) != TWB.STATUS.TW_OK)
					throw new ApplicationException(GetErrMsg(ret));
				if ((ret = TWB.PortWrite(m_hDev, TWB.WPORT.DA1, (byte)trackDA1.Value)) != TWB.STATUS.TW_OK)
					throw new ApplicationException(GetErrMsg(ret));

				if ((ret = TWB.ADRead(m_hDev, 0, out value)) != TWB.STATUS.TW_OK)
					throw new ApplicationException(GetErrMsg(ret));
				textAD0.Text = TWB.An16ToVolt(value).ToString("0.00");
				// Shifting by 6 turns a 16-bit reading into the bar's 0–1023 range; for example,
				// 65535 >> 6 = 1023.
				prgrAD0.Value = value >> 6;

				if ((ret = TWB.ADRead(m_hDev, 1, out value)) != TWB.STATUS.TW_OK)
					throw new ApplicationException(GetErrMsg(ret));
				textAD1.Text = TWB.An16ToVolt(value).ToString("0.00");
				prgrAD1.Value = value >> 6;

				if ((ret = TWB.ADRead(m_hDev, 2, out value)) != TWB.STATUS.TW_OK)
					throw new ApplicationException(GetErrMsg(ret));
				// For example, 0.26 V read here displays as 100.00.
				volt = TWB.An16ToVolt(value) / 0.0026;
				textAD2.Text = volt.ToString("0.00");
				prgrAD2.Value = value >> 6;

				if ((ret = TWB.ADRead(m_hDev, 3, out value)) != TWB.STATUS.TW_OK)
					throw new ApplicationException(GetErrMsg(ret));
				volt = TWB.An16ToVolt(value);
				// For example, 2.5 V gives 2.5 * 10000 / 2.5 = 10000.
				resist = volt * 10000.0 / (5.0 - volt);
				temp = SMTC.ThermFromResist(resist);
				if (temp == -1)
					textAD3.Text = "Err";
				else
					textAD3.Text = temp.ToString("0.00");
				prgrAD3.Value = value >> 6;
			} catch (Exception ex) {
				// Disconnecting first zeroes m_hDev, so later ticks return early instead of
				// repeating the failing calls.
				Disconnect_Click(null, null);
				ErrMsgBox(ex.Message);
			}
		}
	}

}
