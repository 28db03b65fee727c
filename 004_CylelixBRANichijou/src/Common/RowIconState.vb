Namespace Common
''' <summary>
''' 科目参照（FG02）の一覧行の展開アイコンの状態
''' </summary>
Public Enum RowIconState
    ''' <summary>アイコンなし</summary>
    INVISIBLE = FG02MultiRowTagInfo.ROOT_ICON_STATE_NOTHING
    ''' <summary>閉じている（＋アイコン）</summary>
    ClOSE = FG02MultiRowTagInfo.ROOT_ICON_STATE_PLUS
    ''' <summary>開いている（－アイコン）</summary>
    OPEN = FG02MultiRowTagInfo.ROOT_ICON_STATE_MINUS
End Enum
End Namespace
