Imports Cylelix.BRA.Common.Common

Namespace Flayer

    Partial Public Class AB02FLayer

        ''' <summary>
        ''' @メソッド名 : タイトル科目の更新(UpdateTitle)
        ''' @機能概要 : [機能]元帳に表示中のタイトル科目（セッション）を更新後の科目に置き換える
        ''' </summary>
        ''' <param name="knjkmk">[IN]更新後の科目</param>
        ''' <param name="khnjhTbl">[IN]基本情報</param>
        ''' <remarks></remarks>
        Private Sub UpdateTitle(ByVal knjkmk As T002_knjkmk, ByVal khnjhTbl As T000_khnjh)
            Dim logHead As String = System.Reflection.MethodBase.GetCurrentMethod.Name
            Try
                _logger.WriteInfoLog(logHead, "METHOD_START", Nothing, Nothing)

                ' sameKey matches only when all four codes (Kmk_main_cd, Kmk_sub_cd, Kmk_cd,
                ' Hj_kmk_cd) are equal to the updated account's. A Nothing entry never matches, so
                ' a missing session value or list element is skipped.
                Dim sameKey As Func(Of T002_knjkmk, Boolean) =
                    Function(k) k IsNot Nothing AndAlso k.Kmk_main_cd = knjkmk.Kmk_main_cd AndAlso k.Kmk_sub_cd = knjkmk.Kmk_sub_cd _
                                AndAlso k.Kmk_cd = knjkmk.Kmk_cd AndAlso k.Hj_kmk_cd = knjkmk.Hj_kmk_cd

                ' TryCast gives Nothing when the key is absent or holds another type. The title is
                ' then left untouched, as it is when the updated account is a different one.
                Dim titleKmk As T002_knjkmk = TryCast(Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.IF_TitleKmk"), T002_knjkmk)
                If sameKey(titleKmk) Then
                    Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_TitleKmk", knjkmk)
                End If

                Dim titleKmkList As List(Of T002_knjkmk) = TryCast(Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.IF_TitleKmkList"), List(Of T002_knjkmk))
                If titleKmkList IsNot Nothing Then
                    ' FindIndex returns -1 when nothing matches, so nothing is written. Only the
                    ' first matching entry is replaced, and any later duplicates stay as they
                    ' were.
                    Dim index As Integer = titleKmkList.FindIndex(Function(k) sameKey(k))
                    If index >= 0 Then
                        titleKmkList(index) = knjkmk
                    End If
                End If
            Finally
                ' There is no Catch, so exceptions reach the caller, and the end log is still
                ' written.
                _logger.WriteInfoLog(logHead, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class

End Namespace
