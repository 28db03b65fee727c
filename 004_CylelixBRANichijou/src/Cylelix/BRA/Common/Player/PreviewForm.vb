Imports CrystalDecisions.CrystalReports.Engine
Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' 印刷プレビュー画面
    ''' </summary>
    ''' <remarks>
    ''' PrintCommon.Preview がヘッダー・明細を設定したレポート（ReportDoc）をビューアに表示する。
    ''' 閉じた後のレポートの終了処理は呼び出し元（PrintCommon.Destroy）が行う。
    ''' </remarks>
    Public Class PreviewForm

#Region "メンバー変数"
        ''' <summary>
        ''' The logger is named after this form's type, found by reflection.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>レポートデータ</summary>
        Private _reportDoc As ReportDocument
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 表示するレポート
        ''' </summary>
        Public Property ReportDoc() As ReportDocument
            Get
                Return _reportDoc
            End Get
            Set(ByVal value As ReportDocument)
                ' The setter only stores the report; the viewer receives it in PreviewForm_Load.
                ' ReportDoc must therefore be set before the form is shown, and a later change
                ' does not reach a viewer that is already loaded.
                _reportDoc = value
            End Set
        End Property
#End Region

#Region "イベント"
        ''' <summary>
        ''' ロード処理
        ''' </summary>
        ''' <param name="sender">イベントの送り元</param>
        ''' <param name="e">イベントデータを格納しているクラス</param>
        Private Sub PreviewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                ' The start and end log entries surround the load; the end entry is written in
                ' Finally even when setting the report fails.
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                'レポートをビューアに設定
                CrvPreview.ReportSource = _reportDoc
                '表示内容を選択状態にしない
                Me.ActiveControl = BtnEsc
            Catch ex As Exception
                ' A failure while attaching the report is logged and shown through
                ' BRAExceptionHandler with this form as owner, and the form is not closed.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 閉じるボタンクリック処理
        ''' </summary>
        ''' <param name="sender">イベントの送り元</param>
        ''' <param name="e">イベントデータを格納しているクラス</param>
        Private Sub BtnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEsc.Click
            ' Close only ends the form; it does not touch _reportDoc, which stays referenced by
            ' ReportDoc.
            Me.Close()
        End Sub
#End Region
    End Class
End Namespace
