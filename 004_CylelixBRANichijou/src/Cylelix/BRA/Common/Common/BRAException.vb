Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' システム例外（処理の継続できない障害）
    ''' </summary>
    ''' <remarks>D層・F層は BRASystemException をそのまま再スローし、その他の例外は ZZM499E で包む。</remarks>
    <Serializable()>
    Public Class BRASystemException
        Inherits System.Exception

        ''' <summary>
        ''' Kept apart from Message so callers can show or log the ID and arguments separately.
        ''' </summary>
        Private ReadOnly _messageID As String
        Private ReadOnly _messageArgs As String()

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="messageID">メッセージID</param>
        Public Sub New(messageID As String)
            ' No inner exception and no arguments.
            Me.New(messageID, Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="messageID">メッセージID</param>
        ''' <param name="messageArgs">メッセージ引数（String、String() または Nothing）</param>
        Public Sub New(messageID As String, messageArgs As Object)
            ' No inner exception; the arguments go through the catalog.
            Me.New(messageID, Nothing, messageArgs)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="messageID">メッセージID</param>
        ''' <param name="innerException">原因となった例外</param>
        ''' <param name="messageArgs">メッセージ引数（String、String() または Nothing）</param>
        Public Sub New(messageID As String, innerException As System.Exception, messageArgs As Object)
            ' MyBase.New must be the first statement, so the arguments are converted once for the
            ' message and again for the field.
            MyBase.New(BRAMessageCatalog.GetMessage(messageID, BRAMessageCatalog.ToArgs(messageArgs)), innerException)
            _messageID = messageID
            ' Stored as converted by ToArgs, whatever form messageArgs took.
            _messageArgs = BRAMessageCatalog.ToArgs(messageArgs)
        End Sub

        ''' <summary>メッセージID</summary>
        Public ReadOnly Property MessageID As String
            Get
                Return _messageID
            End Get
        End Property

        ''' <summary>
        ''' メッセージ引数を取得する
        ''' </summary>
        Public Function GetMessageArgs() As String()
            ' Returns the stored array itself, so element changes by one caller are seen by later
            ' callers.
            Return _messageArgs
        End Function
    End Class

    ''' <summary>
    ''' 業務例外（利用者に知らせて処理を中止する）
    ''' </summary>
    <Serializable()>
    Public Class BRAApplicationException
        Inherits System.Exception

        Private ReadOnly _messageID As String
        Private ReadOnly _messageArgs As String()

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="messageID">メッセージID</param>
        Public Sub New(messageID As String)
            ' No arguments; this type has no constructor taking an inner exception.
            Me.New(messageID, Nothing)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="messageID">メッセージID</param>
        ''' <param name="messageArgs">メッセージ引数（String、String() または Nothing）</param>
        Public Sub New(messageID As String, messageArgs As Object)
            ' The message text comes from the catalog, as in BRASystemException.
            MyBase.New(BRAMessageCatalog.GetMessage(messageID, BRAMessageCatalog.ToArgs(messageArgs)))
            _messageID = messageID
            _messageArgs = BRAMessageCatalog.ToArgs(messageArgs)
        End Sub

        ''' <summary>メッセージID</summary>
        Public ReadOnly Property MessageID As String
            Get
                Return _messageID
            End Get
        End Property

        ''' <summary>
        ''' メッセージ引数を取得する
        ''' </summary>
        Public Function GetMessageArgs() As String()
            Return _messageArgs
        End Function
    End Class
End Namespace
