/*
 * Entry point that picks one of two modes from the command line. With exactly one argument equal
 * to "/LAUNCH" in any letter case it opens a Frame window, unless another process from the same
 * executable already shows a window with the fixed launcher title, in which case that window is
 * restored and brought to the front. With no arguments it runs TaskTray, but exits at once if
 * another same-executable process has a main window title other than that fixed title.
 * GetPreviousProcess finds these processes by process name and then by full module path.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Diagnostics;

namespace BRALaunch
{
    static class Program
    {
    	// PInvoke
    	private const Int32 SW_SHOW = 5;
    	/// <summary>
    	/// Restores a minimized window to its earlier size and position.
    	/// </summary>
    	private const Int32 SW_RESTORE = 9;
    	
    	[DllImport("user32.dll")]
    	private static extern Boolean SetForegroundWindow(IntPtr hWnd);
    	
    	[DllImport("user32.dll")]
    	private static extern Boolean ShowWindowAsync(IntPtr hWnd, Int32 nCmdShow);
    	
    	[DllImport("user32.dll")]
    	private static extern Boolean ShowWindow(IntPtr hWnd, Int32 nCmdShow);
    	
    	[DllImport("user32.dll")]
    	private static extern Boolean IsIconic(IntPtr hWnd);    	
        
		/// <summary>
		/// Un-minimizes the window only when it is iconic, then asks for it to become the
		/// foreground window.
		/// </summary>
		public static void WakeupWindow(IntPtr hWnd) {
			
			if (IsIconic(hWnd)) {
				// The async call posts the request rather than waiting on the other process's
				// window thread.
				ShowWindowAsync(hWnd, SW_RESTORE);
			}
			SetForegroundWindow(hWnd);
		}    	

        /// <summary>
        /// With Launcher true, returns the first other same-executable process whose main window
        /// title equals the fixed title; with false, the first whose title differs. Returns null if
        /// none matches or if any step throws, for example when another process's main module
        /// cannot be read.
        /// </summary>
        public static Process GetPreviousProcess(Boolean Launcher) {
            Process cur_process;
            Process[] processes;
            
            try {
            	cur_process = Process.GetCurrentProcess();
            	processes = Process.GetProcessesByName(cur_process.ProcessName);
            	
            	foreach (Process proc in processes) {
                	// Skips the current process so it never matches itself.
                	if (proc.Id != cur_process.Id) {
                		// Case-insensitive full-path comparison, so a same-named executable run
                		// from another folder is ignored.
                		if (string.Compare(proc.MainModule.FileName, cur_process.MainModule.FileName, true) == 0) {
                			if (Launcher == true) {
                				if ("ブルーリターンA2014以前" == proc.MainWindowTitle) {
		                			return proc;
		                		}                				
                			} else {
                				if ("ブルーリターンA2014以前" != proc.MainWindowTitle) {
	                				return proc;
	                			}                				
                			}
                		}
                	}
                }
            	return null;
            } catch {
            	return null;
            }
        }

        /// <summary>
        /// アプリケーションのメイン エントリ ポイントです。
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            
            string[] args;
            // Index 0 holds the program path, so a length of 2 means exactly one user argument;
            // any other single argument leaves Main without starting anything.
            args = Environment.GetCommandLineArgs();

            if (2 == args.Length)
            {
	            if ("/LAUNCH" == args[1].ToUpper()) // 起動
	            {
					// More than one process with this name means another instance may already be
					// running.
					if (1 < Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length) {
						Process prevProcess = GetPreviousProcess( true );
			            if (prevProcess != null) {
			            	// A zero handle means the other process has no main window, so a new
			            	// Frame is opened instead.
			            	if (prevProcess.MainWindowHandle != IntPtr.Zero) {
			                	// 活性化する
			                	WakeupWindow( prevProcess.MainWindowHandle );
			               		return;
			            	}
			            }
			        }                		
	                Application.Run(new Frame());
	                return;
	            }
            }
			else
			{
				// In tray mode any matching process whose title is not the fixed title blocks a
				// second start.
				if (1 < Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length) {
		            Process prevProcess = GetPreviousProcess( false );
		            if (prevProcess != null) {
		                return;
		            }  
		        }	            	
	            Application.Run(new TaskTray());
			}            
            
        }
    }
}
