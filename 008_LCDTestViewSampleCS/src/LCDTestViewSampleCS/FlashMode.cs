using Galvivik.IO;
using System;
using System.Windows.Forms;

namespace LCDTestViewSampleCS
{
    /// <summary>
    /// フラッシュモードデバイスへ再接続　フォーム
    /// フラッシュモードのデバイスの場合、ファームのダウンロードのみが可能であり通常の操作は行えません。
    /// フラッシュモードとなった場合、一旦デバイスから切断する必要があります。
    /// このダイアログボックスは切断された後、再接続を行う際に使用します。
    /// </summary>
    public partial class FlashMode : Form
    {
        /// <summary>
        /// Handle read by the caller after the dialog returns OK; IntPtr.Zero means no device is open.
        /// </summary>
        public IntPtr m_hDev;

        public FlashMode()
        {
            InitializeComponent();

            m_hDev = IntPtr.Zero;
        }

        /// <summary>
        /// エラーメッセージボックスを表示します
        /// </summary>
        private void ErrMsgBox(string str)
        {
            MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        /// <summary>
        /// 番号接続で再接続ボタンが押された時の処理
        /// </summary>
        private void btnReconnect_Click(object sender, EventArgs e)
        {
            int nNumber;

            // 番号入力をチェック
            if (!int.TryParse(textNumber.Text, out nNumber))
            {
                ErrMsgBox("装置番号に数値を入力してください。");
                return;
            }
            if (nNumber < 0 || nNumber > 65535)
            {
                ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
                return;
            }

            // デバイスへの接続
            TWB.Open(out m_hDev, null, nNumber, TWB.OPEN_OPT.DO_NOT_RESET);
            if (m_hDev == IntPtr.Zero)
            {
                ErrMsgBox("デバイスに接続できません。");
                return;
            }

            // デバイスへ接続できた
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// アドレス/USBシリアルによる再接続ボタンが押された時の処理
        /// </summary>
        private void btnAddressReconnect_Click(object sender, EventArgs e)
        {
            // アドレス/USBシリアルでデバイスへ再接続
            TWB.OpenByAddress(out m_hDev, textAddress.Text, TWB.OPEN_OPT.DO_NOT_RESET);
            if (m_hDev == IntPtr.Zero)
            {
                ErrMsgBox("デバイスに接続できません。");
                return;
            }

            // デバイスへ接続できた
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// 終了ボタンが押された時の処理
        /// </summary>
        private void btnEnd_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }
    }
}
