/*
 * Finds the monitor that holds a screen point through user32 and returns its MonitorInfo, with the
 * full monitor and work-area rectangles.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;

namespace Bra.Client.App.StartMenu.Forms
{
	public class MonitorOperator
	{
		private enum MonitorOptions : uint
		{
			MONITOR_DEFAULTTONULL = 0,
			MONITOR_DEFAULTTOPRIMARY = 1,
			MONITOR_DEFAULTTONEAREST = 2
		}

		/// <summary>
		/// Field order matches the native layout, since the struct is marshalled to GetMonitorInfo.
		/// </summary>
		public struct RECT
		{
			public int left;
			public int top;
			public int right;
			public int bottom;
		}

		public struct MonitorInfo
		{
			public int cbSize;
			public RECT rcMonitor;
			public RECT rcWork;
			public int dwFlags;
		}

		[DllImport("user32.dll", EntryPoint = "MonitorFromPoint", ExactSpelling = true, CharSet = CharSet.Auto)]
		private static extern IntPtr MonitorFromPoint(Point pt, uint dwFlags);

		[DllImport("user32.dll", EntryPoint = "GetMonitorInfo", CharSet = CharSet.Auto)]
		private static extern bool GetMonitorInfo(IntPtr monitorHandle, out MonitorInfo monitorInfo);

		public static MonitorInfo GetMonitor(Point pt)
		{
			MonitorInfo minfo = new MonitorInfo();
			// cbSize must carry the struct size before the call so the native side knows which
			// layout it fills.
			minfo.cbSize = Marshal.SizeOf(typeof(MonitorInfo));

			// A point outside every monitor falls back to the primary monitor instead of a null
			// handle.
			IntPtr monitorHandle = MonitorFromPoint(pt, (uint)MonitorOptions.MONITOR_DEFAULTTOPRIMARY);
			bool isSuccess = GetMonitorInfo(monitorHandle, out minfo);

			return minfo;
		}
	}
}
