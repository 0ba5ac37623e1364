/*
 * Starts the application and shows Form1 until it is closed.
 */
using System;
using System.Windows.Forms;

namespace PIDSample {
	// プログラムのエントリポイントになるクラス    		
	static class Program
	{
		// メッセージ ループ内でこのスレッドが作成するすべてのウィンドウを実行
		[STAThread]
		static void Main()
        {
		    Application.EnableVisualStyles();
		    // Must run before any control is created, or it throws.
		    Application.SetCompatibleTextRenderingDefault(false);
		    Application.Run(new Form1());
		}
	}
}
