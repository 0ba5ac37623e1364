/*
 * Shows a window that opens a device through Galvivik.IO.TWB, either by device number or by
 * address, sets up SCI channel 0 with the mode and baud rate held in the option dialog, and then
 * exchanges text over it. The handle m_hDev is the shared state: IntPtr.Zero means disconnected,
 * the two connect handlers set it, and Disconnect_Click closes it and zeroes it again. Every other
 * handler checks it before doing anything. A timer polls the receive status on each tick, reads
 * the pending bytes, decodes them with code page 932 and appends them to the receive box, while
 * sending encodes the send box with the same code page. Button enabled states follow the handle,
 * and closing the form goes through Disconnect_Click.
 */
using System;
using Galvivik.IO;

namespace SerialSampleCS
{
    /// <summary>
    /// Form1 の概要の説明です。
    /// </summary>
    public class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Channel number passed to every SCISetMode, SCIReadStatus, SCIRead and SCIWrite call.
        /// </summary>
        private const int SCI_CH = 0;		//SCIのチャンネル番号

        /// <summary>
        /// Open device handle; IntPtr.Zero is the "not connected" marker tested by every handler.
        /// </summary>
        private nint m_hDev;					//デバイスのハンドル
        /// <summary>
        /// One dialog instance lives as long as the form, so Mode, Baud and NewlineCode persist
        /// between openings and are read at connect, receive and send time.
        /// </summary>
        private OptionDialog m_OptionDlg = new OptionDialog();		//OptionDlg

        #region Windows フォーム デザイナ生成のコード

        internal System.Windows.Forms.TextBox textRecv;
        internal System.Windows.Forms.TextBox textSend;
        internal System.Windows.Forms.Label Label7;
        internal System.Windows.Forms.Label Label6;
        internal System.Windows.Forms.Button btnSend;
        internal System.Windows.Forms.Button btnOption;
        internal System.Windows.Forms.GroupBox GroupBox3;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.TextBox textNumber;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Button Connect;
        internal System.Windows.Forms.Button Disconnect;
        internal System.Windows.Forms.GroupBox GroupBox2;
        internal System.Windows.Forms.TextBox textAddress;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Button AddressConnect;
        private System.Windows.Forms.Timer timer1;

        /// <summary>
        /// 必要なデザイナ変数です
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components owns timer1, so disposing it also stops the timer.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// デザイナ サポートに必要なメソッドです。このメソッドの内容を再度いじらないでください。
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.textRecv = new System.Windows.Forms.TextBox();
            this.textSend = new System.Windows.Forms.TextBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.btnSend = new System.Windows.Forms.Button();
            this.btnOption = new System.Windows.Forms.Button();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.textNumber = new System.Windows.Forms.TextBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.Connect = new System.Windows.Forms.Button();
            this.Disconnect = new System.Windows.Forms.Button();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.textAddress = new System.Windows.Forms.TextBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.AddressConnect = new System.Windows.Forms.Button();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            System.Windows.Forms.Button CloseBtn;
            CloseBtn = new System.Windows.Forms.Button();
            this.GroupBox3.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // CloseBtn
            // 
            CloseBtn.Location = new System.Drawing.Point(411, 12);
            CloseBtn.Name = "CloseBtn";
            CloseBtn.Size = new System.Drawing.Size(75, 23);
            CloseBtn.TabIndex = 264;
            CloseBtn.Text = "終了";
            CloseBtn.UseVisualStyleBackColor = true;
            CloseBtn.Click += new System.EventHandler(this.CloseBtn_Click);
            // 
            // textRecv
            // 
            this.textRecv.BackColor = System.Drawing.SystemColors.Window;
            this.textRecv.Location = new System.Drawing.Point(10, 261);
            this.textRecv.Multiline = true;
            this.textRecv.Name = "textRecv";
            this.textRecv.ReadOnly = true;
            this.textRecv.Size = new System.Drawing.Size(476, 106);
            this.textRecv.TabIndex = 262;
            // 
            // textSend
            // 
            this.textSend.Location = new System.Drawing.Point(12, 172);
            this.textSend.MaxLength = 255;
            this.textSend.Multiline = true;
            this.textSend.Name = "textSend";
            this.textSend.Size = new System.Drawing.Size(393, 56);
            this.textSend.TabIndex = 260;
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(10, 246);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(210, 12);
            this.Label7.TabIndex = 266;
            this.Label7.Text = "受信データ - 受信したテキストを表示します";
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(10, 157);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(380, 12);
            this.Label6.TabIndex = 265;
            this.Label6.Text = "送信データ - 文字を入力して送信ボタンを押すとシリアルポートから出力されます";
            // 
            // btnSend
            // 
            this.btnSend.Enabled = false;
            this.btnSend.Location = new System.Drawing.Point(413, 172);
            this.btnSend.Name = "btnSend";
            this.btnSend.Size = new System.Drawing.Size(75, 23);
            this.btnSend.TabIndex = 261;
            this.btnSend.Text = "送信";
            this.btnSend.UseVisualStyleBackColor = true;
            this.btnSend.Click += new System.EventHandler(this.btnSend_Click);
            // 
            // btnOption
            // 
            this.btnOption.Location = new System.Drawing.Point(411, 41);
            this.btnOption.Name = "btnOption";
            this.btnOption.Size = new System.Drawing.Size(75, 23);
            this.btnOption.TabIndex = 263;
            this.btnOption.Text = "設定";
            this.btnOption.UseVisualStyleBackColor = true;
            this.btnOption.Click += new System.EventHandler(this.btnOption_Click);
            // 
            // GroupBox3
            // 
            this.GroupBox3.Controls.Add(this.GroupBox1);
            this.GroupBox3.Controls.Add(this.Disconnect);
            this.GroupBox3.Controls.Add(this.GroupBox2);
            this.GroupBox3.Location = new System.Drawing.Point(12, 12);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(393, 131);
            this.GroupBox3.TabIndex = 259;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "装置への接続と切断";
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.textNumber);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Controls.Add(this.Connect);
            this.GroupBox1.Location = new System.Drawing.Point(6, 18);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(320, 50);
            this.GroupBox1.TabIndex = 3;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "装置番号を指定して接続";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(15, 25);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(53, 12);
            this.Label1.TabIndex = 1;
            this.Label1.Text = "装置番号";
            // 
            // textNumber
            // 
            this.textNumber.Location = new System.Drawing.Point(74, 22);
            this.textNumber.MaxLength = 5;
            this.textNumber.Name = "textNumber";
            this.textNumber.Size = new System.Drawing.Size(37, 19);
            this.textNumber.TabIndex = 0;
            this.textNumber.Text = "0";
            this.textNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(117, 25);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(133, 12);
            this.Label2.TabIndex = 1;
            this.Label2.Text = "(指定がない場合0とします)";
            // 
            // Connect
            // 
            this.Connect.Location = new System.Drawing.Point(256, 20);
            this.Connect.Name = "Connect";
            this.Connect.Size = new System.Drawing.Size(54, 23);
            this.Connect.TabIndex = 2;
            this.Connect.Text = "接続";
            this.Connect.UseVisualStyleBackColor = true;
            this.Connect.Click += new System.EventHandler(this.Connect_Click);
            // 
            // Disconnect
            // 
            this.Disconnect.Enabled = false;
            this.Disconnect.Location = new System.Drawing.Point(332, 90);
            this.Disconnect.Name = "Disconnect";
            this.Disconnect.Size = new System.Drawing.Size(54, 23);
            this.Disconnect.TabIndex = 2;
            this.Disconnect.Text = "切断";
            this.Disconnect.UseVisualStyleBackColor = true;
            this.Disconnect.Click += new System.EventHandler(this.Disconnect_Click);
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.textAddress);
            this.GroupBox2.Controls.Add(this.Label3);
            this.GroupBox2.Controls.Add(this.AddressConnect);
            this.GroupBox2.Location = new System.Drawing.Point(6, 74);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(320, 50);
            this.GroupBox2.TabIndex = 4;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "アドレスを指定して接続";
            // 
            // textAddress
            // 
            this.textAddress.Location = new System.Drawing.Point(74, 18);
            this.textAddress.MaxLength = 255;
            this.textAddress.Name = "textAddress";
            this.textAddress.Size = new System.Drawing.Size(176, 19);
            this.textAddress.TabIndex = 0;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(15, 21);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(41, 12);
            this.Label3.TabIndex = 1;
            this.Label3.Text = "アドレス";
            // 
            // AddressConnect
            // 
            this.AddressConnect.Location = new System.Drawing.Point(256, 16);
            this.AddressConnect.Name = "AddressConnect";
            this.AddressConnect.Size = new System.Drawing.Size(54, 23);
            this.AddressConnect.TabIndex = 2;
            this.AddressConnect.Text = "接続";
            this.AddressConnect.UseVisualStyleBackColor = true;
            this.AddressConnect.Click += new System.EventHandler(this.AddressConnect_Click);
            // 
            // timer1
            // 
            this.timer1.Enabled = true;
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(497, 378);
            this.Controls.Add(this.textRecv);
            this.Controls.Add(this.textSend);
            this.Controls.Add(this.Label7);
            this.Controls.Add(this.Label6);
            this.Controls.Add(this.btnSend);
            this.Controls.Add(this.btnOption);
            this.Controls.Add(CloseBtn);
            this.Controls.Add(this.GroupBox3);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.Text = "SerialSample";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form1_FormClosing);
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion

        //コンストラクタ
        public Form1()
        {
            InitializeComponent();

            // Starts in the disconnected state; timer1 is already enabled after
            // InitializeComponent, so its ticks return early until a connect succeeds.
            m_hDev = IntPtr.Zero;
        }

        //エラーメッセージボックス
        private void ErrMsgBox(string str)
        {
            System.Windows.Forms.MessageBox.Show(str, "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
        }

        private string GetErrMsg(Galvivik.IO.TWB.STATUS tw_status)
        {
            // Formats the status as an unsigned 8-digit uppercase hex value, e.g. status 0x1F
            // gives "0000001F".
            return $"エラーが発生しました。TW_STATUS = {((uint)tw_status):X8}(HEX)";
        }

        //フォームを閉じるボタンハンドラー
        private void CloseBtn_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        //Connecボタン（装置番号指定）
        private void Connect_Click(object sender, System.EventArgs e)
        {
            //すでに開かれているならreturn
            if (m_hDev != IntPtr.Zero)
                return;

            //指定された装置番号をintにパースし、変換できなければ警告
            if (!int.TryParse(this.textNumber.Text, out int number))
            {
                ErrMsgBox("装置番号に数値を入力してください。");
                return;
            }

            //もし装置番号が正当な値でなければ警告
            if (number < 0 || number > 65535)
            {
                // TryParse accepts "-1" and MaxLength 5 still allows "99999", so both cases are
                // rejected here before the number reaches Open.
                ErrMsgBox("装置番号は0-65535の範囲で入力してください。");
                return;
            }

            //装置番号(ないならば0)からデバイスを開く
            Galvivik.IO.TWB.Open(out m_hDev, null, number, Galvivik.IO.TWB.OPEN_OPT.WORK_AS_FIRST | Galvivik.IO.TWB.OPEN_OPT.IF_ANY);

            //もし装置が開かれていなければ警告
            if (m_hDev == IntPtr.Zero)
            {
                // Failure is detected by the out handle staying zero, not by a return status.
                ErrMsgBox("デバイスが見つかりませんでした。");
                return;
            }

            //SCIを動作させるための設定を行う
            var tw_status = Galvivik.IO.TWB.SCISetMode(m_hDev, SCI_CH, m_OptionDlg.Mode, m_OptionDlg.Baud);
            //エラーならエラーメッセージボックスを呼び出し、デバイスを閉じる
            if (tw_status != 0)
            {
                // Closes the just-opened handle first, so the form is already back in the
                // disconnected state when the error box appears.
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }

            // Only a fully configured connection enables Send and Disconnect and locks out both
            // connect paths.
            this.Connect.Enabled = false;
            this.AddressConnect.Enabled = false;
            this.Disconnect.Enabled = true;
            this.btnSend.Enabled = true;
        }

        //Connecボタン(アドレス指定)
        private void AddressConnect_Click(object sender, System.EventArgs e)
        {
            //すでに開かれているならreturn
            if (m_hDev != IntPtr.Zero)
                return;

            //指定したアドレスでデバイスを開く
            Galvivik.IO.TWB.OpenByAddress(out m_hDev, this.textAddress.Text, Galvivik.IO.TWB.OPEN_OPT.IF_ANY);

            //もし装置がつなげていなければ警告
            if (m_hDev == IntPtr.Zero)
            {
                // Same zero-handle check as the device-number path.
                ErrMsgBox("デバイスが見つかりませんでした。");
                return;
            }

            //SCIを動作させるための設定を行う
            var tw_status = Galvivik.IO.TWB.SCISetMode(m_hDev, SCI_CH, m_OptionDlg.Mode, m_OptionDlg.Baud);
            //エラーならエラーメッセージボックスを呼び出し、デバイスを閉じる
            if (tw_status != 0)
            {
                // Same rollback order as in Connect_Click: close first, then report.
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }

            this.Connect.Enabled = false;
            this.AddressConnect.Enabled = false;
            this.Disconnect.Enabled = true;
            this.btnSend.Enabled = true;
        }

        //Disconnectボタンハンドラー
        private void Disconnect_Click(object sender, System.EventArgs e)
        {
            //もしデバイスが開かれていないなら終了
            if (m_hDev == IntPtr.Zero) 
                return;

            //ハンドルを使ってデバイスを切断
            Galvivik.IO.TWB.Close(m_hDev);
            // Zeroing after Close makes repeated calls from errors, form closing or the button
            // harmless no-ops.
            m_hDev = IntPtr.Zero;

            this.Connect.Enabled = true;
            this.AddressConnect.Enabled = true;
            this.Disconnect.Enabled = false;
            this.btnSend.Enabled = false;
        }

        //フォームを閉じるときに自動で呼び出される
        private void Form1_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            //デバイスはDisconnectであらかじめ閉じておく
            Disconnect_Click(null, null);
        }

        //フォームが起動するときにデフォルト値をセットする
        private void Form1_Load(object sender, System.EventArgs e)
        {
            //デフォルト通信速度:9600baud
            m_OptionDlg.Baud = Galvivik.IO.TWB.SCI_BAUD.BAUD9600;

            //デフォルトモード:8bit/Non/1bit
            m_OptionDlg.Mode = Galvivik.IO.TWB.SCI_MODE.DATA8;

            //デフォルト改行コード
            m_OptionDlg.NewlineCode = 1;
        }

        //設定画面を開くハンドラ
        private void btnOption_Click(object sender, System.EventArgs e)
        {
            //もし設定画面で完了が選択されたら設定を開く
            if (m_OptionDlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                //デバイスに対して設定を開く
                Galvivik.IO.TWB.SCISetMode(m_hDev, SCI_CH, m_OptionDlg.Mode, m_OptionDlg.Baud);
            }
        }

        //定期的に受け取ったデータを表示するテキストに追加
        private void timer1_Tick(object sender, System.EventArgs e)
        {
            // rx_status receives the number of pending bytes, which is used as the read length
            // below.
            int rx_status;	//受信バッファのステータス
            int rx_count;	//受信データのカウント
            // 129-byte buffer; the read length is Math.Min(rx_status, 129), so 300 pending bytes
            // are read as 129 now and the rest on later ticks.
            var ArrayRecv = new byte[128 + 1];	//受信バッファ
            string strRecv = null;	//受信文字列格納用の変数

            //もし装置が接続されていないならタイマー処理終了
            if (m_hDev == IntPtr.Zero)
                return;

            // The first out value is discarded; only the receive status matters here.
            var tw_status = Galvivik.IO.TWB.SCIReadStatus(m_hDev, SCI_CH, out byte _, out rx_status);
            if (tw_status != 0)
            {
                // Any status error ends the connection so later ticks stop polling a failing
                // device.
                Disconnect_Click(null, null);
                ErrMsgBox(GetErrMsg(tw_status));
                return;
            }

            //もし受信データがあるなら受信
            if (rx_status != 0)
            {
                //受信を行う
                tw_status = Galvivik.IO.TWB.SCIRead(m_hDev, SCI_CH, ArrayRecv, Math.Min(rx_status, ArrayRecv.Length), out rx_count);
                if (tw_status != 0)
                {
                    Disconnect_Click(null, null);
                    ErrMsgBox(GetErrMsg(tw_status));
                    return;
                }

                //SJIS変換用は932
                strRecv = System.Text.Encoding.GetEncoding(932).GetString(ArrayRecv, 0, rx_count);
            }
            else
            {
                // Nothing pending, so nothing is appended.
                return;	//何も受け取っていなかったら終了
            }

            //NewlineCodeが0のときは\rを\r\nに置換=>改行
            if (m_OptionDlg.NewlineCode == 0)
            {
                // In mode 0 the peer uses a lone CR as newline, which TextBox would not break on,
                // e.g. "A\rB" becomes "A\r\nB".
                strRecv = strRecv.Replace("\r", "\r\n");
            }

            // AppendText adds at the end and scrolls, keeping earlier received text.
            this.textRecv.AppendText(strRecv);
        }

        //送信ボタンハンドラー
        private void btnSend_Click(object sender, System.EventArgs e)
        {
            if (m_hDev == IntPtr.Zero)
                return;

            //NewlineCodeが0のときは\r\nを\rに置換=>改行
            if (m_OptionDlg.NewlineCode == 0)
            {
                // TextBox Enter inserts "\r\n", so in mode 0 each line ending is reduced to a
                // single CR before encoding.
                this.textSend.Text = this.textSend.Text.Replace("\r\n", "\r");
            }

            // Code page 932 may use two bytes per character, so ArraySend.Length is the byte count
            // passed to SCIWrite, not the character count.
            var ArraySend = System.Text.Encoding.GetEncoding(932).GetBytes(this.textSend.Text);
            Galvivik.IO.TWB.SCIWrite(m_hDev, SCI_CH, ArraySend, ArraySend.Length);

            //送信窓を初期化してフォーカスを当てる
            this.textSend.Text = "";
            // Clears and refocuses so the next message can be typed immediately.
            this.textSend.Focus();
        }
    }
}
