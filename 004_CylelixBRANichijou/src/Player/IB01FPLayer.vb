' Prints, in the background, a batch of files whose list is read from the session. For each list
' item it checks the file, opens it and prints up to three report categories. The outcome of each
' item (error ID, message arguments, error flag, printed flag) is written back onto that item, and
' the list is then stored in the session again. Per-item steps must run in order: close the
' current file, run the checks, open this item's file, then print. The shared layer objects and
' session keys carry the open-file state from one item to the next.
Imports System.ComponentModel
Imports Cylelix.BRA.BRKSCommon.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player

	''' <summary>
	''' [I-B-01]参照・印刷(一括印刷)のPlayerクラス
	''' </summary>
	''' <remarks></remarks>
	Public Class IB01FPLayer

#Region "定数宣言"

		''' <summary>
		''' Program ID passed to the layer constructor, the file open and close calls, the data
		''' fetch, the print calls and FixLegacyBugEffect.
		''' </summary>
		Private Const CON_PGID As String = "IB01F"

#End Region

#Region "メンバー変数宣言"

		''' <summary>共通ロジック</summary>
		Private _logger As BRALogger

		''' <summary>共通ロジック</summary>
		Private _jimuLogger As BRAJimuLogger

		''' <summary>IB01Fレイヤクラス</summary>
		Private _fLayer As IB01FLayer
		''' <summary>Sdfファイル操作処理のFLayerクラス</summary>
		Private _sdfComFLayer As SdfFileCommonFLayer
		''' <summary>決算書ファイルのヘッダ情報</summary>
		Private _khnjhTbl As T000_khnjh

#End Region

#Region "コンストラクタ"

		''' <summary>
		''' コンストラクタ
		''' </summary>
		''' <remarks></remarks>
		Public Sub New()

			' Both loggers are labelled with the declaring type's name, obtained through
			' reflection.
			Me._logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

			Me._jimuLogger = New BRAJimuLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

			_fLayer = New IB01FLayer(CON_PGID)

			_sdfComFLayer = New SdfFileCommonFLayer()

		End Sub

#End Region

#Region "PLayer"

		''' <summary>
		''' BackgroundWorkerにて印刷
		''' </summary>
		''' <param name="bgWorker">バックグラウンドワーカー</param>
		''' <param name="braApp">Applicationクラス</param>
		''' <remarks></remarks>
		Public Sub DoPrint(ByVal bgWorker As System.ComponentModel.BackgroundWorker, _
											 ByVal braApp As IBRAApplication)

			Dim CON_METHODNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

			Dim printFlg As Boolean

			' Records whether any category produced output for the current item; it is reset at
			' the start of every item.
			printFlg = False
			Try
				Me._logger.WriteInfoLog(CON_METHODNAME, "METHOD_START")

				Dim sys As Hitachi.Cocktail.NXpand.Manage.NXMessage = _
					Hitachi.Cocktail.NXpand.Manage.NXMessage.GetInstance()

				'一括対象年月リスト
				Dim batchList As List(Of IB01BatchList) = _
						DirectCast(BRASession.GetAttribute("NCJ.IF_IB01BatchList"), List(Of IB01BatchList))
				'全施設情報
				Dim allIdxList As List(Of T500_idx) = _
						DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTblAll"), List(Of T500_idx))
				'印刷情報
				Dim ib01List As IB01List = _
						DirectCast(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

				' The sort choice is captured once before the loop because the print calls can
				' overwrite this key. It is set again before each category and removed after the
				' loop.
				Dim selectedSort As String = CType(BRKSCommon.Common.BRASession.GetAttribute("KSC.IF_LIST_SORT_IDX"), String)
				Dim errMsg As String
				For i As Integer = 0 To batchList.Count - 1

					' Cancellation is checked only between items, so items not yet reached keep
					' whatever state they had.
					If bgWorker.CancellationPending = True Then
						Exit For
					End If
					' "/" gives a Double here, so with 3 items and i=1 the value is 33.33, which
					' CInt turns into 33. The final 100 is reported after the loop.
					bgWorker.ReportProgress(CInt((i / batchList.Count) * 100))

					Dim IB01Dao As IB01BatchList = batchList(i)
					printFlg = False
					'一括印刷のチェック
					Try
						'ファイルの存在チェック
						errMsg = Me._fLayer.CheckFileExist(IB01Dao.AbsolutePath, IB01Dao.FileNm)

						'エラーメッセージを取得
						If errMsg <> "" Then
							' The error is logged, the item is marked with AZM054E and the file
							' name as argument, and the loop moves to the next item. HasPrinted is
							' not changed on this path.
							Me._jimuLogger.WriteInfoLog(CON_METHODNAME, MakeMessage(IB01Dao.FileNm, sys.GetMessageInfo(errMsg).GetMessage))
							IB01Dao.ErrMsgID = "AZM054E"
							IB01Dao.ErrMsgStr = New String() {IB01Dao.FileNm}
							IB01Dao.HasErrFlg = True
							Continue For
						End If

						'SDFファイルの検証
						If Not NichijouCommon.verifySdf(System.IO.Path.Combine(IB01Dao.AbsolutePath, IB01Dao.FileNm)) Then
							Me._jimuLogger.WriteInfoLog(CON_METHODNAME, Me.MakeMessage(IB01Dao.FileNm, sys.GetMessageInfo("IBM037E").GetMessage(IB01Dao.FileNm)))
							IB01Dao.ErrMsgID = "IBM037E"
							IB01Dao.ErrMsgStr = New String() {IB01Dao.FileNm}
							IB01Dao.HasErrFlg = True
							Continue For
						End If

						' The file currently open, as recorded in the session, is closed before
						' this item is opened.
						_khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

						Dim nowIdxDao As T500_idx = _
								DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
						_sdfComFLayer.CloseKkSdfFile(CON_PGID, nowIdxDao, _khnjhTbl)
						'２次対象
						Dim relativePath As String = Me._sdfComFLayer.GetMasterRelativePath(IB01Dao.AbsolutePath, False)

						'昭和２年以前のデータの場合
						If IB01Dao.HtFlg = True Then
							IB01Dao.HasErrFlg = True
							IB01Dao.ErrMsgID = "IBM012E"
							IB01Dao.ErrMsgStr = New String() {IB01Dao.FileNm}
							Continue For
						End If

						' Continue For inside this block still runs the Finally, so the opened
						' file is closed on every path. Rethrown exceptions reach the per-item
						' catch and produce AZM054E.
						Try
							'基本情報を開く
							Me._fLayer.OpenSdfForT000Khnjh(IB01Dao.AbsolutePath, IB01Dao.FileNm)

							Dim comPLayer As NichijouCommonPLayer
							comPLayer = New NichijouCommonPLayer

							'年度をチェック
							If comPLayer.CheckFileVer(Me._fLayer.SearchKhnjhList) = True Then
							Else
								IB01Dao.ErrMsgID = "AZM034E"
								IB01Dao.ErrMsgStr = Nothing
								IB01Dao.HasErrFlg = True
								Continue For
							End If

							'新しいSDFファイルのデータか
							Dim NewerSdfDataFlg As Boolean? = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_NEWERSDFDATA_FLG"), Boolean?)
							If NewerSdfDataFlg = True Then
								IB01Dao.ErrMsgID = "AZM034E"
								IB01Dao.ErrMsgStr = Nothing
								IB01Dao.HasErrFlg = True
								Continue For
							End If
						Catch ex As Exception
							Throw
						Finally
							'SDFファイルを閉じる
							Me._fLayer.CloseSdfForT000Khnjh()
						End Try

						Dim absoluteFileName As String = IB01Dao.AbsolutePath & "\" & IB01Dao.FileNm
						Try
							'SDFファイルのバージョンアップ
							absoluteFileName = NichijouCommon.SdfVersionUp(Nothing, absoluteFileName)
						Catch ex1 As BRAApplicationException
							' Application and system exceptions carry their own message ID and
							' arguments, which are copied onto the item. Any other exception falls
							' through to the per-item catch.
							Me._jimuLogger.WriteInfoLog(CON_METHODNAME, MakeMessage(IB01Dao.FileNm, ex1.Message()))
							IB01Dao.ErrMsgID = ex1.MessageID
							IB01Dao.ErrMsgStr = ex1.GetMessageArgs()
							IB01Dao.HasErrFlg = True
							Continue For
						Catch ex2 As BRASystemException
							Me._jimuLogger.WriteInfoLog(CON_METHODNAME, MakeMessage(IB01Dao.FileNm, ex2.Message()))
							IB01Dao.ErrMsgID = ex2.MessageID
							IB01Dao.ErrMsgStr = ex2.GetMessageArgs()
							IB01Dao.HasErrFlg = True
							Continue For
						Finally

						End Try
						' Opens this item's file using the relative path computed before the
						' checks.
						Me._sdfComFLayer.OpenKkSdfFile(CON_PGID, relativePath, IB01Dao.AbsolutePath, IB01Dao.FileNm, IB01Dao.BkMei)
						'DBコネクションを取得する
						If DBConnection.CanGetConnection Then
							Dim currentConnection As System.Data.IDbConnection = DBConnection.GetConnection
							braApp.FixLegacyBugEffect(currentConnection, CON_PGID)
						End If

						'基本情報
						BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_KhnjhTbl", _
												  CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh))
						'コードテーブル
						BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_CDTBL", _
												  CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd)))

						'○土地情報の印刷があるか
						If ib01List.PrintTargetPublic = "○" Then
							BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_LIST_SORT_IDX", selectedSort)
							Dim listData As List(Of T114_gnkssn) = BRKSCommon.Flayer.PJA01PrintFLayer.GetT114Data(CON_PGID, 1, 0)
							If listData.Count > 0 Then
								BRKSCommon.Player.PJA01PrintPLayer.PrintPJA01(CON_PGID, 1)
								printFlg = True
							End If
						End If

						'○家屋・償却資産の印刷があるか
						If ib01List.PrintTargetRealEstate = "○" Then
							BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_LIST_SORT_IDX", selectedSort)
							Dim listData As List(Of T114_gnkssn) = BRKSCommon.Flayer.PJA01PrintFLayer.GetT114Data(CON_PGID, 2, 0)
							If listData.Count > 0 Then
								BRKSCommon.Player.PJA01PrintPLayer.PrintPJA01(CON_PGID, 2)
								printFlg = True
							End If
						End If

						'○農業用動産の印刷があるか
						If ib01List.PrintTargetAgriculture = "○" Then
							BRKSCommon.Common.BRASession.SetAttribute("KSC.IF_LIST_SORT_IDX", selectedSort)
							Dim listData As List(Of T114_gnkssn) = BRKSCommon.Flayer.PJA01PrintFLayer.GetT114Data(CON_PGID, 3, 0)
							If listData.Count > 0 Then
								BRKSCommon.Player.PJA01PrintPLayer.PrintPJA01(CON_PGID, 3)
								printFlg = True
							End If
						End If

					Catch ex As Exception
						' Any other failure marks the item with AZM054E and sets it as not
						' printed.
						Me._jimuLogger.WriteInfoLog(CON_METHODNAME, MakeMessage(IB01Dao.FileNm, ex.Message()))
						IB01Dao.ErrMsgID = "AZM054E"
						IB01Dao.ErrMsgStr = New String() {IB01Dao.FileNm}
						IB01Dao.HasErrFlg = True
						IB01Dao.HasPrinted = False
						Continue For
					End Try

					' A checked item with no rows in any selected category ends up with no error
					' and HasPrinted False.
					IB01Dao.HasErrFlg = False
					IB01Dao.HasPrinted = printFlg
					IB01Dao = Nothing
				Next

				BRKSCommon.Common.BRASession.RemoveAttribute("KSC.IF_LIST_SORT_IDX")

				' The list is written back so the caller can read each item's result.
				BRASession.SetAttribute("NCJ.IF_IB01BatchList", batchList)

				'開きっぱなしになるといやなのでIF項目に戻す
				_khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
				Dim idxDao As T500_idx = _
					DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)
				' The last opened file is closed. Failures here are ignored so that the completion
				' progress is still reported.
				Try
					_sdfComFLayer.CloseKkSdfFile(CON_PGID, idxDao, _khnjhTbl)
				Catch ex As Exception
				End Try

				If bgWorker.CancellationPending <> True Then
					bgWorker.ReportProgress(100)
				End If

			Catch ex As Exception
				' Errors outside the per-item handling are logged as ZZM499E and then passed to
				' the shared exception handler.
				Me._logger.WriteErrorLog(CON_METHODNAME, ex, "ZZM499E")
				Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Nothing, ex)

			Finally
				Me._logger.WriteInfoLog(CON_METHODNAME, "METHOD_END")
			End Try

		End Sub

		''' <summary>
		''' メッセージに出力用ファイル名をマージ
		''' </summary>
		''' <param name="fileNm">ファイル名</param>
		''' <param name="msg">メッセージ内容</param>
		''' <returns>前後名称文字列付きメッセージ</returns>
		''' <remarks></remarks>
		Private Function MakeMessage(ByVal fileNm As String, ByVal msg As String) As String

			Dim CON_METHODNAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

			Try
				Me._logger.WriteInfoLog(CON_METHODNAME, "METHOD_START")

				' For example, file "A.sdf" with message "X" gives "減価償却一括印刷[A.sdf]X", with no
				' separator between the bracket and the message.
				Return "減価償却一括印刷" & "[" & fileNm & "]" & msg

			Catch ex As Exception
				Throw

			Finally
				Me._logger.WriteInfoLog(CON_METHODNAME, "METHOD_END")

			End Try

		End Function

#End Region

	End Class

End Namespace
