Namespace Flayer

    ''' <summary>
    ''' 各年版のSDFのテーブル数（SDFのバージョンチェックに使う）
    ''' </summary>
    ''' <remarks>
    ''' 2014年版は 84（ConvKaikSdf2014to2015 のチェック値）。2013年版はそこから 2013⇒2014 の変換で
    ''' 作成される T020_sdfver を除いた数。
    ''' </remarks>
    Public Enum SDF_VER_INFO As Integer
        ''' <summary>2013年版のテーブル数</summary>
        Sdf_ver_navi_no_2013 = 83
    End Enum

End Namespace
