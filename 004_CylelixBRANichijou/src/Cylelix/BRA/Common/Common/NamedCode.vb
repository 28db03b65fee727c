Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 名称付きのコード
    ''' </summary>
    ''' <typeparam name="T">コードの型</typeparam>
    Public Class NamedCode(Of T)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="code">コード</param>
        ''' <param name="name">名称</param>
        Public Sub New(code As T, name As String)
            Me.Code = code
            Me.Name = name
        End Sub

        ''' <summary>コード</summary>
        Public Property Code As T

        ''' <summary>名称</summary>
        Public Property Name As String

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace
