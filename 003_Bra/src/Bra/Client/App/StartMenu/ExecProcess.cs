/*
 * Starts external programs for the start menu: its own updater, installers, applications, web
 * pages, a support tool and the launcher. Most helpers build a ProcessStartInfo and pass it to
 * TccomShellExecute.ExecuteWithMonitor with the caller's window handle, returning its bool result.
 * ExecuteInstaller instead starts the process itself and waits for it while pumping window
 * messages. It turns a cancellation or a nonzero exit code into InstallCancelledException or
 * InstallFailedException.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using TatsuzinClient.Common;

namespace Bra.Client.App.StartMenu
{
  class ExecProcess
  {

    public static void StartStartMenuUpdate(IntPtr windowHandle, string fileName)
    {
      // The running executable's path is quoted so that a path with spaces reaches the updater as
      // one argument.
      var param = "\"" + System.Windows.Forms.Application.ExecutablePath + "\"";
      var psi = new ProcessStartInfo(fileName, param);
      var shell = new TccomShellExecute(windowHandle);
      shell.ExecuteWithMonitor(psi);
    }

    public static int ExecuteInstaller(string fileName, string arguments, bool useShellExecute, IWin32Window owner)
    {
      var ps = new ProcessStartInfo();
      ps.FileName = fileName;
      ps.Arguments = arguments;
      ps.WindowStyle = ProcessWindowStyle.Normal;
      ps.UseShellExecute = useShellExecute;
      ps.WorkingDirectory = Path.GetDirectoryName(fileName);
      int exitCode = -1;
      bool isRetried = false;
      // Runs at most twice: the second pass happens only when the first start was cancelled and
      // the user answers Yes to the prompt.
      while (true)
      {
        exitCode = -1;
        try
        {
          using (var p = Process.Start(ps))
          {
            while (!p.HasExited)
            {
              // Polls every 500 ms and calls DoEvents so that the owner's window keeps handling
              // messages while the installer runs.
              Thread.Sleep(500);
              Application.DoEvents();
            }
            exitCode = p.ExitCode;
          }
        }
        catch (System.ComponentModel.Win32Exception w32e)
        {
          // 管理者権限のリトライ判定
          if (!isRetried && w32e.NativeErrorCode == 1223
            && AppMessage.Show(owner, MessageID.BSMS_2020) == DialogResult.Yes)
          {
            isRetried = true;
            continue;
          }
          // Reached on a second cancellation, on a No answer, or on any other Win32 start failure.
          if (w32e.NativeErrorCode == 1223) // エラーの Operation was canceled by the user.
            throw new InstallCancelledException();
          else
            throw new InstallFailedException();
        }
        break;
      }

      if (exitCode == 1602) // MSIEXECキャンセルエラー
        throw new InstallCancelledException();
      if (exitCode != 0)
        throw new InstallFailedException();
      // Only 0 gets here, so callers receive 0 on success and an exception in every other case.
      return exitCode;
    }

    /// <summary>
    /// 各アプリを起動する
    /// </summary>
    /// <param name="windowHandle">ハンドル</param>
    /// <param name="fileName">起動するアプリのファイル名</param>
    public static bool StartProgram(IntPtr windowHandle, string fileName)
    {
      var psi = new ProcessStartInfo();
      psi.FileName = fileName;
      psi.WorkingDirectory = Path.GetDirectoryName(fileName);
      var shell = new TccomShellExecute(windowHandle);

      return shell.ExecuteWithMonitor(psi);
    }

    private static string WrapFilePath(string filePath)
    {
      if (filePath.StartsWith("\"") && filePath.EndsWith("\""))
        return filePath;
      return "\"" + filePath + "\"";
    }

    public static bool StartWebPage(IntPtr windowHandle, string url)
    {
      var psi = new ProcessStartInfo(url);
      var shell = new TccomShellExecute(windowHandle);
      return shell.ExecuteWithMonitor(psi);
    }

    /// <summary>
    /// サポートツールを起動する
    /// </summary>
    public static bool StartSupportTool(IntPtr windowHandle)
    {
      var fileName = Path.Combine(AppDataModel.Instance.ProgramFolder, SupportTool.FileName);
      var shell = new TccomShellExecute(windowHandle);
      return shell.ExecuteWithMonitor(fileName);
    }

    /// <summary>
    /// withPatameter decides whether BraLaunch.Parameter is passed; in both cases the file is taken
    /// from the program folder.
    /// </summary>
    public static bool StartLauncher(IntPtr windowHandle, bool withPatameter = true)
    {
      var checkFileName = Path.Combine(AppDataModel.Instance.ProgramFolder, BraLaunch.FileName);

      ProcessStartInfo psi = null;
      if (withPatameter)
        psi = new ProcessStartInfo(checkFileName, BraLaunch.Parameter);
      else
        psi = new ProcessStartInfo(checkFileName);

      var shell = new TccomShellExecute(windowHandle);
      return shell.ExecuteWithMonitor(psi);
    }
  }
}
