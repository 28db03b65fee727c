/*
 * Reads the program-name customization files into dictionaries that map an original name to a
 * display name, one class per file, both using the same static Read. Read never throws: a missing
 * or malformed file, or a root FileVersion other than 1.0.0, yields an empty or partial
 * dictionary.
 */
using System.Collections.Generic;
using System.IO;
using System.Xml;

namespace Bra.Client.App.StartMenu.Config
{
  /// <summary>
  /// バージョン2012～2020のプログラム名称カスタマイズ情報。
  /// フォルダの BRAStartMenuCustomize.config を読む。ファイルが無いか不正な場合は空。
  /// </summary>
  /// <remarks>
  /// 形式: &lt;CustomizeConfig FileVersion="1.0.0"&gt;&lt;ProgramName Name="元の名称" DisplayName="表示名"/&gt;…
  /// </remarks>
  public class CustomizeConfig
  {
    #region Const
    private const string FileName = "BRAStartMenuCustomize.config";
    private const string LatestFileVersion = "1.0.0";
    #endregion

    /// <summary>
    /// 元の名称から表示名への対応
    /// </summary>
    public Dictionary<string, string> PreviousYearsProgramNameDic { get; private set; }

    public CustomizeConfig(string folderPath)
    {
      this.PreviousYearsProgramNameDic = Read(Path.Combine(folderPath, FileName));
    }

    /// <summary>
    /// 名称カスタマイズファイルを読む(例外はすべて無視し、読めた分を返す)
    /// </summary>
    internal static Dictionary<string, string> Read(string fullpath)
    {
      Dictionary<string, string> dic = new Dictionary<string, string>();
      try
      {
        using (XmlReader r = XmlReader.Create(fullpath))
        {
          r.MoveToContent();
          // A root element without FileVersion gives null, which also fails this check and returns
          // the empty dictionary.
          if (r.GetAttribute("FileVersion") != LatestFileVersion) return dic;
          while (r.Read())
          {
            // Read walks every node, so ProgramName elements are picked up at any depth.
            if (r.NodeType == XmlNodeType.Element && r.Name == "ProgramName")
            {
              string name = r.GetAttribute("Name");
              string displayName = r.GetAttribute("DisplayName");
              // Name must be non-empty; DisplayName may be empty but must be present. When a Name
              // repeats, the last DisplayName wins.
              if (!string.IsNullOrEmpty(name) && displayName != null)
              {
                dic[name] = displayName;
              }
            }
          }
        }
      }
      catch { }
      // Entries added before a parse error stay in dic and are returned.
      return dic;
    }
  }

  /// <summary>
  /// 最新年のプログラム名称カスタマイズ情報。
  /// フォルダの BRAStartMenuCustomizeLatestYear.config を読む(形式は CustomizeConfig と同じ)。
  /// </summary>
  public class CustomizeLatestYearConfig
  {
    private const string FileName = "BRAStartMenuCustomizeLatestYear.config";

    /// <summary>
    /// 元の名称から表示名への対応
    /// </summary>
    public Dictionary<string, string> LatestYearProgramNameDic { get; private set; }

    /// <summary>
    /// Uses the same reader and version rule as CustomizeConfig, on a different file name in the
    /// same folder.
    /// </summary>
    public CustomizeLatestYearConfig(string folderPath)
    {
      this.LatestYearProgramNameDic = CustomizeConfig.Read(Path.Combine(folderPath, FileName));
    }
  }
}
