/*
 * Persists start-menu operation state in a small XML file in a given folder: a Started flag and a
 * list of contract status and expiration date records. The constructor builds the path and calls
 * Read at once, which resets the state to defaults and then loads whatever the file holds. Callers
 * query or change the records with ExistsContractMessage, SetContractMessage and
 * ClearContractMessage, and must call Save to write them back. Read swallows every error, so a
 * missing, malformed or other-version file just yields defaults, while Save lets write errors
 * reach the caller.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;

namespace Bra.Client.App.StartMenu.Config
{
  public class OperationConfig
  {
    #region Const
    private const string FileName = "BRAStartMenuOperation.config";
    /// <summary>
    /// Read ignores any file whose root FileVersion attribute differs from this string, and Save
    /// always writes it.
    /// </summary>
    private const string LatestFileVersion = "1.0.0";
    #endregion

    #region Properties
    string fullpath;

    public bool Started { get; set; }

    private class ContractMessage
    {
      public int ContractStatus { get; set; }
      public DateTime LicenseExpirationDate { get; set; }
    }

    List<ContractMessage> histories = new List<ContractMessage>();
    #endregion

    #region Public Method
    public OperationConfig(string folderPath)
    {
      this.fullpath = Path.Combine(folderPath, FileName);

      this.Read();
    }

    public void Read()
    {
      // Defaults are set before parsing so that an early return or a caught exception leaves
      // Started false and no records.
      this.Started = false;
      this.histories.Clear();
      try
      {
        using (XmlReader r = XmlReader.Create(this.fullpath))
        {
          // ルート設定ファイルを調べる
          r.MoveToContent();
          if (r.Name != "OperationConfig") return;
          if (!r.HasAttributes) return;
          string fileVersion = r.GetAttribute("FileVersion");
          if (fileVersion != LatestFileVersion) return;
          // 項目情報を取得
          while (r.Read())
          {
            if (r.NodeType == XmlNodeType.Element)
            {
              if (r.Name == "Started")
              {
                this.Started = r.ReadString() == "1";
              }
              else if (r.Name == "ContractMessage")
              {
                // An element without ContractStatus is skipped; the continue goes back to
                // r.Read(), which moves on past the attribute.
                if (!r.MoveToAttribute("ContractStatus")) continue;
                // Only statuses "2" and "3" are loaded, so other records in the file are dropped
                // and are gone after the next Save.
                if (r.Value == "2" || r.Value == "3")
                {
                  int contractStatus = int.Parse(r.Value);
                  DateTime expirationDate;
                  if (!r.MoveToAttribute("LicenseExpirationDate")) continue;
                  if (!DateTime.TryParse(r.Value, out expirationDate))
                    continue;
                  histories.Add(new ContractMessage { ContractStatus = contractStatus, LicenseExpirationDate = expirationDate });
                }
              }
            }
          }
        }

      }
      catch { }
    }

    public void Save()
    {
      try
      {
        XmlWriterSettings settings = new XmlWriterSettings();
        settings.Indent = true;
        using (XmlWriter w = XmlWriter.Create(this.fullpath, settings))
        {
          w.WriteStartElement("OperationConfig");
          w.WriteAttributeString("FileVersion", LatestFileVersion);

          w.WriteStartElement("Started");
          w.WriteValue(this.Started ? "1" : "0");
          w.WriteEndElement();

          this.histories.ForEach((item) =>
          {
            w.WriteStartElement("ContractMessage");
            w.WriteAttributeString("ContractStatus", item.ContractStatus.ToString());
            // Only the date part is written, so after a reload the time of day is midnight, which
            // counts in ExistsContractMessage's exact comparison.
            w.WriteAttributeString("LicenseExpirationDate", item.LicenseExpirationDate.ToString("yyyy/MM/dd"));
            w.WriteEndElement();
          });

          w.WriteEndElement();
        }
      }
      catch (Exception)
      {
        throw;
      }
    }

    public bool ExistsContractMessage(int contractStatus, DateTime expirationDate)
    {
      return this.histories.Exists(item => item.ContractStatus == contractStatus
        && item.LicenseExpirationDate == expirationDate);
    }

    /// <summary>
    /// A status not yet present is added and returns true; an existing one only gets the new date
    /// and returns false. Records loaded by Read can still repeat a status, and Find then updates
    /// the first of them.
    /// </summary>
    public bool SetContractMessage(int contractStatus, DateTime expirationDate)
    {
      ContractMessage item = this.histories.Find(item_ => item_.ContractStatus == contractStatus);
      if (item == null)
      {
        item = new ContractMessage { ContractStatus = contractStatus, LicenseExpirationDate = expirationDate };
        this.histories.Add(item);
        return true;  /// 更新あり
      }
      item.LicenseExpirationDate = expirationDate;
      return false;  /// 更新あり...ただし、更新はしない  
    }

    public void ClearContractMessage()
    {
      this.histories.Clear();
    }
    #endregion
  }
}
