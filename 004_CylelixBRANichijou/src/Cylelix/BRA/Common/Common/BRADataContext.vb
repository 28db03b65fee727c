Imports System.Data.Linq

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' データファイル（SDF）の LINQ to SQL データコンテキスト
    ''' </summary>
    Partial Public Class BRADataContext
        Inherits DataContext

        ''' <summary>
        ''' 接続を指定してデータコンテキストを作成する
        ''' </summary>
        ''' <param name="conn">接続（DBConnection.GetConnection または トランザクションの Connection）</param>
        ''' <remarks>DBConnection.BeginTransaction で開始したトランザクションが接続上で実行中なら、その中で読み書きする。</remarks>
        Public Sub New(ByVal conn As IDbConnection)
            ' The base DataContext runs every query and change on the connection passed in.
            MyBase.New(conn)
            ' Looks up a transaction begun on this connection; Nothing when none is running.
            Dim tran As System.Data.Common.DbTransaction = DBConnection.GetActiveTransaction(conn)
            If tran IsNot Nothing Then
                ' Assigning it makes queries and SubmitChanges run inside that transaction, so
                ' they see its uncommitted rows and are undone with its rollback; with no
                ' transaction, SubmitChanges starts and commits its own.
                Me.Transaction = tran
            End If
        End Sub

#Region "テーブル"

        ''' <summary>
        ''' GetTable returns the table for the mapped entity type; a query on it is deferred and
        ''' runs only when enumerated, on this context's connection.
        ''' </summary>
        Public ReadOnly Property T000_khnjh As Table(Of T000_khnjh)
            Get
                Return Me.GetTable(Of T000_khnjh)()
            End Get
        End Property

        ''' <summary>
        ''' The code table whose code types are named in BRACommonConst.CdSyuCdEnum and in
        ''' CommonConst.
        ''' </summary>
        Public ReadOnly Property T006_cd As Table(Of T006_cd)
            Get
                Return Me.GetTable(Of T006_cd)()
            End Get
        End Property

        ''' <summary>
        ''' Rows read through one context are tracked, so reading the same row twice returns the
        ''' same object and a long-lived context can hold stale values.
        ''' </summary>
        Public ReadOnly Property T014_zeikubun_seigyo As Table(Of T014_zeikubun_seigyo)
            Get
                Return Me.GetTable(Of T014_zeikubun_seigyo)()
            End Get
        End Property

        Public ReadOnly Property T021_keigen_seigyo As Table(Of T021_keigen_seigyo)
            Get
                Return Me.GetTable(Of T021_keigen_seigyo)()
            End Get
        End Property

        ''' <summary>
        ''' Rows added with InsertOnSubmit or deleted with DeleteOnSubmit reach the file only at
        ''' SubmitChanges.
        ''' </summary>
        Public ReadOnly Property T114_gnkskanj As Table(Of T114_gnkskanj)
            Get
                Return Me.GetTable(Of T114_gnkskanj)()
            End Get
        End Property

        Public ReadOnly Property T115_gnkskjsn As Table(Of T115_gnkskjsn)
            Get
                Return Me.GetTable(Of T115_gnkskjsn)()
            End Get
        End Property

        Public ReadOnly Property T116_gnksrtknr As Table(Of T116_gnksrtknr)
            Get
                Return Me.GetTable(Of T116_gnksrtknr)()
            End Get
        End Property

        ''' <summary>
        ''' Each entity type must carry LINQ to SQL table mapping, or GetTable throws when the
        ''' property is read.
        ''' </summary>
        Public ReadOnly Property T332_shohizei_kani_fuhyo4 As Table(Of T332_shohizei_kani_fuhyo4)
            Get
                Return Me.GetTable(Of T332_shohizei_kani_fuhyo4)()
            End Get
        End Property

        Public ReadOnly Property T333_shohizei_kani_fuhyo4_zeiritsubetsu As Table(Of T333_shohizei_kani_fuhyo4_zeiritsubetsu)
            Get
                Return Me.GetTable(Of T333_shohizei_kani_fuhyo4_zeiritsubetsu)()
            End Get
        End Property

        Public ReadOnly Property T334_shohizei_kani_fuhyo5_2 As Table(Of T334_shohizei_kani_fuhyo5_2)
            Get
                Return Me.GetTable(Of T334_shohizei_kani_fuhyo5_2)()
            End Get
        End Property

        Public ReadOnly Property T335_shohizei_kani_fuhyo5_2_zeiritsubetsu As Table(Of T335_shohizei_kani_fuhyo5_2_zeiritsubetsu)
            Get
                Return Me.GetTable(Of T335_shohizei_kani_fuhyo5_2_zeiritsubetsu)()
            End Get
        End Property

        Public ReadOnly Property T336_shohizei_ippan_fuhyo1 As Table(Of T336_shohizei_ippan_fuhyo1)
            Get
                Return Me.GetTable(Of T336_shohizei_ippan_fuhyo1)()
            End Get
        End Property

        Public ReadOnly Property T337_shohizei_ippan_fuhyo1_zeiritsubetsu As Table(Of T337_shohizei_ippan_fuhyo1_zeiritsubetsu)
            Get
                Return Me.GetTable(Of T337_shohizei_ippan_fuhyo1_zeiritsubetsu)()
            End Get
        End Property

        Public ReadOnly Property T338_shohizei_ippan_fuhyo2_2 As Table(Of T338_shohizei_ippan_fuhyo2_2)
            Get
                Return Me.GetTable(Of T338_shohizei_ippan_fuhyo2_2)()
            End Get
        End Property

        Public ReadOnly Property T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu As Table(Of T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu)
            Get
                Return Me.GetTable(Of T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu)()
            End Get
        End Property

        Public ReadOnly Property T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu As Table(Of T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu)
            Get
                Return Me.GetTable(Of T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu)()
            End Get
        End Property

        Public ReadOnly Property T341_shohizei_kani_uriageseirihyo_taioshinai As Table(Of T341_shohizei_kani_uriageseirihyo_taioshinai)
            Get
                Return Me.GetTable(Of T341_shohizei_kani_uriageseirihyo_taioshinai)()
            End Get
        End Property

        Public ReadOnly Property T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu As Table(Of T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu)
            Get
                Return Me.GetTable(Of T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu)()
            End Get
        End Property

        Public ReadOnly Property T344_shohizei_kani_uriageseirihyo_taiosuru As Table(Of T344_shohizei_kani_uriageseirihyo_taiosuru)
            Get
                Return Me.GetTable(Of T344_shohizei_kani_uriageseirihyo_taiosuru)()
            End Get
        End Property

        Public ReadOnly Property T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun As Table(Of T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun)
            Get
                Return Me.GetTable(Of T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun)()
            End Get
        End Property

        ''' <summary>
        ''' A further table is exposed by adding a property of the same form for its mapped entity
        ''' type.
        ''' </summary>
        Public ReadOnly Property T346_shohizei_kani_uriageseirihyo_taiosuru_sonota As Table(Of T346_shohizei_kani_uriageseirihyo_taiosuru_sonota)
            Get
                Return Me.GetTable(Of T346_shohizei_kani_uriageseirihyo_taiosuru_sonota)()
            End Get
        End Property

#End Region

    End Class

End Namespace
