// Stand-in for the Hitachi Cocktail NXpand utility library (Hitachi.Cocktail.NXpand.Util): string trimming,
// character-class checks, width conversions, number and date formatting, as the project's callers use them.
using System;
using System.Globalization;
using System.Text;
using Hitachi.Cocktail.NXpand.Common;

namespace Hitachi.Cocktail.NXpand.Util
{
    public static class NXStringUtil
    {
        // Character classes, combined as bit masks by the callers.
        internal const int HalfAlpha = 0x1;          // A-Z a-z
        internal const int FullAlpha = 0x2;          // Ａ-Ｚ ａ-ｚ
        internal const int FullKatakana = 0x4;       // ァ-ヶ
        internal const int Renji = 0x8;              // ー ヽ ヾ ゝ ゞ 々 〃
        internal const int HalfDigit = 0x10;         // 0-9
        internal const int FullDigit = 0x20;         // ０-９
        internal const int HalfKatakana = 0x40;      // ｦ-ﾟ
        internal const int Hiragana = 0x80;          // ぁ-ゖ
        internal const int HalfSymbol = 0x100;       // ASCII punctuation
        internal const int FullSymbol = 0x200;       // full-width punctuation
        internal const int Space = 0x400;            // half- and full-width blanks
        internal const int Kanji = 0x800;            // CJK ideographs
        internal const int RomanNumeral = 0x1000;    // Ⅰ-ↂ
        internal const int HalfPrintable = 0x2000;   // what passes with the IME off: ASCII 0x21-0x7E
        internal const int Wave = 0x4000;            // ～ 〜
        internal const int Kana = 0x8000;            // hiragana, katakana and ー
        internal const int SmallKana = 0x10000;      // ぁ ァ ゃ ャ っ ッ ...
        internal const int NotAllowed = 0x20000;     // surrogates, control characters, characters outside Shift_JIS

        private const string SmallKanaChars = "ぁぃぅぇぉっゃゅょゎゕゖァィゥェォッャュョヮヵヶ";
        private const string RenjiChars = "ーヽヾゝゞ々〃";

        private static readonly Encoding ShiftJis = Encoding.GetEncoding("shift_jis",
            EncoderFallback.ExceptionFallback, DecoderFallback.ExceptionFallback);

        public static class CharRule
        {
            public const int _9HANKAKU = FullKatakana | HalfDigit;
            public const int KIGOU = HalfSymbol | FullSymbol | Space;
            public const int RENJI = Renji;
            public const int YOUON = SmallKana;
        }

        public static class CharSet
        {
            public const int NUMERIC = HalfDigit;
        }

        /// <summary>The value without leading and trailing blanks (half- and full-width, tab, CR, LF); Nothing gives "".</summary>
        public static string Trim(string value)
        {
            if (value == null) return "";
            return value.Trim(' ', '\u3000', '\t', '\r', '\n');
        }

        /// <summary>True when the value holds at least one character of the classes in the mask.</summary>
        public static bool Contain(string value, int mask)
        {
            if (string.IsNullOrEmpty(value)) return false;
            for (int i = 0; i < value.Length; i++)
                if ((ClassOf(value, i) & mask) != 0) return true;
            return false;
        }

        /// <summary>True when every character of the value is of the classes in the mask.</summary>
        public static bool Consist(string value, int mask)
        {
            if (string.IsNullOrEmpty(value)) return false;
            for (int i = 0; i < value.Length; i++)
                if ((ClassOf(value, i) & mask) == 0) return false;
            return true;
        }

        public static bool Consist(char value, int mask)
        {
            return Consist(value.ToString(), mask);
        }

        private static int ClassOf(string s, int i)
        {
            char c = s[i];
            int k = 0;
            if (char.IsSurrogate(c) || char.IsControl(c)) return NotAllowed;
            if ((c >= 'A' && c <= 'Z') || (c >= 'a' && c <= 'z')) k |= HalfAlpha;
            else if ((c >= 'Ａ' && c <= 'Ｚ') || (c >= 'ａ' && c <= 'ｚ')) k |= FullAlpha;
            else if (c >= '0' && c <= '9') k |= HalfDigit;
            else if (c >= '０' && c <= '９') k |= FullDigit;
            else if (c == ' ' || c == '\u3000') k |= Space;
            else if (c >= '!' && c <= '~') k |= HalfSymbol;
            else if (c >= 'ｦ' && c <= 'ﾟ') k |= HalfKatakana;
            else if (c >= 'ぁ' && c <= 'ゖ') k |= Hiragana | Kana;
            else if (c >= 'ァ' && c <= 'ヶ') k |= FullKatakana | Kana;
            else if (c >= '\u2160' && c <= '\u2188') k |= RomanNumeral;
            else if ((c >= '\u4E00' && c <= '\u9FFF') || (c >= '\u3400' && c <= '\u4DBF')) k |= Kanji;
            if (RenjiChars.IndexOf(c) >= 0) k |= Renji;
            if (c == 'ー') k |= Kana;
            if (SmallKanaChars.IndexOf(c) >= 0) k |= SmallKana;
            if (c == '～' || c == '〜') k |= Wave;
            if (k == 0 && ((c >= '\u3000' && c <= '\u303F') || (c >= '\uFF01' && c <= '\uFF65') || c == '・')) k |= FullSymbol;
            if (c >= '!' && c <= '~') k |= HalfPrintable;
            try { ShiftJis.GetBytes(new[] { c }); }
            catch (EncoderFallbackException) { k |= NotAllowed; }
            return k;
        }
    }

    public static class NXCharEnum
    {
        /// <summary>The characters a name may not hold: the same class as mask &amp;H20000.</summary>
        public const int NOT_ZENKAKU = NXStringUtil.NotAllowed;
    }

    /// <summary>A string whose width conversions work in place; the result is read with ToString().</summary>
    public class NXString
    {
        private string _value;

        public NXString(string value) { _value = value ?? ""; }

        /// <summary>Full-width Latin letters to half-width (Ａ → A).</summary>
        public void ConvertAlphabetZenkakuToHankaku()
        {
            var sb = new StringBuilder(_value.Length);
            foreach (char c in _value)
                sb.Append((c >= 'Ａ' && c <= 'Ｚ') || (c >= 'ａ' && c <= 'ｚ') ? (char)(c - 0xFEE0) : c);
            _value = sb.ToString();
        }

        /// <summary>Half-width katakana to full-width, voiced marks joined (ｶﾞ → ガ).</summary>
        public void ConvertKatakanaHankakuToZenkaku()
        {
            var sb = new StringBuilder(_value.Length);
            int i = 0;
            while (i < _value.Length)
            {
                int start = i;
                while (i < _value.Length && _value[i] >= '\uFF61' && _value[i] <= '\uFF9F') i++;
                if (i > start)
                {
                    sb.Append(_value.Substring(start, i - start).Normalize(NormalizationForm.FormKC));
                }
                else
                {
                    sb.Append(_value[i]);
                    i++;
                }
            }
            _value = sb.ToString();
        }

        public override string ToString() { return _value; }
    }

    /// <summary>Amounts as whole numbers grouped by thousands; a negative one starts with the pattern's minus symbol.</summary>
    public static class NXNumberFormat
    {
        // symbols: [0] plus sign, [1] minus sign shown ("△" or "-"), then the pattern's own characters.
        private static string MinusOf(string symbols)
        {
            return symbols != null && symbols.Length > 1 ? symbols.Substring(1, 1) : "-";
        }

        private static string FormatOf(string pattern)
        {
            string body = (pattern ?? "").TrimStart('-', '+');
            int dot = body.IndexOf('.');
            string decimals = dot >= 0 ? body.Substring(dot) : "";
            return (body.Contains(",") ? "#,##0" : "0") + decimals;
        }

        public static string Format(string pattern, string symbols, decimal value)
        {
            string format = FormatOf(pattern);
            int scale = format.Contains(".") ? format.Length - format.IndexOf('.') - 1 : 0;
            decimal rounded = Math.Round(value, scale, MidpointRounding.AwayFromZero);
            string text = Math.Abs(rounded).ToString(format, CultureInfo.InvariantCulture);
            return rounded < 0 ? MinusOf(symbols) + text : text;
        }

        public static decimal Parse(string pattern, string symbols, string text)
        {
            string s = NXStringUtil.Trim(text).Replace(",", "");
            bool negative = false;
            string minus = MinusOf(symbols);
            if (s.StartsWith(minus, StringComparison.Ordinal) || s.StartsWith("-", StringComparison.Ordinal))
            {
                negative = true;
                s = s.Substring(1);
            }
            decimal value;
            if (!decimal.TryParse(s, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out value))
                throw new NXIllegalArgumentException("数値に変換できません: " + text);
            return negative ? -value : value;
        }
    }

    /// <summary>Dates in .NET custom patterns with fixed separators ("yyyy/MM/dd", "yyyy年M月d日").</summary>
    public static class NXDateFormat
    {
        public static string Format(string pattern, DateTime value)
        {
            return Format(pattern, value, NXDateFormatAttribute.DEFAULT);
        }

        public static string Format(string pattern, DateTime value, NXDateFormatAttribute attribute)
        {
            return value.ToString(pattern, CultureInfo.InvariantCulture);
        }
    }

    public class NXDateFormatAttribute
    {
        public static readonly NXDateFormatAttribute DEFAULT = new NXDateFormatAttribute();
    }
}
