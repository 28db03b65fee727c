Imports System.Data.SqlServerCe
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer

    Partial Public Class AB01FLayer

        ''' <summary>
        ''' 科目マスタメンテナンスで使う科目の一覧を検索する。
        ''' 見出し（大分類・中分類）、科目と補助科目、空き科目（科目名が空白の行）、
        ''' 業種で使う科目（レ）、既使用・必須の科目に分けて返す。
        ''' </summary>
        ''' <returns>科目情報リスト</returns>
        Public Function SearchKmkjhList() As KmkjhList
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                Dim result As New KmkjhList

                '基本情報
                Dim khnjh As T000_khnjh = New NichijouCommonFLayer().GetKhnjh("AB01")
                ' The three flags of the basic info filter the account list fetched next, and
                ' Gysh_kbn selects the rows for HjKnjkmkTbl. Rows are then split by three-space
                ' codes: blank Kmk_sub_cd and Kmk_cd is a major heading, only a blank Kmk_cd is a
                ' middle heading, a Kmk_cd with a name is an account or sub-account, and a Kmk_cd
                ' with a blank Hj_kmk_cd and an empty name is a free slot.
                result.KhnjhTbl = khnjh

                '兼業の設定で絞り込んだ全科目（コード順）
                Dim allList As List(Of T002_knjkmk) = GetKnjkmkTbl(CBool(khnjh.Fdsnchntikng_flg), CBool(khnjh.Nogykng_flg), CBool(khnjh.Szgenkaksn_flg))

                '大分類の見出し行
                result.KmkMainCdList = allList.Where(Function(k) k.Kmk_sub_cd = "   " AndAlso k.Kmk_cd = "   ").ToList()

                '中分類（科目区分）の見出し行
                result.KmkSubCdList = allList.Where(Function(k) k.Kmk_sub_cd <> "   " AndAlso k.Kmk_cd = "   ").ToList()

                '科目・補助科目（科目名のある行）
                result.KnjkmkTbl = allList.Where(Function(k) k.Kmk_cd <> "   " AndAlso k.Kmk_mei <> String.Empty).ToList()

                '空き科目（科目名が空白の科目行）
                result.EmptyKnjkmkCdList = allList.Where(Function(k) k.Kmk_cd <> "   " AndAlso k.Hj_kmk_cd = "   " AndAlso k.Kmk_mei = String.Empty).ToList()

                '業種で使う科目
                result.HjKnjkmkTbl = GetHjKnjkmkTbl(CByte(khnjh.Gysh_kbn), CBool(khnjh.Fdsnchntikng_flg), CBool(khnjh.Nogykng_flg), CBool(khnjh.Szgenkaksn_flg))

                '必須科目（システム管理の科目）
                result.HisuKmkCdList = result.KnjkmkTbl.Where(Function(k) k.Systmmng_flg).ToList()

                '既使用科目（仕訳で使われている科目、使用回数のある科目、必須科目）は削除できない
                Dim swkList As List(Of T001_swk) = New T001swkDLayer("AB01").SelectT001swk04List().T001_swklist
                Dim used As New HashSet(Of String)
                For Each swk As T001_swk In swkList
                    used.Add(swk.Krkt_kmk_cd & "/" & swk.Krkt_hj_kmk_cd)
                    used.Add(swk.Kskt_kmk_cd & "/" & swk.Kskt_hj_kmk_cd)
                    used.Add(swk.Krkt_kmk_cd & "/*")
                    used.Add(swk.Kskt_kmk_cd & "/*")
                Next
                result.SkjfkKmkCdList = result.KnjkmkTbl.Where(
                    Function(k)
                        ' System-managed rows and rows with a positive use count are undeletable,
                        ' whatever the journals hold.
                        If k.Systmmng_flg OrElse k.Use_cnt > 0 Then Return True
                        ' A parent row, which has a blank sub-account, is matched by the wildcard
                        ' key; a sub-account is matched only by its exact pair, so a sibling's use
                        ' does not lock it.
                        If k.Hj_kmk_cd = "   " Then Return used.Contains(k.Kmk_cd & "/*")
                        Return used.Contains(k.Kmk_cd & "/" & k.Hj_kmk_cd)
                    End Function).ToList()

                Return result

            Catch ex As Exception
                ' Application and system exceptions keep their type and message ID; anything else
                ' is logged and replaced by ZZM499E.
                If TypeOf ex Is BRASystemException OrElse TypeOf ex Is BRAApplicationException Then
                    Throw
                End If
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' 科目を削除する。
        ''' 補助科目は行を削除する。科目は空き科目に戻し（科目名・略称・税区分を空白にする）、
        ''' その補助科目を削除する。
        ''' </summary>
        ''' <param name="kmk">削除する科目</param>
        Public Sub DeleteKmk(ByVal kmk As T002_knjkmk)
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
            Dim tran As SqlCeTransaction = Nothing

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                tran = DBConnection.BeginTransaction()
                Dim dlayer As New T002knjkmkDLayer("AB01", tran)

                ' The row is re-read inside the transaction by its four key parts, and the later
                ' steps use this fresh row rather than the object passed in.
                Dim selIn As New T002knjkmkDLayer_SelectT002knjkmkIn
                selIn.Kmk_main_cd = kmk.Kmk_main_cd
                selIn.Kmk_sub_cd = kmk.Kmk_sub_cd
                selIn.Kmk_cd = kmk.Kmk_cd
                selIn.Hj_kmk_cd = kmk.Hj_kmk_cd
                Dim row As T002_knjkmk = dlayer.SelectT002knjkmk(selIn).T002_knjkmk

                '既に削除されている場合
                If row Is Nothing Then
                    ' As an application exception, AZM025E is rolled back and rethrown as is by
                    ' the catch block, not turned into ZZM499E.
                    Throw New BRAApplicationException("AZM025E", Nothing)
                End If

                ' The raw command is bound to the same transaction, so the bulk delete and the
                ' update below commit or roll back together; the three key parameters serve both
                ' branches.
                Dim cmd As SqlCeCommand = tran.Connection.CreateCommand()
                cmd.Transaction = tran
                cmd.Parameters.AddWithValue("@main", row.Kmk_main_cd)
                cmd.Parameters.AddWithValue("@sub", row.Kmk_sub_cd)
                cmd.Parameters.AddWithValue("@kmk", row.Kmk_cd)

                ' A Hj_kmk_cd of three spaces marks a parent account row; any other value is a
                ' sub-account row.
                If row.Hj_kmk_cd = "   " Then
                    '科目の補助科目を削除
                    cmd.CommandText = "DELETE FROM T002_knjkmk WHERE kmk_main_cd = @main AND kmk_sub_cd = @sub AND kmk_cd = @kmk AND hj_kmk_cd <> '   '"
                    ' The not-equal condition removes every sub-account under this account but
                    ' keeps the parent row itself for the update below.
                    cmd.ExecuteNonQuery()

                    '科目を空き科目に戻す
                    row.Kmk_mei = String.Empty
                    ' After this reset the row meets the free-slot rule in SearchKmkjhList
                    ' (account code set, blank sub-account code, empty name), so it is listed as a
                    ' free slot again; its codes stay, Hj_kbn becomes 2, and the use count and the
                    ' two amount fields become zero.
                    row.Kwd_roman_mei = String.Empty
                    row.Kwd_kana_mei = String.Empty
                    row.Shhz_kbn = Nothing
                    row.Hj_kbn = 2
                    row.Use_cnt = 0
                    row.Krkt_kaiszndk_kngk = 0
                    row.Kskt_kaiszndk_kngk = 0
                    row.Sishksn_date = DateTime.Now
                    row.Sishksnusr_mei = UserInfo.UserId
                    dlayer.UpdateT002knjkmk(New T002knjkmkDLayer_UpdateT002knjkmkIn With {.T002_knjkmk = row})
                Else
                    '補助科目を削除
                    cmd.Parameters.AddWithValue("@hj", row.Hj_kmk_cd)
                    ' Only this one sub-account row is deleted; the parent account and its other
                    ' sub-accounts stay.
                    cmd.CommandText = "DELETE FROM T002_knjkmk WHERE kmk_main_cd = @main AND kmk_sub_cd = @sub AND kmk_cd = @kmk AND hj_kmk_cd = @hj"
                    cmd.ExecuteNonQuery()
                End If

                tran.Commit()

            Catch ex As Exception
                If tran IsNot Nothing Then
                    ' The rollback undoes the raw delete and the update together.
                    tran.Rollback()
                End If
                If TypeOf ex Is BRASystemException OrElse TypeOf ex Is BRAApplicationException Then
                    Throw
                End If
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class

End Namespace
