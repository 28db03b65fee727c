Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' メッセージボックス表示クラス
    ''' </summary>
    ''' <remarks>
    ''' メッセージIDの文言をメッセージ定義（Messages.xml）から取得して表示する。
    ''' ボタンはメッセージIDの末尾で決まる：E=OK（エラー）、W=はい/いいえ（警告）、I=はい/いいえ（確認）、
    ''' Q=OK/キャンセル（確認）。定義に Buttons があるメッセージはそのボタンで表示する。
    ''' </remarks>
    Public NotInheritable Class BRAMsgBox

        ''' <summary>メッセージボックスのタイトル</summary>
        Public Const CAPTION As String = "ブルーリターンＡ"

        ''' <summary>
        ''' The private constructor stops callers from creating instances, so every member is used
        ''' through the class name.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' メッセージボックスを表示する
        ''' </summary>
        ''' <param name="owner">親ウィンドウ（Nothing 可）</param>
        ''' <param name="messageId">メッセージID</param>
        ''' <param name="args">メッセージ引数（{0}, {1}… に埋め込む）</param>
        ''' <returns>押されたボタン</returns>
        Public Shared Function Show(owner As IWin32Window, messageId As String, ParamArray args() As String) As DialogResult
            ' An ID with no definition comes back as the ID itself, so the box still opens and
            ' shows the raw ID.
            Dim text As String = BRAMessageCatalog.GetMessage(messageId, args)
            Dim buttons As MessageBoxButtons = BRAMessageCatalog.GetButtons(messageId)
            ' For IDs not ending in E or W, GetIcon calls GetButtons again, so the icon follows
            ' the final button choice. For example, "X001I" gives YesNo and Question, but if its
            ' definition has Buttons="OK" it gives OK and Information.
            Dim icon As MessageBoxIcon = BRAMessageCatalog.GetIcon(messageId)
            ' With no owner, the overload without a parent window is used.
            If owner Is Nothing Then
                Return MessageBox.Show(text, CAPTION, buttons, icon)
            End If
            Return MessageBox.Show(owner, text, CAPTION, buttons, icon)
        End Function
    End Class

    ''' <summary>
    ''' メッセージ定義（プログラムと同じフォルダの Messages.xml）
    ''' </summary>
    ''' <remarks>
    ''' 形式：&lt;Messages&gt;&lt;Message Id="IBM012E" Buttons="OK"&gt;{0}は…&lt;/Message&gt;&lt;/Messages&gt;。
    ''' Hitachi.Cocktail.NXpand.Manage.NXMessage も同じファイルを読む。
    ''' </remarks>
    Public NotInheritable Class BRAMessageCatalog

        ''' <summary>メッセージ定義ファイル名</summary>
        Public Const FILE_NAME As String = "Messages.xml"

        ''' <summary>
        ''' Stays Nothing until Load runs; once it is set, the definitions count as loaded and are
        ''' never read again.
        ''' </summary>
        Private Shared _texts As Dictionary(Of String, String)
        ''' <summary>
        ''' Holds only IDs whose definition has a Buttons attribute, as raw text that GetButtons
        ''' parses.
        ''' </summary>
        Private Shared _buttons As Dictionary(Of String, String)
        Private Shared ReadOnly _lock As New Object

        Private Sub New()
        End Sub

        ''' <summary>
        ''' メッセージ文言を取得する（定義にないIDはIDそのものを返す）
        ''' </summary>
        ''' <param name="messageId">メッセージID</param>
        ''' <param name="args">メッセージ引数</param>
        Public Shared Function GetMessage(messageId As String, ParamArray args() As String) As String
            ' A Nothing ID also returns Nothing here, because messageId itself is returned.
            Dim text As String = FindMessage(messageId, args)
            If text Is Nothing Then
                Return messageId
            End If
            Return text
        End Function

        ''' <summary>
        ''' メッセージ文言を取得する（定義にないIDは Nothing）
        ''' </summary>
        ''' <param name="messageId">メッセージID</param>
        ''' <param name="args">メッセージ引数</param>
        Public Shared Function FindMessage(messageId As String, args() As String) As String
            Dim text As String = Nothing
            ' A Nothing ID returns before Texts is read, so it does not trigger loading.
            If messageId Is Nothing OrElse Not Texts.TryGetValue(messageId, text) Then
                Return Nothing
            End If
            ' With no arguments, the template is returned unformatted, and any {0} placeholders
            ' stay visible.
            If args Is Nothing OrElse args.Length = 0 Then
                Return text
            End If
            Try
                ' Each argument is passed as its own Object. For example, "{0}は…" with {"A"} gives
                ' "Aは…".
                Return String.Format(text, args.Cast(Of Object).ToArray())
            Catch ex As FormatException
                Return text
            End Try
        End Function

        ''' <summary>
        ''' メッセージのボタンを取得する
        ''' </summary>
        ''' <param name="messageId">メッセージID</param>
        Public Shared Function GetButtons(messageId As String) As MessageBoxButtons
            ' Load must run first, because _buttons is Nothing until it does.
            Load()
            Dim defined As String = Nothing
            Dim result As MessageBoxButtons
            ' Parsing ignores case, so "okcancel" matches. A value that does not parse falls back
            ' to the rule based on the ID's last letter.
            If messageId IsNot Nothing AndAlso _buttons.TryGetValue(messageId, defined) AndAlso
                    System.Enum.TryParse(defined, True, result) Then
                Return result
            End If
            ' E, an empty ID, and any other letter all give OK.
            Select Case LastLetter(messageId)
                Case "W"c, "I"c
                    Return MessageBoxButtons.YesNo
                Case "Q"c
                    Return MessageBoxButtons.OKCancel
                Case Else
                    Return MessageBoxButtons.OK
            End Select
        End Function

        ''' <summary>
        ''' メッセージのアイコンを取得する
        ''' </summary>
        ''' <param name="messageId">メッセージID</param>
        Public Shared Function GetIcon(messageId As String) As MessageBoxIcon
            ' E and W set the icon no matter what the Buttons attribute says.
            Select Case LastLetter(messageId)
                Case "E"c
                    Return MessageBoxIcon.Error
                Case "W"c
                    Return MessageBoxIcon.Warning
                Case Else
                    If GetButtons(messageId) = MessageBoxButtons.OK Then
                        Return MessageBoxIcon.Information
                    End If
                    Return MessageBoxIcon.Question
            End Select
        End Function

        ''' <summary>
        ''' ログ・例外の引数（Nothing、String、String()、その他）を文字列配列にする
        ''' </summary>
        Public Shared Function ToArgs(args As Object) As String()
            If args Is Nothing Then
                Return New String() {}
            End If
            ' This check comes before IEnumerable because a String is itself enumerable and would
            ' otherwise be split into characters.
            If TypeOf args Is String Then
                Return New String() {DirectCast(args, String)}
            End If
            If TypeOf args Is IEnumerable Then
                Dim list As New List(Of String)
                For Each item As Object In DirectCast(args, IEnumerable)
                    ' Nothing elements become "". Nested collections are not flattened; each one
                    ' is converted with ToString.
                    list.Add(If(item Is Nothing, "", item.ToString()))
                Next
                Return list.ToArray()
            End If
            Return New String() {args.ToString()}
        End Function

        Private Shared Function LastLetter(messageId As String) As Char
            ' A Nothing or empty ID is treated as an error: Error icon and OK button.
            If String.IsNullOrEmpty(messageId) Then
                Return "E"c
            End If
            ' The letter is upper-cased, so "ibm012e" ends in 'E', while the dictionary lookup
            ' itself stays case-sensitive.
            Return Char.ToUpperInvariant(messageId(messageId.Length - 1))
        End Function

        Private Shared ReadOnly Property Texts As Dictionary(Of String, String)
            Get
                Load()
                Return _texts
            End Get
        End Property

        ''' <summary>
        ''' メッセージ定義を読み込む（初回のみ）
        ''' </summary>
        Private Shared Sub Load()
            ' Every call takes the lock. The loaded check sits inside it, so concurrent first
            ' callers load the file only once.
            SyncLock _lock
                If _texts IsNot Nothing Then
                    Return
                End If
                ' Ordinal comparison makes ID matching exact and case-sensitive.
                Dim texts As New Dictionary(Of String, String)(StringComparer.Ordinal)
                Dim buttons As New Dictionary(Of String, String)(StringComparer.Ordinal)
                Try
                    ' The file is looked up next to the application's base directory, not the
                    ' current working directory.
                    Dim path As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, FILE_NAME)
                    If File.Exists(path) Then
                        ' Only direct children of the root named Message are read. A duplicate Id
                        ' overwrites the earlier entry, so the last one wins.
                        For Each element As XElement In XDocument.Load(path).Root.Elements("Message")
                            ' The explicit String conversion of an absent attribute yields
                            ' Nothing, so elements without Id are skipped.
                            Dim id As String = CStr(element.Attribute("Id"))
                            If id Is Nothing Then
                                Continue For
                            End If
                            ' Value joins all descendant text of the element.
                            texts(id) = element.Value
                            If element.Attribute("Buttons") IsNot Nothing Then
                                buttons(id) = element.Attribute("Buttons").Value
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ' 読めない定義は空として扱い、IDをそのまま表示する
                End Try
                ' This runs after the catch as well, so a failed read publishes whatever was
                ' collected and the file is not tried again. _texts is assigned last because it
                ' serves as the loaded marker.
                _buttons = buttons
                _texts = texts
            End SyncLock
        End Sub
    End Class
End Namespace
