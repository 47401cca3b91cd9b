/*
 * Holds small shared pieces for the UI. ConvertToHTML_ and its inverse html.ConvertToHTML_back
 * convert between non-ASCII characters and decimal character references. The file also defines
 * shared settings, the xmlType enum and the XMLEPOTab record that the rich text box uses to save
 * and restore a tab's files and XSLT setting.
 */
namespace LORVATRO.UI
{
    using System.Drawing;
    using System.Globalization;
    using System.Text;

    public enum xmlType
    {
        Null,
        XML,
        RPC
    }

    public static class ClassSharedFunctions
    {
        // Non-ASCII characters become &#NNN; entities; markup and ASCII text stay as they are.
        public static string ConvertToHTML_(string text)
        {
            StringBuilder sb = new StringBuilder(text.Length);
            for (int i = 0; i < text.Length; i++)
            {
                if (text[i] < 128)
                {
                    sb.Append(text[i]);
                    continue;
                }
                // A surrogate pair becomes one reference for the whole code point, and the index
                // skips its low half: U+1F600 gives &#128512; rather than two references, while é
                // gives &#233;. A lone surrogate is written with its own value.
                int code = char.IsSurrogatePair(text, i) ? char.ConvertToUtf32(text[i], text[++i]) : text[i];
                sb.Append("&#").Append(code.ToString(CultureInfo.InvariantCulture)).Append(';');
            }
            return sb.ToString();
        }
    }

    public static class ClassSharedVariables
    {
        public static double ResolutionConst = 1;
    }

    public static class EPOcolors
    {
        public static Color backColorControls = SystemColors.Control;
    }

    public class SharedClassClasses
    {
        public class XMLEPOTab
        {
            public string FileNameXML { get; set; }
            public string FileNameXSL { get; set; }
            public bool UseXSL { get; set; }
            public string FileNameSend { get; set; }
        }
    }
}

namespace LORVATRO.O.SS
{
    using System.Text.RegularExpressions;

    public static class html
    {
        // The inverse of ClassSharedFunctions.ConvertToHTML_: &#NNN; entities back to characters,
        // all of them when all is true, else only those ConvertToHTML_ writes (above 127).
        public static string ConvertToHTML_back(string text, bool all)
        {
            return Regex.Replace(text, "&#([0-9]{1,7});", m =>
            {
                // At most seven digits are matched, which always fits in an int.
                int code = int.Parse(m.Groups[1].Value);
                // References below 128 stay as text unless all is set, and values past U+10FFFF or
                // in the surrogate range always stay, since ConvertFromUtf32 rejects them; for
                // example &#60; stays when all is false and becomes < when it is true.
                if ((!all && code < 128) || code > 0x10FFFF || (code >= 0xD800 && code <= 0xDFFF)) return m.Value;
                return char.ConvertFromUtf32(code);
            });
        }
    }
}
