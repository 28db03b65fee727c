Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' アプリケーション（ホスト）の機能
    ''' </summary>
    ''' <remarks>一括処理の画面（IB01E/IB01F/IB01I）へホストのメニューが渡す。</remarks>
    Public Interface IBRAApplication

        ''' <summary>
        ''' 開いたデータファイルに残る過去の不具合の影響を修正する
        ''' </summary>
        ''' <param name="connection">開いたデータファイルの接続</param>
        ''' <param name="gamenId">画面ID</param>
        Sub FixLegacyBugEffect(connection As System.Data.IDbConnection, gamenId As String)
    End Interface
End Namespace
