Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Flayer

    Partial Public Class AA01FLayer

        ''' <summary>
        ''' 使用できなくなった税区分を勘定科目（T002）から外す（税区分を空白にする）
        ''' </summary>
        ''' <param name="available税区分">使用可能な税区分のコレクション</param>
        ''' <remarks></remarks>
        Public Sub ClearNotAvailable税区分CodesOfT002(ByVal available税区分 As SortedZeikubunCodeCollection)
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tra As SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
                ' One transaction spans the whole scan, so either every affected account is
                ' cleared or, on any failure, none is.
                tra = DBConnection.BeginTransaction()
                Dim t002F As New T002knjkmkDLayer("AA04", tra)
                For Each kmk As T002_knjkmk In t002F.SelectT002knjkmk37List().T002_knjkmklist
                    ' Blank codes count as available, so only rows holding a code missing from the
                    ' collection are updated; other rows are not written at all and keep their
                    ' Sishksn_date.
                    If Not IsAvailable(available税区分, kmk.Shhz_kbn) Then
                        kmk.Shhz_kbn = Nothing
                        kmk.Sishksn_date = DateTime.Now
                        t002F.UpdateT002knjkmk(New T002knjkmkDLayer_UpdateT002knjkmkIn With {.T002_knjkmk = kmk})
                    End If
                Next
                tra.Commit()
            Catch bsex As Exception
                If tra IsNot Nothing Then
                    ' The rollback also undoes updates made in earlier loop passes before the
                    ' failure; the exception is then rethrown unchanged.
                    tra.Rollback()
                End If
                Throw
            Finally
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 使用できなくなった税区分を仕訳事例（T003）から外す（借方・貸方の税区分を空白にする）
        ''' </summary>
        ''' <param name="available税区分">使用可能な税区分のコレクション</param>
        ''' <remarks></remarks>
        Public Sub ClearNotAvailable税区分CodesOfT003仕訳事例(ByVal available税区分 As SortedZeikubunCodeCollection)
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim tra As SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
                ' The same single-transaction rule as the account cleanup applies: all journal
                ' examples are cleared together or not at all.
                tra = DBConnection.BeginTransaction()
                Dim t003F As New T003swkjrDLayer("AA04", tra)
                For Each jr As T003_swkjr In t003F.SelectT003swkjr01List().T003_swkjrlist
                    Dim krkt As Boolean = IsAvailable(available税区分, jr.Krkt_z_kbn)
                    Dim kskt As Boolean = IsAvailable(available税区分, jr.Kskt_z_kbn)
                    ' Each side is checked on its own, and a row is written once even if both
                    ' sides change. Example: the debit code is available and the credit code is
                    ' not, so only Kskt_z_kbn becomes Nothing and the debit code stays.
                    If Not (krkt AndAlso kskt) Then
                        If Not krkt Then jr.Krkt_z_kbn = Nothing
                        If Not kskt Then jr.Kskt_z_kbn = Nothing
                        t003F.UpdateT003swkjr(New T003swkjrDLayer_UpdateT003swkjrIn With {.T003_swkjr = jr})
                    End If
                Next
                tra.Commit()
            Catch bsex As Exception
                If tra IsNot Nothing Then
                    tra.Rollback()
                End If
                Throw
            Finally
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 税区分が空白か、使用可能なコレクションに含まれていればTrue
        ''' </summary>
        Private Shared Function IsAvailable(ByVal available税区分 As SortedZeikubunCodeCollection, ByVal code As Byte?) As Boolean
            ' A missing code always passes, so a blank tax class is never treated as unavailable.
            If Not code.HasValue Then
                Return True
            End If
            ' The whole collection is scanned until a match, with each IDNumber compared after
            ' CByte; with an empty collection every non-blank code is unavailable and gets
            ' cleared.
            Return available税区分.Any(Function(z As ZeikubunCode) CByte(z.IDNumber) = code.Value)
        End Function

    End Class

End Namespace
