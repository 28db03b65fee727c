/*
 * Locates two per-year user settings XML files under the user's Documents folder and compares
 * their SdffileOpenPath elements. When both files exist and both elements hold the same non-empty
 * text, the element in the 2014 file is emptied and that file is rewritten as indented UTF-8. The
 * 2015 file is only read. Any exception ends the check silently, so a caller never sees a failure.
 */
using System;
using System.Text;
using System.Xml;
using System.IO;


namespace BRALaunch
{
    class BRAUserSys
    {

        //-----------------------------------------------------------------------
        // 定数宣言

        // 設定ファイルの存在
        private const string BRACONF = "BlueReturnA\\Product\\SYS\\CONF";         
        // 設定ファイル名
        private const string CONFFILE2014 = "user_2014.xml";
        private const string CONFFILE2015 = "user_2015.xml"; 

        //-----------------------------------------------------------------------
        // メソッド宣言

        //-----------------------------------------------------------------------
        // ユーザーのCONFファイルチェック
        public static void CheckUserSys()
        {
            try
            {
                string userfilepath;
                string conf_path_2014;
                string conf_path_2015;

                // 前バージョンにあわせる
                userfilepath = Path.Combine( Environment.GetFolderPath( Environment.SpecialFolder.Personal ),  BRACONF);
                // Both file paths share one folder and differ only in the year-specific file name.
                conf_path_2014 = Path.Combine( userfilepath ,  CONFFILE2014 );
                conf_path_2015 = Path.Combine( userfilepath ,  CONFFILE2015 );

                // If either file is absent nothing is read or written.
                if( File.Exists( conf_path_2014 ) && File.Exists( conf_path_2015 ) )
                {
                    XmlDocument confdoc2014 = new XmlDocument();
                    XmlDocument confdoc2015 = new XmlDocument();
                    confdoc2014.Load(conf_path_2014);
                    // The "xhtml" prefix is bound to the root element's namespace so the XPath
                    // below can match elements that sit in a default namespace.
                    XmlNamespaceManager nsmgr = new XmlNamespaceManager(confdoc2014.NameTable);
                    nsmgr.AddNamespace("xhtml", confdoc2014.DocumentElement.NamespaceURI);
                    // "//" searches the whole document and SelectSingleNode returns the first
                    // match in document order.
                    XmlNode openpath = confdoc2014.SelectSingleNode("//xhtml:SdffileOpenPath", nsmgr);
                    if (openpath == null)
                        return;

                    // The 2015 file is loaded only after the 2014 file is known to contain the
                    // element.
                    confdoc2015.Load(conf_path_2015);
                    XmlNamespaceManager nsmgr2 = new XmlNamespaceManager(confdoc2015.NameTable);
                    nsmgr2.AddNamespace("xhtml", confdoc2015.DocumentElement.NamespaceURI);
                    XmlNode openpath2 = confdoc2015.SelectSingleNode("//xhtml:SdffileOpenPath", nsmgr2);
                    if (openpath2 == null)
                        return;
                  
                    // An empty value in either file leaves nothing to compare, so the 2014 file
                    // stays untouched.
                    if (String.IsNullOrEmpty(openpath.InnerText))
                        return;
                    if (String.IsNullOrEmpty(openpath2.InnerText))
                        return;

                    // Exact, case-sensitive text comparison; for example both holding the same
                    // folder path clears the 2014 value, while paths differing only in letter case
                    // do not.
                    if(openpath.InnerText == openpath2.InnerText)
                    {
                        ((XmlElement)openpath).IsEmpty = true;

                        // Removing the inner XML drops the text and any child nodes, leaving an
                        // empty element.
                        openpath.InnerXml = String.Empty;

                        // Overwrites the 2014 file in place; disposing the writer at the end of
                        // the using block flushes it.
                        using (XmlTextWriter writer = new XmlTextWriter( conf_path_2014, System.Text.Encoding.UTF8))
                        {
                            writer.Formatting = Formatting.Indented;
                            writer.Indentation = 2;
                            confdoc2014.Save(writer);
                        }
                    }
                }
            }
            catch
            {
            }
        }
    }
}
