/*
 * Tests the LCD test view form against a board. Connecting downloads the program file and sends a
 * first user command, and a chosen 128×64 monochrome bitmap is sent as 1024 bytes in page order.
 * Flash writes and erases go through a flash-mode reconnect dialog. Monochrome builds the test
 * images byte by byte, and Reconnect answers that dialog with the board's number.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using LCDTestViewSampleCS;
using Xunit;

namespace SamplesCS.Tests
{
	public class LCDTestViewSampleCSTests
	{
		private const string FlashModePrompt = "デバイスをフラッシュ書換えモードで起動してください。";
		private const string Done = "正常に終了しました。";

		[DllImport("TWB.dll")]
		private static extern uint TWB_ATFUserCommand(IntPtr hDev, ushort command, uint param1, uint param2, byte[] data, int n);

		/// <summary>A 1-bit BMP, white but for one black pixel at (10, 19), or of another size.</summary>
		internal static string Monochrome(Board board, int width = 128, int height = 64)
		{
			// Each BMP row is padded to a multiple of 4 bytes: width 128 gives (128 + 31) / 32 * 4
			// = 16 bytes, and width 64 gives 8.
			int stride = (width + 31) / 32 * 4;
			// The 62 header bytes are the 14-byte file header, the 40-byte info header and a
			// two-entry palette of 4 bytes each.
			var bmp = new byte[62 + stride * height];
			bmp[0] = (byte)'B';
			bmp[1] = (byte)'M';
			BitConverter.GetBytes(bmp.Length).CopyTo(bmp, 2);
			BitConverter.GetBytes(62).CopyTo(bmp, 10);
			BitConverter.GetBytes(40).CopyTo(bmp, 14);
			BitConverter.GetBytes(width).CopyTo(bmp, 18);
			BitConverter.GetBytes(height).CopyTo(bmp, 22);
			bmp[26] = 1;
			bmp[28] = 1;
			bmp[58] = bmp[59] = bmp[60] = 0xFF;     // palette: 0 black, 1 white
			for (int i = 62; i < bmp.Length; i++) bmp[i] = 0xFF;
			// Row 19 from the top sits at row height - 1 - 19, which is 44 for height 64. Byte 1
			// of that row holds pixels 8 to 15, and 0xDF clears bit 5, the bit for pixel 10,
			// making it black.
			bmp[62 + (height - 1 - 19) * stride + 1] = 0xDF;  // rows are stored bottom-up
			string path = Path.Combine(board.Dir, $"image{width}x{height}.bmp");
			File.WriteAllBytes(path, bmp);
			return path;
		}

		/// <summary>
		/// Handler for the flash-mode dialog: it checks the dialog type, enters the board's number
		/// and clicks reconnect.
		/// </summary>
		private static Action<Form> Reconnect(Board board) => dialog => {
			Assert.IsType<FlashMode>(dialog);
			Ui.Type(dialog, "textNumber", board.Number.ToString());
			Ui.Get<Button>(dialog, "btnReconnect").PerformClick();
		};

		[Fact]
		public void ConnectDownloadsTheProgramAndTestDisplaySendsTheImageInPageOrder()
		{
			using (var board = new Board())
			using (var form = Ui.Connect(new Form1(), board)) {
				Assert.EndsWith("LcdTestView.atf -> 0", board.Calls("TWB_ATFDownload").Single());
				Assert.True(Ui.Get<Button>(form, "btnWrite").Enabled);
				Assert.Contains("command=1 ", board.Calls("TWB_ATFUserCommand").Single());
				string image = Monochrome(board);
				Assert.Empty(Ui.Run(() => Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(image)));
				Assert.Equal(image, Ui.Text(form, "txtFileName"));
				Assert.Empty(Ui.Run(() => Ui.Call(form, "btnTestView_Click")));
				var expected = new byte[1024];
				// The expected data has 128 bytes per page and one bit per row. Pixel (10, 19)
				// lies in page 19 / 8 = 2, column 10, bit 19 % 8 = 3, which is 0x08; every white
				// pixel stays 0.
				expected[2 * 128 + 10] = 0x08;
				Assert.EndsWith("command=2 param1=0 param2=0 n=1024 data=" + BitConverter.ToString(expected).Replace('-', ' ') + " -> 0", board.Calls("TWB_ATFUserCommand").Last());

				// The board's program answers a one-byte image with status 1, which is the next reply
				// the form reads: it reports the error and disconnects.
				TWB_ATFUserCommand(Ui.Get<IntPtr>(form, "m_hDev"), 2, 0, 0, new byte[1], 1);
				Assert.Equal(new[] { "画像データの転送に失敗しました。TW_STATUS=FFFFFF01(HEX)" }, Ui.Run(() => Ui.Call(form, "btnTestView_Click")));
				Assert.False(Ui.Get<Button>(form, "btnTestView").Enabled);
				Ui.Call(form, "btnEnd_Click");
				Assert.Single(board.Calls("TWB_Close"));
			}
		}

		[Fact]
		public void WithoutTheProgramFileOrABoardTheFormStaysDisconnected()
		{
			// The program file is looked for beside the test binaries; it is moved away and put
			// back in finally so later tests still find it.
			string atf = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LcdTestView.atf");
			using (var board = new Board())
			using (var form = Ui.Open(new Form1())) {
				// With the address box empty, the attempt reports that no device was found.
				Assert.Equal(new[] { "デバイスが見つかりませんでした。" }, Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				File.Move(atf, atf + ".away");
				try {
					Ui.Type(form, "textAddress", "10.0.0.1");
					Assert.Equal(new[] { "ATFファイルが見つかりませんでした。" }, Ui.Run(() => Ui.Call(form, "AddressConnect_Click")));
				} finally {
					File.Move(atf + ".away", atf);
				}
				Assert.Single(board.Calls("TWB_Close"));
				Assert.Empty(board.Calls("TWB_ATFDownload"));
				Assert.True(Ui.Get<Button>(form, "btnAddressConnect").Enabled);
			}
		}

		[Fact]
		public void BitmapOfAnotherSizeOrInColourIsRefused()
		{
			using (var board = new Board())
			using (var form = Ui.Connect(new Form1(), board)) {
				// A 64×64 image fails the size check and a 24-bit 128×64 image fails the
				// monochrome check; neither is kept in the file name box.
				Assert.Equal(new[] { "選択されたビットマップファイルの画像サイズは128×64ドットではありません。" },
					Ui.Run(() => Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(Monochrome(board, 64, 64))));
				string colour = Path.Combine(board.Dir, "colour.bmp");
				using (var bitmap = new Bitmap(128, 64, PixelFormat.Format24bppRgb))
					bitmap.Save(colour, ImageFormat.Bmp);
				Assert.Equal(new[] { "選択されたビットマップファイルはモノクロではありません。" },
					Ui.Run(() => Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(colour)));
				Assert.Equal("", Ui.Text(form, "txtFileName"));
			}
		}

		[Fact]
		public void ReconnectDialogChecksTheNumberAndHandsBackItsHandle()
		{
			using (var board = new Board())
			using (var dialog = new FlashMode()) {
				Ui.Type(dialog, "textNumber", "x");
				Assert.Equal(new[] { "装置番号に数値を入力してください。" }, Ui.Run(() => Ui.Call(dialog, "btnReconnect_Click")));
				Ui.Type(dialog, "textNumber", "70000");
				Assert.Equal(new[] { "装置番号は0-65535の範囲で入力してください。" }, Ui.Run(() => Ui.Call(dialog, "btnReconnect_Click")));
				Assert.Equal(IntPtr.Zero, dialog.m_hDev);
				Ui.Type(dialog, "textNumber", board.Number.ToString());
				Ui.Call(dialog, "btnReconnect_Click");
				Assert.Equal(DialogResult.OK, dialog.DialogResult);
				Assert.NotEqual(IntPtr.Zero, dialog.m_hDev);
				Assert.Contains("opt=0x00000400", board.Calls("TWB_OpenA").Single());
			}
		}

		[Fact]
		public void WriteNeedsAnErasedPlaceAndEraseMakesItWritableAgain()
		{
			using (var board = new Board()) {
				string image = Monochrome(board);
				var form = Ui.Connect(new Form1(), board);
				Ui.Run(() => Ui.Call(form, "btnReference_Click"), Ui.ChooseFile(image));
				// Block index 1 and area index 2 are expected to place the 1024-byte image at
				// address 0x2800.
				Ui.Get<ComboBox>(form, "comboEB").SelectedIndex = 1;
				Ui.Get<ComboBox>(form, "comboArea").SelectedIndex = 2;
				// A write runs as: the flash-mode prompt is acknowledged with OK, the reconnect
				// dialog is answered, and the completion message follows.
				Assert.Equal(new[] { FlashModePrompt, Done }, Ui.Run(() => Ui.Call(form, "btnWrite_Click"), Ui.Answer(DialogResult.OK), Reconnect(board)));
				Assert.Contains("address=0x2800 n=1024", board.Calls("TWB_FlashWrite").Single());
				Assert.False(Ui.Get<Button>(form, "btnWrite").Enabled);

				// Again at the same place: the board refuses, as the place is not erased.
				Ui.Call(form, "Connect_Click");
				Assert.Equal(new[] { FlashModePrompt, "書き込みに失敗しました。TW_STATUS=FFFF0212(HEX)" },
					Ui.Run(() => Ui.Call(form, "btnWrite_Click"), Ui.ChooseFile(image), Ui.Answer(DialogResult.OK), Reconnect(board)));

				Ui.Call(form, "Connect_Click");
				// Erase first asks to confirm erasing the block, answered Yes, then goes through
				// the same flash-mode reconnect as a write.
				Assert.Equal(new[] { "EB2 を消去します。よろしいですか？", FlashModePrompt, Done },
					Ui.Run(() => Ui.Call(form, "btnErase_Click"), Ui.Answer(DialogResult.Yes), Ui.Answer(DialogResult.OK), Reconnect(board)));
				Assert.EndsWith("block=2 -> 0", board.Calls("TWB_FlashEraseBlk").Single());

				Ui.Call(form, "Connect_Click");
				Assert.Equal(new[] { FlashModePrompt, Done },
					Ui.Run(() => Ui.Call(form, "btnWrite_Click"), Ui.ChooseFile(image), Ui.Answer(DialogResult.OK), Reconnect(board)));
				// The form is not in a using block, so it is closed here.
				form.Close();
			}
		}
	}
}
