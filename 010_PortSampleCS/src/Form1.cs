/*
 * Drives a digital I/O device through the TWB calls, with the handle in m_hDev standing for the
 * one open connection; IntPtr.Zero means disconnected and every handler checks it first. The two
 * connect buttons open by number or by address and swap button states, and Disconnect closes the
 * handle and restores them. While connected, each tick of the timer the designer enables reads
 * input ports P1, P2 and P5 into their checkboxes. It reads or writes P4 and PA depending on their
 * radio buttons and always writes POUT. Any failed call disconnects and reports the status.
 */
using System;
using System.Windows.Forms;

using Galvivik.IO;

namespace PortSampleCS {
  public partial class Form1 : Form {
    /// <summary>
    /// Device handle shared by all handlers; non-zero only between a connect that returned a handle
    /// and the next Disconnect_Click.
    /// </summary>
    private IntPtr m_hDev;

    public Form1() {
      InitializeComponent();

      m_hDev = IntPtr.Zero;
    }

    private void ErrMsgBox(string str) {
      MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
    }

    /// <summary>
    /// Formats the status as eight hex digits, so a status of 0x12 reads 00000012.
    /// </summary>
    private string GetErrMsg(TWB.STATUS tw_status) {
      return string.Format("エラーが発生しました。TWB.STATUS = {0,0:X8}(HEX)", (uint)tw_status);
    }

    private void Connect_Click(object sender, EventArgs e) {
      int number = 0;

      // A handle is already open, so a second connect is ignored instead of overwriting and
      // leaking it.
      if (m_hDev != IntPtr.Zero) {
        return;
      }

      // Text that is not an integer gets this message, and an empty box fails TryParse the same
      // way.
      if (!int.TryParse(textNumber.Text, out number)) {
        ErrMsgBox("装置番号に数値を入力してください。");
        return;
      }

      // Both sides are evaluated with the non-short-circuit |, which only affects evaluation
      // order, not the result; for example 70000 is rejected here.
      if (number < 0 | number > 65535) {
        ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
        return;
      }

      // The returned status is not kept; the code judges the outcome only by whether the handle
      // came back non-zero.
      TWB.Open(out m_hDev,
               null,
               number,
               TWB.OPEN_OPT.IF_USB | TWB.OPEN_OPT.IF_USB_BOOT_PERIOD | TWB.OPEN_OPT.IF_USB_NOWAIT);

      if (m_hDev == IntPtr.Zero) {
        ErrMsgBox("デバイスに接続できません。");
        return;
      }

      // Only Disconnect stays usable while connected, which keeps the form to one open handle.
      Connect.Enabled = false;
      AddressConnect.Enabled = false;
      Disconnect.Enabled = true;
    }

    private void AddressConnect_Click(object sender, EventArgs e) {
      if (m_hDev != IntPtr.Zero) {
        return;
      }

      // The address text goes to the library unchecked; as with Open, only the handle decides
      // success.
      TWB.OpenByAddress(out m_hDev, textAddress.Text, TWB.OPEN_OPT.IF_ANY);

      if (m_hDev == IntPtr.Zero) {
        ErrMsgBox("デバイスに接続できません。");
        return;
      }

      Connect.Enabled = false;
      AddressConnect.Enabled = false;
      Disconnect.Enabled = true;
    }

    private void Disconnect_Click(object sender, EventArgs e) {
      // Doing nothing when already disconnected lets FormClosing and the timer's error path call
      // this unconditionally.
      if (m_hDev == IntPtr.Zero) {
        return;
      }

      TWB.Close(m_hDev);

      // Clearing the handle is what stops later timer ticks from touching the closed device.
      m_hDev = IntPtr.Zero;

      Connect.Enabled = true;
      AddressConnect.Enabled = true;
      Disconnect.Enabled = false;
    }

    private void CloseBtn_Click(object sender, EventArgs e) {
      Close();
    }

    private void Form1_FormClosing(object sender, FormClosingEventArgs e) {
      // Closes any open handle before the form goes away; the null sender and args are unused by
      // the handler.
      Disconnect_Click(null, null);
    }

    private void timer1_Tick_1(object sender, EventArgs e) {
      byte wByte;

      // The timer runs from startup, so ticks before any connection return here.
      if (m_hDev == IntPtr.Zero) {
        return;
      }

      // Each port step checks its status and throws, so the first failure skips every later port
      // for this tick.
      try {
        TWB.STATUS status;

        //  ポート1の読み込み
        status = TWB.PortRead(m_hDev, TWB.RPORT.P1, out wByte);
        if (status != TWB.STATUS.TW_OK) {
          throw new ApplicationException(GetErrMsg(status));
        }
        // Bit n of the byte drives checkbox Pn; for example 0xA5 checks P10, P12, P15 and P17 and
        // shows A5.
        if ((wByte & 0x01) != 0) {
          P10.Checked = true;
        } else {
          P10.Checked = false;
        }
        if ((wByte & 0x02) != 0) {
          P11.Checked = true;
        } else {
          P11.Checked = false;
        }
        if ((wByte & 0x04) != 0) {
          P12.Checked = true;
        } else {
          P12.Checked = false;
        }
        if ((wByte & 0x08) != 0) {
          P13.Checked = true;
        } else {
          P13.Checked = false;
        }
        if ((wByte & 0x10) != 0) {
          P14.Checked = true;
        } else {
          P14.Checked = false;
        }
        if ((wByte & 0x20) != 0) {
          P15.Checked = true;
        } else {
          P15.Checked = false;
        }
        if ((wByte & 0x40) != 0) {
          P16.Checked = true;
        } else {
          P16.Checked = false;
        }
        if ((wByte & 0x80) != 0) {
          P17.Checked = true;
        } else {
          P17.Checked = false;
        }
        textP1.Text = wByte.ToString("X2");

        //  ポート2の読み込み
        status = TWB.PortRead(m_hDev, TWB.RPORT.P2, out wByte);
        if (status != TWB.STATUS.TW_OK) {
          throw new ApplicationException(GetErrMsg(status));
        }
        if ((wByte & 0x01) != 0) {
          P20.Checked = true;
        } else {
          P20.Checked = false;
        }
        if ((wByte & 0x02) != 0) {
          P21.Checked = true;
        } else {
          P21.Checked = false;
        }
        if ((wByte & 0x04) != 0) {
          P22.Checked = true;
        } else {
          P22.Checked = false;
        }
        if ((wByte & 0x08) != 0) {
          P23.Checked = true;
        } else {
          P23.Checked = false;
        }
        if ((wByte & 0x10) != 0) {
          P24.Checked = true;
        } else {
          P24.Checked = false;
        }
        if ((wByte & 0x20) != 0) {
          P25.Checked = true;
        } else {
          P25.Checked = false;
        }
        if ((wByte & 0x40) != 0) {
          P26.Checked = true;
        } else {
          P26.Checked = false;
        }
        if ((wByte & 0x80) != 0) {
          P27.Checked = true;
        } else {
          P27.Checked = false;
        }
        textP2.Text = wByte.ToString("X2");

        //  ポート5の読み込み
        status = TWB.PortRead(m_hDev, TWB.RPORT.P5, out wByte);
        if (status != TWB.STATUS.TW_OK) {
          throw new ApplicationException(GetErrMsg(status));
        }
        // Only the low four bits have checkboxes, but the text box below still shows the whole
        // byte in hex.
        if ((wByte & 0x01) != 0) {
          P50.Checked = true;
        } else {
          P50.Checked = false;
        }
        if ((wByte & 0x02) != 0) {
          P51.Checked = true;
        } else {
          P51.Checked = false;
        }
        if ((wByte & 0x04) != 0) {
          P52.Checked = true;
        } else {
          P52.Checked = false;
        }
        if ((wByte & 0x08) != 0) {
          P53.Checked = true;
        } else {
          P53.Checked = false;
        }
        textP5.Text = wByte.ToString("X2");

        //  ポート4の読み込み,入力
        if (P4I.Checked == true) {
          // The direction is set to all-input on every tick, so switching the radio button takes
          // effect on the next tick.
          status = TWB.PortSetDir(m_hDev, TWB.RWPORT.P4, 0x00);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
          status = TWB.PortRead(m_hDev, TWB.RPORT.P4, out wByte);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
          // In input mode these checkboxes are overwritten each tick, so user clicks on them do
          // not last.
          if ((wByte & 0x01) != 0) {
            P40.Checked = true;
          } else {
            P40.Checked = false;
          }
          if ((wByte & 0x02) != 0) {
            P41.Checked = true;
          } else {
            P41.Checked = false;
          }
          if ((wByte & 0x04) != 0) {
            P42.Checked = true;
          } else {
            P42.Checked = false;

          }
          if ((wByte & 0x08) != 0) {
            P43.Checked = true;
          } else {
            P43.Checked = false;
          }
          if ((wByte & 0x10) != 0) {
            P44.Checked = true;
          } else {
            P44.Checked = false;
          }
          if ((wByte & 0x20) != 0) {
            P45.Checked = true;
          } else {
            P45.Checked = false;
          }
          if ((wByte & 0x40) != 0) {
            P46.Checked = true;
          } else {
            P46.Checked = false;
          }
          if ((wByte & 0x80) != 0) {
            P47.Checked = true;
          } else {
            P47.Checked = false;
          }
        }
        //  ポート4書き込み（出力）
        else {
          // All-output direction is set before writing, again every tick.
          status = TWB.PortSetDir(m_hDev, TWB.RWPORT.P4, 0xFF);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
          // The byte is rebuilt from scratch from the checkboxes; for example P40 and P43 checked
          // give 0x09.
          wByte = 0x00;
          if (P40.Checked) {
            wByte = (byte)(wByte | 0x01);
          }
          if (P41.Checked) {
            wByte = (byte)(wByte | 0x02);

          }
          if (P42.Checked) {
            wByte = (byte)(wByte | 0x04);
          }
          if (P43.Checked) {
            wByte = (byte)(wByte | 0x08);
          }
          if (P44.Checked) {
            wByte = (byte)(wByte | 0x10);
          }
          if (P45.Checked) {
            wByte = (byte)(wByte | 0x20);
          }
          if (P46.Checked) {
            wByte = (byte)(wByte | 0x40);
          }

          if (P47.Checked) {
            wByte = (byte)(wByte | 0x80);
          }
          status = TWB.PortWrite(m_hDev, TWB.WPORT.P4, wByte);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
        }
        // Shows whichever value this tick handled, read in input mode or written in output mode.
        textP4.Text = wByte.ToString("X2");

        //  ポートAの読み込み,入力
        if (PAI.Checked == true) {
          // PA follows the same per-tick direction choice as P4, driven by its own radio buttons.
          status = TWB.PortSetDir(m_hDev, TWB.RWPORT.PA, 0x00);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }

          status = TWB.PortRead(m_hDev, TWB.RPORT.PA, out wByte);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
          if ((wByte & 0x01) != 0) {
            PA0.Checked = true;
          } else {
            PA0.Checked = false;
          }
          if ((wByte & 0x02) != 0) {
            PA1.Checked = true;
          } else {
            PA1.Checked = false;
          }
          if ((wByte & 0x04) != 0) {
            PA2.Checked = true;
          } else {
            PA2.Checked = false;
          }
          if ((wByte & 0x08) != 0) {
            PA3.Checked = true;
          } else {
            PA3.Checked = false;
          }
          if ((wByte & 0x10) != 0) {
            PA4.Checked = true;
          } else {
            PA4.Checked = false;
          }
          if ((wByte & 0x20) != 0) {
            PA5.Checked = true;
          } else {
            PA5.Checked = false;
          }
          if ((wByte & 0x40) != 0) {
            PA6.Checked = true;
          } else {
            PA6.Checked = false;
          }
          if ((wByte & 0x80) != 0) {
            PA7.Checked = true;
          } else {
            PA7.Checked = false;
          }
        }
        //  ポートA書き込み（出力）
        else {
          status = TWB.PortSetDir(m_hDev, TWB.RWPORT.PA, 0xFF);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
          wByte = 0x00;
          if (PA0.Checked) {
            wByte = (byte)(wByte | 0x01);
          }
          if (PA1.Checked) {
            wByte = (byte)(wByte | 0x02);
          }
          if (PA2.Checked) {
            wByte = (byte)(wByte | 0x04);
          }
          if (PA3.Checked) {
            wByte = (byte)(wByte | 0x08);
          }
          if (PA4.Checked) {
            wByte = (byte)(wByte | 0x10);
          }
          if (PA5.Checked) {
            wByte = (byte)(wByte | 0x20);
          }
          if (PA6.Checked) {
            wByte = (byte)(wByte | 0x40);
          }
          if (PA7.Checked) {
            wByte = (byte)(wByte | 0x80);
          }
          status = TWB.PortWrite(m_hDev, TWB.WPORT.PA, wByte);
          if (status != TWB.STATUS.TW_OK) {
            throw new ApplicationException(GetErrMsg(status));
          }
        }
        textPA.Text = wByte.ToString("X2");

        // POUT has no direction choice and is written from its checkboxes on every connected tick.
        wByte = 0x00;
        if (POUT0.Checked) {
          wByte = (byte)(wByte | 0x01);
        }
        if (POUT1.Checked) {
          wByte = (byte)(wByte | 0x02);
        }
        if (POUT2.Checked) {
          wByte = (byte)(wByte | 0x04);
        }
        if (POUT3.Checked) {
          wByte = (byte)(wByte | 0x08);
        }
        if (POUT4.Checked) {
          wByte = (byte)(wByte | 0x10);
        }
        if (POUT5.Checked) {
          wByte = (byte)(wByte | 0x20);
        }
        if (POUT6.Checked) {
          wByte = (byte)(wByte | 0x40);
        }
        if (POUT7.Checked) {
          wByte = (byte)(wByte | 0x80);
        }
        status = TWB.PortWrite(m_hDev, TWB.WPORT.POUT, wByte);
        if (status != TWB.STATUS.TW_OK) {
          throw new ApplicationException(GetErrMsg(status));
        }
        textPOUT.Text = wByte.ToString("X2");
      } catch (ApplicationException ex) {
        // Disconnecting before the modal box matters: timer ticks keep arriving while the box is
        // open, and with the handle cleared they return early instead of failing and stacking more
        // boxes.
        Disconnect_Click(null, null);
        ErrMsgBox(ex.Message);

        return;
      }
    }
  }
}
