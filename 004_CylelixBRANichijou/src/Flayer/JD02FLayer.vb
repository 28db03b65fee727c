' Fetches T114_gnkssn ledger rows through T114gnkssnDlayer and keeps only those whose Gysh_bnr_cd
' fits the flags and Gysh_kbn of a T000_khnjh record. SearchGnkssnList fixes the query input, runs
' SelectT114gnkssn03List, then passes the rows to selectGnkssnBykngAndGysh, which also works on
' any list given to it. Failures leave the search as BRASystemException.
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports System.Data.SqlServerCe

Namespace Flayer
Public Class JD02FLayer

    '[ADD S] 2011/03/14
#Region "共有クラス"
    ''' <summary>最上位のNLoggerクラス</summary>
    ''' <remarks></remarks>
    Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
#End Region
    '[ADD E] 2011/03/14

    '開始:2012/09/28【BTS分類表対応】
#Region "情報を取得する"

    ''' <summary>
    ''' 元帳一覧取得
    ''' </summary>
    ''' <param name="pT000_khnjh"></param>
    ''' <remarks></remarks>
    Public Function SearchGnkssnList(ByVal pT000_khnjh As T000_khnjh) As List(Of T114_gnkssn)
        ' Every log entry from this call is tagged with the method name held here.
        Dim trace_header As String = (System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Try
            _logger.WriteInfoLog(trace_header, "METHOD_START", Nothing, Nothing)

            Dim T114Dlayer As New T114gnkssnDlayer("JD02", Nothing)

            Dim In03Dlayer As New Bean.T114gnkssnDLayer_SelectT114gnkssn03ListIn
            In03Dlayer.Swk_trk_umu_kbn = 3 '（未反映）

            In03Dlayer.Hnnbn_shkyk_gk_kngk = 0D

            ' Only the T114_gnkssnlist property of the result is used below.
            Dim Out03Dlayer = T114Dlayer.SelectT114gnkssn03List(In03Dlayer)

            'ver1.1 List型に変換
            Dim T114_gnkssnlist = Out03Dlayer.T114_gnkssnlist
            'List型に変換
            Dim newT114gnkssnList As New List(Of T114_gnkssn)

            '元帳選別処理
            newT114gnkssnList = selectGnkssnBykngAndGysh(T114_gnkssnlist, pT000_khnjh)
            Return newT114gnkssnList

        Catch ue As BRASystemException
            ' Passed on unchanged so its own message code is kept instead of being replaced by
            ' ZZM499E.
            Throw ue
        Catch ex As Exception
            _logger.WriteErrorLog(trace_header, ex, "ZZM499E", Nothing)
            ' Other exceptions are logged with full details first, then replaced by one carrying
            ' only the code, so callers see a single exception type.
            Throw New BRASystemException("ZZM499E", Nothing)
        Finally
            ' Runs on success and failure alike, so each METHOD_START log gets a matching
            ' METHOD_END.
            _logger.WriteInfoLog(trace_header, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' 元帳選別処理
    ''' </summary>
    ''' <param name="tmpGnkssnTbl"></param>
    ''' <param name="khnjh"></param>
    ''' <remarks></remarks>
    Public Function selectGnkssnBykngAndGysh(ByVal tmpGnkssnTbl As List(Of T114_gnkssn), ByVal khnjh As T000_khnjh) As List(Of T114_gnkssn)
        '開始 ↓2013/07/24 【障害票№682】
        If khnjh.Fdsnchntikng_flg = True AndAlso khnjh.Nogykng_flg = True Then
            ' Both flags set: codes 1, 2 and 3 pass whatever Gysh_kbn is; codes 1, 2, 4 keep 1 and
            ' 2.
            tmpGnkssnTbl = (From k In tmpGnkssnTbl Where k.Gysh_bnr_cd = 1 _
                                                  Or k.Gysh_bnr_cd = 2 _
                                                  Or k.Gysh_bnr_cd = 3).ToList
        ElseIf khnjh.Fdsnchntikng_flg = True AndAlso khnjh.Nogykng_flg = False Then
            ' Only Fdsnchntikng_flg set: Gysh_kbn 9 keeps codes 2 and 3, any other value keeps 1
            ' and 2.
            If khnjh.Gysh_kbn = 9 Then
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                                                      (k.Gysh_bnr_cd = 3 Or k.Gysh_bnr_cd = 2)).ToList
            Else
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                                                      (k.Gysh_bnr_cd = 1 Or k.Gysh_bnr_cd = 2)).ToList
            End If
        ElseIf khnjh.Fdsnchntikng_flg = False AndAlso khnjh.Nogykng_flg = True Then
            ' Only Nogykng_flg set: Gysh_kbn 8 keeps codes 2 and 3, any other value keeps 1 and 3.
            If khnjh.Gysh_kbn = 8 Then
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                                             (k.Gysh_bnr_cd = 3 Or k.Gysh_bnr_cd = 2)).ToList()
            Else
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                              (k.Gysh_bnr_cd = 1 Or k.Gysh_bnr_cd = 3)).ToList()
            End If
        Else
            ' Neither flag set: one code passes, 8 keeps 2, 9 keeps 3, anything else keeps 1;
            ' Gysh_kbn 5 over codes 1, 2, 3 returns only the code 1 row.
            If khnjh.Gysh_kbn = 8 Then
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                              k.Gysh_bnr_cd = 2).ToList()
            ElseIf khnjh.Gysh_kbn = 9 Then
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                              k.Gysh_bnr_cd = 3).ToList()
            Else
                tmpGnkssnTbl = (From k In tmpGnkssnTbl Where _
                             k.Gysh_bnr_cd = 1).ToList()
            End If
        End If
        ' Each branch builds a new list with ToList, keeping input order; empty input returns an
        ' empty list.
        Return tmpGnkssnTbl
    End Function
#End Region
    '終了:2012/09/28【BTS分類表対応】
End Class
End Namespace
