/*
 * Dialog for editing serial settings held in three public fields. When it is shown, it copies
 * Baud, Mode and NewlineCode into the baud list and radio buttons. On OK, it rebuilds the fields
 * from the controls and closes with an OK result. Cancel only sets the result, so a caller reading
 * the fields after Cancel sees the values it set itself.
 */
using System;
using static Galvivik.IO.TWB;

namespace SerialSampleCS
{
    public partial class OptionDialog {
        /// <summary>
        /// 0 means CR and 1 means CR+LF; when the dialog is shown, any nonzero value selects CR+LF.
        /// </summary>
        public int NewlineCode;
        public SCI_BAUD Baud;
        /// <summary>
        /// Built by OR-ing SCI_MODE flags for parity, 7-bit length and two stop bits onto the DATA8
        /// base value.
        /// </summary>
        public SCI_MODE Mode;

        public OptionDialog()
        {
            InitializeComponent();
        }

        // 選択内容から通信設定を作成してダイアログを閉じる
        private void OKButton_Click(object sender, System.EventArgs e)
        {
            // The case indices follow the nine BaudCombo entries in order, so index 5 ("9600")
            // gives BAUD9600. With no selection (-1), no case matches and Baud keeps its previous
            // value.
            switch (this.BaudCombo.SelectedIndex) {
                case 0: this.Baud = SCI_BAUD.BAUD300;   break;
                case 1: this.Baud = SCI_BAUD.BAUD600;   break;
                case 2: this.Baud = SCI_BAUD.BAUD1200;  break;
                case 3: this.Baud = SCI_BAUD.BAUD2400;  break;
                case 4: this.Baud = SCI_BAUD.BAUD4800;  break;
                case 5: this.Baud = SCI_BAUD.BAUD9600;  break;
                case 6: this.Baud = SCI_BAUD.BAUD14400; break;
                case 7: this.Baud = SCI_BAUD.BAUD19200; break;
                case 8: this.Baud = SCI_BAUD.BAUD38400; break;
            }

            // Mode is reassigned from DATA8 on every OK, so flags from the value loaded at show
            // time never carry over into the result.
            this.Mode = SCI_MODE.DATA8;
            if (this.Parity_RadioButton_0.Checked)
            {
                // 偶数/奇数パリティ無し(何もしない)
            }
            else if (this.Parity_RadioButton_1.Checked)
            {
                // 偶数
                this.Mode |= SCI_MODE.EVEN;
            }
            else
            {
                // 奇数
                this.Mode |= SCI_MODE.ODD;
            }

            if (this.DataLength_RadioButton_0.Checked)
            {
                // データ長7ビット(データ長8ビットは何もしない)
                this.Mode |= SCI_MODE.DATA7;
            }
            else
            {
                // データ長8ビット(何もしない)
            }

            if (this.StopBit_RadioButton_0.Checked)
            {
                //ストップビット1ビット(何もしない)
            }
            else
            {
                //ストップビット2ビット(ストップビット1ビットは何もしない)
                this.Mode |= SCI_MODE.STOP2;
            }

            if (this.NewLine_RadioButton_0.Checked)
            {
                //CR
                this.NewlineCode = 0;
            }
            else
            {
                //CR+LF
                this.NewlineCode = 1;
            }

            // Setting DialogResult on a modally shown form closes it and returns OK to the caller.
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
        }

        // メソッド CancelBtn_Click() 引数の sender が指しているコントロールが押されたときに呼ばれる
        private void CancelBtn_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
        }

        // 画面表示後にコントロールにデータをセットする
        private void OptionDialog_Shown(object sender, System.EventArgs e)
        {
            // A Baud outside the nine listed values matches no case, so the list stays unselected
            // and a later OK leaves Baud unchanged.
            switch (this.Baud) {
                case SCI_BAUD.BAUD300:   this.BaudCombo.SelectedIndex = 0; break;
                case SCI_BAUD.BAUD600:   this.BaudCombo.SelectedIndex = 1; break;
                case SCI_BAUD.BAUD1200:  this.BaudCombo.SelectedIndex = 2; break;
                case SCI_BAUD.BAUD2400:  this.BaudCombo.SelectedIndex = 3; break;
                case SCI_BAUD.BAUD4800:  this.BaudCombo.SelectedIndex = 4; break;
                case SCI_BAUD.BAUD9600:  this.BaudCombo.SelectedIndex = 5; break;
                case SCI_BAUD.BAUD14400: this.BaudCombo.SelectedIndex = 6; break;
                case SCI_BAUD.BAUD19200: this.BaudCombo.SelectedIndex = 7; break;
                case SCI_BAUD.BAUD38400: this.BaudCombo.SelectedIndex = 8; break;
            }

            // Mode is masked with ODD and the result is compared with EVEN and with ODD; any other
            // result selects no parity.
            var mode = (this.Mode & SCI_MODE.ODD);
            if (mode == SCI_MODE.EVEN)
            {
                this.Parity_RadioButton_1.Checked = true;
            }
            else if (mode == SCI_MODE.ODD)
            {
                this.Parity_RadioButton_2.Checked = true;
            }
            else
            {
                this.Parity_RadioButton_0.Checked = true;
            }

            // Each remaining option is a single test on Mode, and the else branches make sure one
            // button in every group is checked.
            if((this.Mode & SCI_MODE.DATA7) != 0)
            {
                this.DataLength_RadioButton_0.Checked = true;
            }
            else
            {
                this.DataLength_RadioButton_1.Checked = true;
            }


            if ((this.Mode & SCI_MODE.STOP2) != 0)
            {
                this.StopBit_RadioButton_1.Checked = true;
            }
            else
            {
                this.StopBit_RadioButton_0.Checked = true;
            }


            if (this.NewlineCode == 0)
            {
                this.NewLine_RadioButton_0.Checked = true;
            }
            else
            {
                this.NewLine_RadioButton_1.Checked = true;
            }
        }
    }
}
