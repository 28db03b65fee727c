// Stand-in for the message manager of the Hitachi Cocktail NXpand library (Hitachi.Cocktail.NXpand.Manage):
// message texts by id, read from the program's own message catalogue (Messages.xml beside the program:
// <Messages><Message Id="IBM012E" ...>text with {0}</Message></Messages>). An id it does not hold gives the id itself.
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Linq;

namespace Hitachi.Cocktail.NXpand.Manage
{
    public class NXMessage
    {
        public const string CatalogueFileName = "Messages.xml";

        private static NXMessage _instance;
        private static readonly object Sync = new object();
        private readonly Dictionary<string, string> _texts = new Dictionary<string, string>(StringComparer.Ordinal);

        private NXMessage(string path)
        {
            if (!File.Exists(path)) return;
            foreach (XElement e in XDocument.Load(path).Root.Elements())
            {
                XAttribute id = e.Attribute("Id") ?? e.Attribute("id");
                if (id != null) _texts[id.Value] = e.Value;
            }
        }

        public static NXMessage GetInstance()
        {
            lock (Sync)
            {
                if (_instance == null)
                    _instance = new NXMessage(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, CatalogueFileName));
                return _instance;
            }
        }

        public NXMessageInfo GetMessageInfo(string messageId)
        {
            string text;
            return new NXMessageInfo(messageId, _texts.TryGetValue(messageId ?? "", out text) ? text : messageId);
        }
    }

    public class NXMessageInfo
    {
        private readonly string _text;

        internal NXMessageInfo(string id, string text)
        {
            Id = id;
            _text = text ?? "";
        }

        public string Id { get; private set; }

        /// <summary>The text with {0}, {1}... filled from the arguments.</summary>
        public string GetMessage(params string[] args)
        {
            if (args == null || args.Length == 0) return _text;
            try { return string.Format(_text, (object[])args); }
            catch (FormatException) { return _text; }
        }
    }
}
