Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BI02Form

#Region "型"
    ''' <summary>借方・貸方の区分</summary>
    Private Enum KariKataKbn
        ''' <summary>
        ''' Debit is 1 and credit is 2, the same side numbers that the NEXT handler passes as
        ''' literals to CheckKmkSame and the sub-account panel updates.
        ''' </summary>
        KARIKATA = 1
        KASHIKATA = 2
    End Enum
#End Region

#Region "イベント"
    ''' <summary>
    ''' 画面ロード時の処理
    ''' </summary>
    Private Sub BI02Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '入力ロックの確認と基本情報の取得
            Dim commonPLayer As New NichijouCommonPLayer
            commonPLayer.GetSwkLockKnjkmk(Me, "BI02")
            ' The session values are read only after GetSwkLockKnjkmk has run. If an attribute is
            ' absent, CType yields Nothing and the use of _khnjhTbl below throws into the Catch
            ' block.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _nyryklockTbl = CType(BRASession.GetAttribute("NCJ.IF_NyryklockTbl"), T009_nyryklock)
            _t006CodeRecordList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))

            '科目とメニュー入力マスタの取得
            Dim commonFLayer As New NichijouCommonFLayer
            ' The account list is filtered by the business-info flags, so _khnjhTbl must be loaded
            ' first.
            _knjkmkTbl = commonFLayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "BI02")
            _mnnyrykTbl = New BI02Flayer().SearchMenuInputList()

            InitForm()
            ' 0 is the first step number; the TIME branch of NEXT later calls this with 1.
            UpdateTrhkBrList(0)
        Catch ex As Exception
            ' The Finally block still logs METHOD_END after an error.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
