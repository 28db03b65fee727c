' Holds two ArrayLists, one for create-statement conversions and one for alter-statement
' conversions, each exposed through a plain get/set property.
Namespace Common
Public Class ConvDdl_st

#Region "field"
    ''' <summary>
    ''' 作成日時間変換_create文前
    ''' </summary>
    ''' <remarks></remarks>
    Private _ConvCreateDdl As ArrayList

    ''' <summary>
    ''' 変更日時間変換_alter文前
    ''' </summary>
    ''' <remarks></remarks>

    Private _ConvAlterDdl As ArrayList
#End Region
#Region "プロパティ"
    ''' <summary>
    ''' 作成日時間変換_create文前の取得、設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ConvCreateDdl() As ArrayList
        Get
            Return Me._ConvCreateDdl
        End Get
        Set(ByVal Value As ArrayList)
            ' The class never creates either list, so both properties return Nothing until
            ' assigned. The setter stores the caller's reference, so later changes to that list
            ' show through the property.
            Me._ConvCreateDdl = Value
        End Set
    End Property

    ''' <summary>
    ''' 変更日時間変換_alter文前の取得、設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ConvAlterDdl() As ArrayList
        Get
            Return Me._ConvAlterDdl
        End Get
        Set(ByVal Value As ArrayList)
            Me._ConvAlterDdl = Value
        End Set
    End Property
#End Region
End Class
End Namespace
