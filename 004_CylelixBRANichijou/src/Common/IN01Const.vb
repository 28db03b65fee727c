Namespace Common
''' <summary>
''' 科目情報登録画面定数クラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class IN01Const

#Region "初期表示モード使用文字列定数宣言"
    ''' <summary>
    ''' 初期表示モード 科目コード       :CmcKmkCd
    ''' </summary>
    Public Const IN01_CMC_KMK_CD As String = "CmcKmkCd"
    ''' <summary>
    ''' 初期表示モード 補助科目コード    :TbcHjKmkCd
    ''' </summary>
    Public Const IN01_TBC_HJ_KMK_CD As String = "TbcHjKmkCd"
    ''' <summary>
    ''' 初期表示モード              :TbcKjbnPsSu
    ''' </summary>
    Public Const IN01_TBC_KJBN_PS_SU As String = "TbcKjbnPsSu"
    ''' <summary>
    ''' 初期表示モード 補助区分名分子数 :TbcKjbnBsSu
    ''' </summary>
    Public Const IN01_TBC_KJBN_BS_SU As String = "TbcKjbnBsSu"
    ''' <summary>
    ''' 初期表示モード 補助区分名分母数 :TbcKjbnBbSu
    ''' </summary>
    Public Const IN01_TBC_KJBN_BB_SU As String = "TbcKjbnBbSu"
#End Region

#Region "他画面遷移時に渡す文字列定数"
    ''' <summary>
    ''' IN01 科目情報登録
    ''' </summary>
    Public Const IN01_KEY As String = "IN01"
#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Private Sub New()
    End Sub

End Class
End Namespace
