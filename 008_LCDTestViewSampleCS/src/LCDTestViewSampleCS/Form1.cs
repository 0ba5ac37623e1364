/*
 * Runs a WinForms front end for a device reached through the TWB API; m_hDev is the one handle
 * shared by every handler, and IntPtr.Zero means no device is open. Connecting downloads
 * LcdTestView.atf, runs user command 1 and checks the 2-byte reply before UpdateControls enables
 * the device buttons. The Reference button turns a 128×64 monochrome bitmap into the 1024-byte
 * m_bImageData buffer, which Test View sends with user command 2. Write and Erase close the normal
 * handle, take a flash-mode handle from the FlashMode dialog, run one flash operation and close
 * that handle again, so the user must reconnect afterwards.
 */
using Galvivik.IO;
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Imaging;

namespace LCDTestViewSampleCS
{
    /// <summary>
    /// LCDTestViewを使用するサンプルプログラムのメインフォームです。  
    /// このサンプルプログラムは、LCDTestViewを操作するプログラムです。  
    /// 画像データ(1024バイト)のファイルをデバイスに転送/表示と、デバイスのフラッシュ消去/書込みを行うことが出来ます。  
    /// 
    /// 指定された位置のフラッシュメモリを消去することができます。  
    /// また、ユーザ画像 1枚1024バイトの書込みをすることができます。  
    /// EB1～3までのブロックが選択できます。  
    /// </summary>
    public partial class Form1 : Form
    {
        /// <summary>
        /// Open device handle, or IntPtr.Zero when none; every connect handler returns early while
        /// it is non-zero, and Disconnect_Click is the only place that closes it.
        /// </summary>
        private IntPtr m_hDev;
        /// <summary>
        /// One screen of image data, 128×64 pixels at one bit each (8192 / 8 = 1024 bytes); filled
        /// by btnReference_Click and sent unchanged by both the test view and the flash write.
        /// </summary>
        private byte[] m_bImageData = new byte[1024];

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public Form1()
        {
            InitializeComponent();

            m_hDev = IntPtr.Zero;

            // Setting comboEB.SelectedIndex below fires comboEB_SelectedIndexChanged while
            // comboArea is still empty; that handler then stores and restores index -1, and
            // comboArea is rebuilt and set to 0 right after.
            comboEB.Items.Clear();
            for (int i = 1; i <= 3; i++)
            {
                comboEB.Items.Add(string.Format("EB{0}", i));
            }
            comboEB.SelectedIndex = 0;

            comboArea.Items.Clear();
            // Four areas per block, matching the 1024-byte area offset that btnWrite_Click
            // multiplies by the area index.
            for (int i = 1; i <= 4; i++)
            {
                comboArea.Items.Add(string.Format("EB1 - {0}", i));
            }
            comboArea.SelectedIndex = 0;
        }

        /// <summary>
        /// エラーメッセージボックスを表示します
        /// </summary>
        /// <param name="str">エラーメッセージの文字列</param>
        private void ErrMsgBox(string str)
        {
            MessageBox.Show(str, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        /// <summary>
        /// TW_STATUSデータをエラーメッセージ表示用の書式に変換します
        /// </summary>
        /// <param name="tw_status">TW_STATUSデータ</param>
        /// <returns>エラーメッセージ表示用の文字列</returns>
        private string GetErrMsg(TWB.STATUS tw_status)
        {
            // Prints the status as eight uppercase hex digits, e.g. a status of 0x12 gives
            // "TW_STATUS=00000012(HEX)".
            return string.Format("TW_STATUS={0,0:X8}(HEX)", (uint)tw_status);
        }

        private void btnEnd_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// [装置番号]欄に指定された番号で、装置への接続を行います。
        /// </summary>
        private void Connect_Click(object sender, System.EventArgs e)
        {
            int nNumber = 0;
            // A 256-character buffer that SearchPath below is given as its output, with the same
            // length of 256 passed as the buffer size.
            string szFilePath = new String('\0', 256);
            TWB.STATUS tw_status;
            UInt16 tw_prot = 0;

            // 既にデバイスが開いている場合は処理無し
            if (m_hDev != IntPtr.Zero) return;

            // 指定した装置番号を数値に変換する
            if (!int.TryParse(textNumber.Text, out nNumber))
            {
                ErrMsgBox("装置番号に数値を入力してください。");
                return ;
            }

            // 装置番号の指定がある場合は、その範囲もチェックする
            if (nNumber < 0 || nNumber > 65535)
            {
                ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
                return;
            }

            // 指定されたデバイスを見つける
            TWB.Open(out m_hDev, null, nNumber, TWB.OPEN_OPT.IF_ANY | TWB.OPEN_OPT.LIST_UPDATE);
            // The handle, not a returned status, decides success here, so a failed Open must leave
            // m_hDev at IntPtr.Zero for the guards elsewhere to work.
            if (m_hDev == IntPtr.Zero)
            {
                ErrMsgBox("デバイスが見つかりませんでした。");
                return;
            }

            // ATFファイルのパスを検索する
            if (System.EnterpriseServices.Internal.GenerateMetadata.SearchPath(null, "LcdTestView.atf", null, 256, szFilePath, null) == 0)
            {
                // Closes the handle just opened so m_hDev goes back to zero and the form returns
                // to the disconnected state.
                Disconnect_Click(null, null);
                ErrMsgBox("ATFファイルが見つかりませんでした。");
                return;
            }

            // Each step throws on a non-OK status so that one catch closes the device and shows a
            // single message; the order is download, command 1, then reading its reply, since the
            // reply exists only after the command runs.
            try
            {
                // ATFをデバイスへダウンロードする
                tw_status = TWB.ATFDownload(m_hDev, szFilePath);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // ユーザーコマンド:1を実行
                tw_status = TWB.ATFUserCommand(m_hDev, 1, 0, 0);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // ユーザーコマンドの応答(転送プロトコル)を受信
                tw_status = TWB.Read(m_hDev, out tw_prot, 2);
                // The 2-byte reply is the command's own result; a non-zero value is ORed into
                // TW_USER_ERR so it shows in the same hex format, e.g. reply 3 appears as
                // TW_USER_ERR with 3 in its low bits.
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // 転送プロトコルが0(成功)ではない場合はエラー
                if (tw_prot != 0)
                    throw new ApplicationException(this.GetErrMsg(TWB.STATUS.TW_USER_ERR | (TWB.STATUS)tw_prot));

                // ファイル名を消す
                txtFileName.Text = "";
                // Runs only after every step succeeded, so the device buttons are enabled only for
                // a handle that passed the whole handshake.
                this.UpdateControls();
            }
            catch (Exception ex)
            {
                Disconnect_Click(null, null);
                ErrMsgBox(string.Format("ATFファイルのダウンロードに失敗しました。{0}", ex.Message));
            }
        }

        /// <summary>
        /// [アドレス]欄に指定されたアドレス・USBシリアルで装置への接続を行います。
        /// </summary>
        private void AddressConnect_Click(object sender, System.EventArgs e)
        {
            string szFilePath = new String('\0', 256);
            TWB.STATUS tw_status;
            UInt16 tw_prot = 0;

            // 既にデバイスが開いている場合は処理無し
            if (m_hDev != IntPtr.Zero) return;

            // 指定の文字列に従ってデバイスを開く
            TWB.OpenByAddress(out m_hDev, textAddress.Text, TWB.OPEN_OPT.IF_ANY);
            if (m_hDev == IntPtr.Zero)
            {
                ErrMsgBox("デバイスが見つかりませんでした。");
                return;
            }

            // ATFファイルのパスを検索する
            if (System.EnterpriseServices.Internal.GenerateMetadata.SearchPath(null, "LcdTestView.atf", null, 256, szFilePath, null) == 0)
            {
                Disconnect_Click(null, null);
                ErrMsgBox("ATFファイルが見つかりませんでした。");
                return;
            }

            try
            {
                // ATFをデバイスへダウンロードする
                tw_status = TWB.ATFDownload(m_hDev, szFilePath);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // ユーザーコマンド:1を実行
                tw_status = TWB.ATFUserCommand(m_hDev, 1, 0, 0);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // ユーザーコマンドの応答(転送プロトコル)を受信
                tw_status = TWB.Read(m_hDev, out tw_prot, 2);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // 転送プロトコルが0(成功)ではない場合はエラー
                if (tw_prot != 0)
                    throw new ApplicationException(this.GetErrMsg(TWB.STATUS.TW_USER_ERR | (TWB.STATUS)tw_prot));

                // ファイル名を消す
                txtFileName.Text = "";
                this.UpdateControls();
            }
            catch (Exception ex)
            {
                Disconnect_Click(null, null);
                ErrMsgBox(string.Format("ATFファイルのダウンロードに失敗しました。{0}", ex.Message));
            }
        }

        /// <summary>
        /// Returns at once when nothing is open, so the other handlers call it with null arguments
        /// as a cleanup step without checking first.
        /// </summary>
        private void Disconnect_Click(object sender, System.EventArgs e)
        {
            if (m_hDev == IntPtr.Zero) return;
            TWB.Close(m_hDev);
            m_hDev = IntPtr.Zero;
            this.UpdateControls();
        }

        private void Form1_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Closes any open handle, normal or flash mode, before the form goes away.
            this.Disconnect_Click(null, null);
        }

        /// <summary>
        /// [参照]ボタンを押した時のウインドウを表示し、
        /// ファイルが読み込まれた場合はテキストボックスへファイル名を設定します。
        /// bmpファイルを選択した場合は、画像サイズをチェックし、1024バイトに変換します。
        /// </summary>
        private void btnReference_Click(object sender, System.EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            dlg.Filter = "ビットマップファイル (*.bmp)|*.bmp";
            if (dlg.ShowDialog() == DialogResult.Cancel) return;

            txtFileName.Text = "";

            Bitmap bmp;
            try
            {
                bmp = new Bitmap(dlg.FileName);
            }
            catch (Exception)
            {
                MessageBox.Show("ビットマップファイルを開けませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            // Only this exact size gives the 1024 bytes that the conversion loops and the device
            // commands assume.
            if (!(bmp.Width == 128 && bmp.Height == 64))
            {
                MessageBox.Show("選択されたビットマップファイルの画像サイズは128×64ドットではありません。");
                bmp.Dispose();
                return;
            }
            if (bmp.PixelFormat != PixelFormat.Format1bppIndexed)
            {
                MessageBox.Show("選択されたビットマップファイルはモノクロではありません。");
                bmp.Dispose();
                return;
            }
            txtFileName.Text = dlg.FileName;
            txtFileName.Select(txtFileName.Text.Length, 0);

            // イメージデータを白でクリア
            for (int i = 0; i < 1024; i++)
            {
                m_bImageData[i] = 0xFF;
            }

            // ビットマップファイルをm_bImageDataへ変換します
            BitmapData bmpData = bmp.LockBits(new Rectangle(0, 0, bmp.Width, bmp.Height),
                                                ImageLockMode.ReadOnly,
                                                PixelFormat.Format1bppIndexed);
            // 128 × 64 >> 3 = 1024; a 128-pixel 1bpp row takes 16 bytes, so the locked rows are
            // read here as 64 rows of 16 bytes, row after row.
            int nSize = bmp.Width * bmp.Height >> 3;
            byte[] bBuf = new byte[nSize];
            Marshal.Copy(bmpData.Scan0, bBuf, 0, nSize);
            bmp.UnlockBits(bmpData);

            // Regroups the image from rows into 8 pages of 8 rows: each output byte is one column
            // of one page, bit iCntV being row iCntV of that page. Source index = page×128 +
            // column/8 + row×16, bit 7 − column%8. Example: page 2, column 10, row 3 reads byte
            // 256 + 1 + 48 = 305, bit 5, and sets bit 3 of output byte 2×128 + 10 = 266.
            int iPageH = 0;
            for (int iCntH = 0; iCntH < bmp.Height >> 3; iCntH++)
            {
                int iPageW = 0;
                for (int iCntW = 0; iCntW < bmp.Width; iCntW++)
                {
                    byte bTemp = 0x00;
                    byte bByte;
                    for (int iCntV = 0; iCntV < 8; iCntV++)
                    {
                        bByte = bBuf[iPageH + iPageW + iCntV * 16];
                        int nPos = 7 - (iCntW & 7);
                        // An output bit is set when the source pixel's palette index is 0 and left
                        // clear when it is 1.
                        if (((bByte >> nPos) & 0x01) != 0x01)
                        {
                            bTemp += (byte)(1 << iCntV);
                        }
                    }
                    m_bImageData[iCntH * 128 + iCntW] = bTemp;

                    // Equals (next iCntW) >> 3, so iPageW is the byte holding the next column,
                    // moving on every eighth column.
                    iPageW = (iCntW + 1) >> 3;
                }
                iPageH += 128;
            }
            // Clears bit 7 of the last four bytes, indexes 1020 to 1023, which is row 63 of
            // columns 124 to 127.
            for (int i = 4; i > 0; i--)
            {
                m_bImageData[nSize - i] &= 0x7F;
            }
            bmp.Dispose();
        }

        /// <summary>
        /// [テスト表示]ボタンを押した時の処理。
        /// 非編集モード時に、デバイスの表示エリアへ1024バイトの画像データを送ります
        /// </summary>
        private void btnTestView_Click(object sender, System.EventArgs e)
        {
            TWB.STATUS tw_status;
            UInt16 tw_prot = 0;

            // With no file chosen, the reference dialog is opened first; a cancel or a rejected
            // bitmap leaves the name empty and nothing is sent.
            if (txtFileName.Text.Length == 0)
            {
                this.btnReference_Click(null, null);
                if (txtFileName.Text.Length == 0) return;
            }

            try
            {
                // ユーザーコマンド:データ転送
                tw_status = TWB.ATFUserCommand(m_hDev, 2, 0, 0, m_bImageData, 1024);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // ユーザーコマンドの応答(転送プロトコル)を受信
                tw_status = TWB.Read(m_hDev, out tw_prot, 2);
                if (tw_status != TWB.STATUS.TW_OK)
                    throw new ApplicationException(this.GetErrMsg(tw_status));

                // 転送プロトコルが0(成功)ではない場合はエラー
                if (tw_prot != 0)
                    throw new ApplicationException(this.GetErrMsg(TWB.STATUS.TW_USER_ERR | (TWB.STATUS)tw_prot));
            }
            catch (Exception ex)
            {
                // Any failure closes the device, so the user must reconnect before trying again.
                Disconnect_Click(null, null);
                ErrMsgBox(string.Format("画像データの転送に失敗しました。{0}", ex.Message));
            }
        }

        /// <summary>
        /// [書込み]ボタンを押した時の処理。参照ボタンで選んだ画像データファイルをデバイスへ書き込みます。
        /// フラッシュ書き換えモードが必要のため、処理を開始する前に表示されるダイアログは、キャンセルしないように促します。
        /// </summary>
        private void btnWrite_Click(object sender, System.EventArgs e)
        {
            TWB.STATUS tw_status;
            FlashMode dlg = new FlashMode();

            // デバイスが開いていない場合は処理無し
            if (m_hDev == IntPtr.Zero) return;

            // Falls back to btnTestView_Click, which asks for a file and also sends it to the
            // device for display before the flash write goes ahead.
            if (txtFileName.Text.Length == 0)
            {
                this.btnTestView_Click(null, null);
                if (txtFileName.Text.Length == 0) return;
            }

            // デバイスを閉じる
            Disconnect_Click(null, null);

            // フラッシュ書き換えモード用のデバイスを開く
            MessageBox.Show("デバイスをフラッシュ書換えモードで起動してください。", "LCDTestViewSample",
                            MessageBoxButtons.OK, MessageBoxIcon.Information);
            // A cancel here returns with m_hDev already zero and the controls already in the
            // disconnected state.
            if (dlg.ShowDialog() == DialogResult.Cancel) return;
            m_hDev = dlg.m_hDev;

            // The block number (1 to 3) goes to bits 12 and up, and each area adds 1024 bytes, so
            // four areas fill one 0x1000 block. Example: EB2, third area gives (2 << 12) + 2 ×
            // 1024 = 10240 (0x2800).
            int nEB = (comboEB.SelectedIndex + 1);
            int nArea = comboArea.SelectedIndex * (128 * 64 / 8);
            uint nAddr = (uint)((nEB << 12) + nArea);

            tw_status = TWB.FlashWrite(m_hDev, nAddr, m_bImageData, 1024);
            if (tw_status != TWB.STATUS.TW_OK)
                MessageBox.Show(string.Format("書き込みに失敗しました。{0}", this.GetErrMsg(tw_status)), "LCDTestViewSample", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            else
                MessageBox.Show("正常に終了しました。", "LCDTestViewSample", MessageBoxButtons.OK, MessageBoxIcon.Information);

            // Closes the flash-mode handle whether or not the write succeeded.
            Disconnect_Click(null, null);
        }

        /// <summary>
        /// [消去]ボタンを押した時の処理。選択されたフラッシュメモリブロックのデータを消去します。
        /// フラッシュ書き換えモードが必要のため、処理を開始する前に表示されるダイアログは、キャンセルしないように促します。
        /// </summary>
        private void btnErase_Click(object sender, System.EventArgs e)
        {
            TWB.STATUS tw_status;
            FlashMode dlg = new FlashMode();

            // デバイスが開いていない場合は処理無し
            if (m_hDev == IntPtr.Zero) return;

            // Erase works on the whole block chosen in comboEB; the area selection is not used
            // here.
            int nEB = comboEB.SelectedIndex + 1;
            if (MessageBox.Show(string.Format("EB{0:D} を消去します。よろしいですか？", nEB), "LCDTestViewSample",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                return;

            // デバイスを閉じる
            Disconnect_Click(null, null);

            // フラッシュ書き換えモード用のデバイスを開く
            MessageBox.Show("デバイスをフラッシュ書換えモードで起動してください。", "LCDTestViewSample",
                            MessageBoxButtons.OK, MessageBoxIcon.Information);
            if (dlg.ShowDialog() == DialogResult.Cancel) return;
            m_hDev = dlg.m_hDev;

            // The same 1-based block number shown in the confirmation prompt is passed to the
            // erase.
            tw_status = TWB.FlashEraseBlk(m_hDev, nEB);
            if (tw_status != TWB.STATUS.TW_OK)
                MessageBox.Show(string.Format("消去に失敗しました。{0}", this.GetErrMsg(tw_status)), "LCDTestViewSample", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            else
                MessageBox.Show("正常に終了しました。", "LCDTestViewSample", MessageBoxButtons.OK, MessageBoxIcon.Information);

            // Closes the flash-mode handle whether or not the erase succeeded.
            Disconnect_Click(null, null);
        }


        /// <summary>
        /// Rebuilds the four area labels so they name the newly chosen block, keeping the same area
        /// position.
        /// </summary>
        private void comboEB_SelectedIndexChanged(object sender, EventArgs e)
        {
            int nEB = comboEB.SelectedIndex + 1;
            // Saved first because clearing the items resets the selection to -1; it is restored
            // after the four new items are added.
            int nArea = comboArea.SelectedIndex;
            comboArea.Items.Clear();
            for (int i = 1; i <= 4; i++)
            {
                comboArea.Items.Add(string.Format("EB{0} - {1}", nEB, i));
            }
            comboArea.SelectedIndex = nArea;
        }

        /// <summary>
        /// コントロールの更新
        /// </summary>
        private void UpdateControls()
        {
            // Two fixed states keyed only on m_hDev: connect buttons while closed, disconnect and
            // device-action buttons while open.
            if (m_hDev == IntPtr.Zero)
            {
                btnConnect.Enabled = true;
                btnAddressConnect.Enabled = true;
                btnDisconnect.Enabled = false;
                btnReference.Enabled = false;
                btnTestView.Enabled = false;
                btnWrite.Enabled = false;
                btnErase.Enabled = false;
            }
            else
            {
                btnConnect.Enabled = false;
                btnAddressConnect.Enabled = false;
                btnDisconnect.Enabled = true;
                btnReference.Enabled = true;
                btnTestView.Enabled = true;
                btnWrite.Enabled = true;
                btnErase.Enabled = true;
            }
        }
    }
}
