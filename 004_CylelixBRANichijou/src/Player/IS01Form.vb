' Shows an about-style dialog whose software-name and version labels depend on which edition the
' EditionCheck reports, plus fixed rights and credit text, and closes it from a button. Both
' handlers wrap their work in start and end info logs. Any exception is error-logged with code
' ZZM499E and then passed to BRAExceptionHandler with this form, while the Finally block still
' writes the end log.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Util
Imports System.Reflection

Namespace Player
Public Class IS01Form

    'ロガー
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub IS01Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        ' A fresh checker is created on every load, so the edition is looked up each time the
        ' dialog opens.
        Dim checker As EditionCheck = New EditionCheck()


        Try

            '開始ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim strBuildVersion As String

            ' The checks run in order and only the first true one applies. If none is true, the
            ' name label keeps its designer text and the product edition's build version is used.
            If checker.GetProductEdition Then

                '製品版の場合

                LblSoftName.Text = NCJConst.NCJ_APPLICATION_NAME_SEIHIN
                strBuildVersion = PackageEnv.ProductEdition.BuildVersion

            ElseIf checker.GetTrialEdition Then

                ' 体験版の場合
                LblSoftName.Text = NCJConst.NCJ_APPLICATION_NAME_TAIKEN
                ' The extra label is shown only for the trial edition, and the later branches hide
                ' it explicitly.
                LblSoftTyknName.Visible = True
                strBuildVersion = PackageEnv.TrialEdition.BuildVersion

            ElseIf checker.GetSingleCAEdition Then

                LblSoftName.Text = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KS
                LblSoftTyknName.Visible = False
                strBuildVersion = PackageEnv.SingleCAEdition.BuildVersion

            ElseIf checker.GetSingleREdition Then

                LblSoftName.Text = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KT
                LblSoftTyknName.Visible = False
                strBuildVersion = PackageEnv.SingleREdition.BuildVersion

            ElseIf checker.GetSecretariatNetEdition Then

                LblSoftName.Text = NCJConst.NCJ_APPLICATION_NAME_JIMU_NET
                LblSoftTyknName.Visible = False
                strBuildVersion = PackageEnv.SecretariatNetEdition.BuildVersion
            ElseIf checker.GetProductACEdition Then

                'AC版の場合

                LblSoftName.Text = NCJConst.NCJ_APPLICATION_NAME_AC
                LblSoftTyknName.Visible = False
                strBuildVersion = PackageEnv.ProductACEdition.BuildVersion

            Else

                '製品版の場合

                strBuildVersion = PackageEnv.ProductEdition.BuildVersion

            End If

            'アセンブリのバージョン用 
            Dim AssemblyVersion As String = My.Application.Info.Version.ToString()

            '製品バージョン情報
            LblVersion.Text = "バージョン：" & strBuildVersion & " (" & AssemblyVersion & ")"

            'コピーライト情報
            LblCopyRight.Text = "Copyright 株式会社サンプルシステム 2000-2019 All rights reserved."

            'レイアウトがずれるのを回避するために追加
            LblKkHbSs.Text = "企　　　画：一般社団法人サンプル協議会" & vbCrLf & _
                              "販売・製作：株式会社サンプルシステム"

        Catch ex As Exception

            ' The error is logged before the handler runs, so it is recorded even if the handler
            ' stops or blocks.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタンクリック時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try

            '開始ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Closing happens inside the Try, so any exception raised during closing is still
            ' logged and handled here.
            Me.Close()

        Catch ex As Exception

            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            '終了ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

End Class
End Namespace
