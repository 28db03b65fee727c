/*
 * Defines the start-menu exception types. Each passes an error ID and a Japanese message to
 * TccomException and records where it was thrown.
 */
using TatsuzinClient.Common;

namespace Bra.Client.App.StartMenu
{
  /// <summary>
  /// バージョン管理ファイルが不正の場合に送出する例外
  /// </summary>
  internal class InvalidVersionFileException : TccomException
  {
    public InvalidVersionFileException(string fileName)
      : base("EBCAP_SM_VERSIONFILE_ILLEGAL", "バージョン管理ファイルが不正です。")
    {
      // The file name is appended in brackets to the base message, for example "[a.config]".
      this.errorMessage += string.Format("[{0}]", fileName);
      // Frame 1 skips this constructor, so it records the method that created the exception; true
      // asks for file and line info.
      this.sourceStackFrame = new System.Diagnostics.StackFrame(1, true);
    }
  }

  /// <summary>
  /// レジストリ情報が不正の場合に送出する例外
  /// </summary>
  internal class RegistryAccessErrorException : TccomException
  {
    public RegistryAccessErrorException(string em)
      : base("EBCAP_SM_REGISTRY_ACCESSERROR", "レジストリが不正です。")
    {
      // The given text is appended as is, with no separator.
      this.errorMessage += em;
      this.sourceStackFrame = new System.Diagnostics.StackFrame(1, true);
    }
  }

  /// <summary>
  /// インストール処理がキャンセルされた場合に送出する例外
  /// </summary>
  internal class InstallCancelledException : TccomException
  {
    public InstallCancelledException()
        : base("EBCAP_SM_INSTALL_CANCELLED", "インストール操作がキャンセルされました。")
    {
      this.sourceStackFrame = new System.Diagnostics.StackFrame(1, true);
    }
  }

  /// <summary>
  /// Thrown by ExecProcess.ExecuteInstaller on a nonzero exit code other than 1602, or on a start
  /// failure that is not a cancellation.
  /// </summary>
  internal class InstallFailedException : TccomException
  {
    public InstallFailedException()
        : base("EBCAP_SM_INSTALL_FAILED", "インストール操作が失敗しました。")
    {
      this.sourceStackFrame = new System.Diagnostics.StackFrame(1, true);
    }
  }
}
