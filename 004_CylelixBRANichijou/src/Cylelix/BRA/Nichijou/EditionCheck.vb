Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Nichijou

    ''' <summary>
    ''' エディション判定クラス
    ''' </summary>
    ''' <remarks>
    ''' 起動中のエディション（PackageEnv.InstalledEdition：インストールされている製品）がどれかを答える。
    ''' 製品版が何もインストールされていなければ体験版。
    ''' </remarks>
    Public Class EditionCheck

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>正規版か</summary>
        Public Function GetProductEdition() As Boolean
            ' Is compares references, so this is True only when InstalledEdition holds the very
            ' same object as ProductEdition; a separate but equal instance gives False. Every
            ' check below works the same way.
            Return PackageEnv.InstalledEdition Is PackageEnv.ProductEdition
        End Function

        ''' <summary>体験版か</summary>
        Public Function GetTrialEdition() As Boolean
            ' The class keeps no state, so each call reads PackageEnv.InstalledEdition afresh, and
            ' any two instances give the same answer at the same moment.
            Return PackageEnv.InstalledEdition Is PackageEnv.TrialEdition
        End Function

        ''' <summary>単年度版か</summary>
        Public Function GetSingleCAEdition() As Boolean
            Return PackageEnv.InstalledEdition Is PackageEnv.SingleCAEdition
        End Function

        ''' <summary>単年度Ｒ版か</summary>
        Public Function GetSingleREdition() As Boolean
            Return PackageEnv.InstalledEdition Is PackageEnv.SingleREdition
        End Function

        ''' <summary>事業団ネットワーク版か</summary>
        Public Function GetSecretariatNetEdition() As Boolean
            Return PackageEnv.InstalledEdition Is PackageEnv.SecretariatNetEdition
        End Function

        ''' <summary>ＡＣ版か</summary>
        Public Function GetProductACEdition() As Boolean
            ' Nothing in this class checks that exactly one of the six results is True; that
            ' depends on the PackageEnv fields being distinct objects.
            Return PackageEnv.InstalledEdition Is PackageEnv.ProductACEdition
        End Function
    End Class
End Namespace
