Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer

Partial Public Class AC01Flayer

#Region "public放"
    ''' <summary>
    ''' 開始残高の検索
    ''' 基本情報、使用する勘定科目（大分類・中分類の見出しを含む、コード順）、仕訳、大分類の一覧を返す。
    ''' </summary>
    ''' <returns>開始残高設定の表示情報</returns>
    ''' <remarks></remarks>
    Public Function SearchKaishizan() As SearchKnjkmkList
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim result As New SearchKnjkmkList

            '基本情報
            Dim khnjh As T000_khnjh = New NichijouCommonFLayer().GetKhnjh("AC01")
            result.khnjhtbl = khnjh

            '使用する勘定科目（表示区分が使用の科目・補助科目）
            Dim kmkList As List(Of T002_knjkmk) = New NichijouCommonFLayer().SearchKnjkmkList(CInt(khnjh.Gysh_kbn), CBool(khnjh.Fdsnchntikng_flg), _
                                                                                             CBool(khnjh.Nogykng_flg), CBool(khnjh.Szgenkaksn_flg), "AC01")
            '大分類・中分類の見出し
            Dim headList As List(Of T002_knjkmk) = New Flayer.AB01FLayer().GetKnjkmkTbl(CBool(khnjh.Fdsnchntikng_flg), CBool(khnjh.Nogykng_flg), CBool(khnjh.Szgenkaksn_flg)) _
                                                   .Where(Function(k) k.Kmk_cd = "   ").ToList()

            ' Headings are rows whose Kmk_cd is the blank code. Blank rows are dropped from
            ' kmkList so headings come only from headList and appear once. Sorting on the four
            ' codes puts each heading beside the accounts sharing its Kmk_main_cd and Kmk_sub_cd.
            result.knjkmktbl = headList.Concat(kmkList.Where(Function(k) k.Kmk_cd <> "   ")) _
                               .OrderBy(Function(k) k.Kmk_main_cd).ThenBy(Function(k) k.Kmk_sub_cd) _
                               .ThenBy(Function(k) k.Kmk_cd).ThenBy(Function(k) k.Hj_kmk_cd).ToList()
            ' Headings with Kmk_sub_cd also blank form the major-classification list. Middle
            ' headings, which have Kmk_sub_cd filled and Kmk_cd blank, are excluded.
            result.kmkkbncodelist = headList.Where(Function(k) k.Kmk_sub_cd = "   ").ToList()

            '仕訳（仕訳がある場合は開始日を変更できない）
            result.swktbl = New T001swkDLayer("AC01").SelectT001swk04List().T001_swklist

            Return result
        Catch ex As Exception
            ' BRA exceptions are rethrown unchanged with their stack. Any other exception is
            ' logged once and replaced by BRASystemException "ZZM499E", so callers see only these
            ' two types.
            If TypeOf ex Is BRASystemException OrElse TypeOf ex Is BRAApplicationException Then
                Throw
            End If
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Throw New BRASystemException("ZZM499E", Nothing)
        Finally
            ' Runs on success and on failure, pairing with the start log.
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region

End Class

End Namespace
