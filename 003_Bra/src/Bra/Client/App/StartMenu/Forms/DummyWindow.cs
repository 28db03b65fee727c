/*
 * Creates and shows a zero-sized native window at a given screen position, using the style values
 * in CreateParams and user32 ShowWindow.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace Bra.Client.App.StartMenu.Forms
{
	/// <summary>
	/// ダミーウィンドウクラス
	/// フローティングウィンドウに使用して、タスクバー上にウィンドウが表示されるのを防ぐ
	/// </summary>
	public class DummyWindow : NativeWindow
	{
		/// <summary>
		/// 指定した位置にダミーウィンドウを作成します
		/// </summary>
		public DummyWindow(Int32 x, Int32 y)
		{
			CreateParams cp = new CreateParams();
			cp.ExStyle = 0x80;
			cp.Style = unchecked((int)0x80080008);
			cp.X = x;
			cp.Y = y;
			cp.Height = 0;
			cp.Width = 0;
			cp.Height = 0;

			CreateHandle(cp);
			// Runs after CreateHandle, since Handle has no window before then.
			ShowWindow(this.Handle, 4);
		}

		[DllImport("user32.dll", EntryPoint = "ShowWindow", CharSet = CharSet.Auto)]
		private static extern int ShowWindow(IntPtr hWnd, Int16 cmdShow);
	}
}
