Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.BRKSCommon.Common

Namespace Global.Cylelix.BRA.BRKSCommon.Flayer

    ''' <summary>
    ''' 決算共通Ｆレイヤー
    ''' </summary>
    Public Class KessanCommonFLayer

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' 決算共通のセッションに値を設定して処理を実行し、終了後に元の値へ戻す
        ''' </summary>
        ''' <param name="attributes">設定するセッションのキーと値</param>
        ''' <param name="action">実行する処理</param>
        Public Sub UsingBRKSSession(attributes As List(Of KeyValuePair(Of String, Object)), action As Action)
            ' Prior values are captured key by key before each overwrite so the Finally block can
            ' put them back.
            Dim saved As New List(Of KeyValuePair(Of String, Object))
            For Each attribute As KeyValuePair(Of String, Object) In attributes
                ' A key absent before is saved as Nothing. If a key appears twice, the second
                ' entry saves the first entry's new value: with original O and values A then B,
                ' restoring sets O then A, leaving A.
                saved.Add(New KeyValuePair(Of String, Object)(attribute.Key, BRASession.GetAttribute(attribute.Key)))
                BRASession.SetAttribute(attribute.Key, attribute.Value)
            Next
            Try
                action()
            Finally
                ' Runs even when the action throws; the exception still propagates after the
                ' restore.
                For Each attribute As KeyValuePair(Of String, Object) In saved
                    ' A saved Nothing means the key is removed rather than set, so a key that was
                    ' absent before is absent again.
                    If attribute.Value Is Nothing Then
                        BRASession.RemoveAttribute(attribute.Key)
                    Else
                        BRASession.SetAttribute(attribute.Key, attribute.Value)
                    End If
                Next
            End Try
        End Sub

        ''' <summary>
        ''' 改定償却率を適用する資産か判定する
        ''' </summary>
        ''' <param name="asset">減価償却資産</param>
        ''' <returns>
        ''' 改定取得価額がある、または調整前償却額が償却保証額に満たない（定率法で改定償却率に切り替わる）場合 True
        ''' </returns>
        Public Shared Function Is改定償却率適用資産(asset As T114_gnkssn) As Boolean
            ' A missing asset is never treated as using the revised rate.
            If asset Is Nothing Then
                Return False
            End If
            ' Any positive revised acquisition amount is enough; the guarantee comparison is
            ' skipped.
            If asset.Kit_shtk_kngk.GetValueOrDefault() > 0D Then
                Return True
            End If
            Dim hoshoGaku As Decimal = asset.Shkyk_hsho_kngk.GetValueOrDefault()
            ' Example: a guarantee of 100,000 with a pre-adjustment amount of 80,000 gives True; a
            ' guarantee of 0 or no value gives False whatever the amount.
            Return hoshoGaku > 0D AndAlso asset.Chsemae_hsho_kngk.GetValueOrDefault() < hoshoGaku
        End Function
    End Class
End Namespace
