// Stand-in for the logger of the Hitachi Cocktail NXpand library (Hitachi.Cocktail.NXpand.Base.NXLogger):
// a file logger named by the caller. It needs no configuration: the log goes to
// <LocalApplicationData>/BlueReturnA/Log/<name>.log, and a log that can't be written is skipped.
using System;
using System.Globalization;
using System.IO;
using System.Text;

namespace Hitachi.Cocktail.NXpand.Base
{
    public class NXLogger
    {
        private static readonly object Sync = new object();
        private readonly string _path;

        public NXLogger(string loggerName)
        {
            string folder = Path.Combine(Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "BlueReturnA"), "Log");
            _path = Path.Combine(folder, loggerName + ".log");
        }

        public string ClientIPAddress { get; set; }
        public string UserID { get; set; }
        public string CurrentClassName { get; set; }
        public string CurrentMethodName { get; set; }

        public void WriteInfoLog(string message)
        {
            string line = string.Format(CultureInfo.InvariantCulture, "{0:yyyy/MM/dd HH:mm:ss} INFO [{1}] {2}.{3} {4}{5}",
                DateTime.Now, UserID, CurrentClassName, CurrentMethodName, message, Environment.NewLine);
            try
            {
                lock (Sync)
                {
                    Directory.CreateDirectory(Path.GetDirectoryName(_path));
                    File.AppendAllText(_path, line, Encoding.UTF8);
                }
            }
            catch (IOException) { }
            catch (UnauthorizedAccessException) { }
        }
    }
}
