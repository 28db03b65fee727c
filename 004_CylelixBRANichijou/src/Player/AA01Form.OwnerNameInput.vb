' Handles two user events on AA01Form: a click on RdiJndshhizFlg2, which may warn and then resets
' and enables the RdiJndshhizKbn options, and text changes in TxtJgynusiMei, which clear related
' state when blank and move focus once long enough. Both handlers log entry and exit, and
' exceptions go to BRAExceptionHandler rather than escaping the event.
Imports System.Data.SqlServerCe
Imports NichijouCommon = Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports NXDateFormat.DateFormatFactory
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player

Namespace Player
Partial Public Class AA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    ''' <summary>
    ''' 処理対象判定結果区分②クリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RdiJndshhizFlg2_Click(sender As System.Object, e As System.EventArgs) Handles RdiJndshhizFlg2.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Warning AAM006W appears only when _sinnkiFlg is set and RdiTndshhizFlg2 is
            ' unchecked; it does not stop the steps below.
            If _sinnkiFlg = True AndAlso Me.RdiTndshhizFlg2.Checked = False Then
                BRAMsgBox.Show(Me, "AAM006W", New String() {})
            End If

            ' Gives the pair a default choice of RdiJndshhizKbn1 and enables both options so the
            ' user can change it.
            Me.RdiJndshhizKbn1.Checked = True
            Me.RdiJndshhizKbn1.Enabled = True

            Me.RdiJndshhizKbn2.Enabled = True

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 事業主名入力後処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtJgynusiMei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtJgynusiMei.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim tmpText As String

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Trimming makes text of only spaces count as empty; for example "  " trims to length
            ' 0, clearing TxtJgynusiKana and _lastCaptured.
            tmpText = NXStringUtil.Trim(Me.TxtJgynusiMei.Text)
            If tmpText.Length = 0 Then
                Me.TxtJgynusiKana.Text = String.Empty
                Me._lastCaptured = String.Empty
            End If

            ' Uses the untrimmed text, so spaces count toward the 12 characters.
            If Me.TxtJgynusiMei.Text.Length >= 12 Then
                Me.TxtJgyshoMei.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "クラス変数"


#End Region

End Class
End Namespace
