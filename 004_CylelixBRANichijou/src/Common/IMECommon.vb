' Converts a string of half-width katakana into lowercase romaji through one fixed chain of
' literal Regex.Replace calls, each applied to the result of the one before. The order of the
' chain is the whole algorithm: longer kana sequences are rewritten before the single characters
' they contain, in three tiers (voiced contracted sounds, then voiced syllables, then plain
' contracted sounds), and the small tsu becomes a doubled consonant only at the very end.
' Characters with no rule, such as full-width kana, hiragana and ASCII, stay in place. The class
' is a static utility, and its private constructor keeps it from being instantiated.
Namespace Common
''' <summary>
'''入力モード判定、各かな文字のローマ字変換を行うクラスです。
''' </summary>
Public NotInheritable Class IMECommon
    '**********************************************************************
    '* Classname:    IMECommon
    '* 機能：入力モード判定、各かな文字のローマ字変換を行うクラス
    '**********************************************************************


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' かな文字のローマ字への変換
    ''' </summary>
    ''' <param name="kana">半角カナ文字列</param>
    ''' <returns>ローマ字文字列</returns>
    Public Shared Function GetRoman(kana As String) As String
        ' A null kana reaches the first Regex.Replace, which throws ArgumentNullException. An
        ' empty string passes through every step and comes back empty.
        Dim str As String

        ' None of the patterns holds a regex metacharacter, so each step is a plain literal
        ' replace. A half-width voiced mark ﾞ is a character of its own, so ｷﾞｬ is three
        ' characters; if ｷﾞ were matched first, the ｬ would be left behind.
        str = kana

        '存在優先と考えられる文字から
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷﾞｬ", "gya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷﾞｭ", "gyu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷﾞｮ", "gyo")

        ' These map to ja/ju/jo, which agrees with ｼﾞ becoming ji below.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼﾞｬ", "ja")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼﾞｭ", "ju")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼﾞｮ", "jo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁﾞｬ", "dya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁﾞｭ", "dyu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁﾞｮ", "dyo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾞｬ", "bya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾞｭ", "byu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾞｮ", "byo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾟｬ", "pya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾟｭ", "pyu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾟｮ", "pyo")
        ' The two-character voiced and semi-voiced syllables come after the contracted forms that
        ' start with the same pair. If ﾋﾞ ran first, ﾋﾞｬ would become biｬ and the bya rule above
        ' could no longer match.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｶﾞ", "ga")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷﾞ", "gi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｸﾞ", "gu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｹﾞ", "ge")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｺﾞ", "go")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ｻﾞ", "za")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼﾞ", "ji")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｽﾞ", "zu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｾﾞ", "ze")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｿﾞ", "zo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾀﾞ", "da")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁﾞ", "di")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾂﾞ", "du")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾃﾞ", "de")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾄﾞ", "do")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾊﾞ", "ba")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾞ", "bi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾌﾞ", "bu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾍﾞ", "be")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾎﾞ", "bo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾊﾟ", "pa")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋﾟ", "pi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾌﾟ", "pu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾍﾟ", "pe")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾎﾟ", "po")

        ' Plain contracted sounds must still run before the single kana: ｷｬ read as ｷ then ｬ would
        ' give kiｬ, because no rule below handles a lone small ya, yu or yo. A small ｬ, ｭ or ｮ
        ' that doesn't follow one of the listed kana therefore stays in the output unchanged.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷｬ", "kya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷｭ", "kyu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷｮ", "kyo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼｬ", "sha")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼｭ", "shu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼｮ", "sho")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁｬ", "cha")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁｭ", "chu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁｮ", "cho")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾆｬ", "nya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾆｭ", "nyu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾆｮ", "nyo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋｬ", "hya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋｭ", "hyu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋｮ", "hyo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾐｬ", "mya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾐｭ", "myu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾐｮ", "myo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾘｬ", "rya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾘｭ", "ryu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾘｮ", "ryo")

        ' From here on each step replaces one kana. Order inside this block does not matter,
        ' because each pattern is a single katakana and the replacements are ASCII, which no later
        ' pattern matches.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｱ", "a")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｲ", "i")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｳ", "u")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｴ", "e")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｵ", "o")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ｶ", "ka")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｷ", "ki")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｸ", "ku")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｹ", "ke")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｺ", "ko")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ｻ", "sa")
        ' Spellings follow the Hepburn style: ｼ gives shi, ﾁ gives chi, ﾂ gives tsu and ﾌ gives
        ' fu.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｼ", "shi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｽ", "su")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｾ", "se")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｿ", "so")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾀ", "ta")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾁ", "chi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾂ", "tsu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾃ", "te")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾄ", "to")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾅ", "na")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾆ", "ni")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾇ", "nu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾈ", "ne")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾉ", "no")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾊ", "ha")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾋ", "hi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾌ", "fu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾍ", "he")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾎ", "ho")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾏ", "ma")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾐ", "mi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾑ", "mu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾒ", "me")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾓ", "mo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾔ", "ya")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾕ", "yu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾖ", "yo")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾗ", "ra")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾘ", "ri")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾙ", "ru")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾚ", "re")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾛ", "ro")

        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾜ", "wa")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｦ", "wo")

        ' ﾝ becomes a bare n with no separator. The vowels are already romanised by this point, so
        ' ﾝｱ comes out as na, the same as ﾅ.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ﾝ", "n")

        ' The long-vowel mark becomes an ASCII hyphen rather than a repeated vowel.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｰ", "-")

        ' Small vowels get an x prefix, so ｧ gives xa.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｧ", "xa")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｨ", "xi")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｩ", "xu")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｪ", "xe")
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｫ", "xo")

        ' The small tsu is handled after every syllable rule, so the kana after it is already
        ' romaji; here it is first written as a tt marker.
        str = System.Text.RegularExpressions.Regex.Replace(str, "ｯ", "tt")

        ' Replaces the marker plus the next lowercase letter with that letter twice. For ｶｯﾀ, the
        ' syllable rules give kaｯta, the marker step gives kattta, and here ttt becomes tt, so the
        ' result is katta. For ﾏｯﾁ, mattchi becomes macchi. A tt at the end or before a hyphen is
        ' left as it is, and any tt followed by a letter that was already in the input is
        ' rewritten the same way.
        str = System.Text.RegularExpressions.Regex.Replace(str, "tt([a-z])", "$1$1")

        Return str

    End Function

End Class
End Namespace
