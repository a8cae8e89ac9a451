using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace aeroLang
{
    /// <summary>
    /// Texts by section and id, read from the language files copied beside this library:
    /// aeroLang.de.ini under a German UI culture, aeroLang.en.ini under any other.
    /// </summary>
    public class MultiLanguageProvider
    {
        private static readonly MultiLanguageProvider instance = new MultiLanguageProvider();

        private readonly Dictionary<string, string> english = Load("en");
        private readonly Dictionary<string, string> german  = Load("de");

        public static MultiLanguageProvider Instance { get { return instance; } }

        public string GetValue(string aSection, string aId)
        {
            Dictionary<string, string> tTexts = CultureInfo.CurrentUICulture.TwoLetterISOLanguageName == "de" ? german : english;
            string tValue;
            return tTexts.TryGetValue(aSection + "\n" + aId, out tValue) ? tValue : aId;
        }//end GetValue()

        // Reads "[section]" lines and "id=text" lines below them. CodeBase, not Location, names the
        // folder the library was copied to, also where the host runs a shadow copy of it.
        private static Dictionary<string, string> Load(string aLanguage)
        {
            Dictionary<string, string> tTexts = new Dictionary<string, string>();
            string tFile = Path.Combine(Path.GetDirectoryName(new Uri(typeof(MultiLanguageProvider).Assembly.CodeBase).LocalPath), "aeroLang." + aLanguage + ".ini");
            string tSection = "";

            foreach (string tRaw in File.ReadAllLines(tFile, Encoding.UTF8))
            {
                string tLine = tRaw.Trim();
                int tEquals = tLine.IndexOf('=');
                if (tLine.StartsWith("[") && tLine.EndsWith("]"))
                    tSection = tLine.Substring(1, tLine.Length - 2);
                else if (tEquals > 0)
                    tTexts[tSection + "\n" + tLine.Substring(0, tEquals)] = tLine.Substring(tEquals + 1);
            }
            return tTexts;
        }//end Load()
    }
}
