' Dialog that lets the user type or pick a folder name under the master data folder, creates that
' folder and returns its full path through BRASession. Load reads the master path, shows it in the
' label and fills the combo with a blank entry plus the master folder's direct subfolder names.
' Shown then drops the list open. OK validates the right-trimmed text with CheckOnBtnOK_Click,
' builds the path from MasterPath, creates the folder and stores the path under
' NCJ.IF_New_Folder_Path before closing. Cancel closes without storing anything.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player
Partial Public Class IB04Form
    Inherits BRABaseForm

    ''' <summary>ロガー</summary>''
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>Master格納フォルダーパス</summary>
    Private MasterPath As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' OK（ボタン）クリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click

        ' The method name from reflection tags each log line this handler writes.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try
            '実行前処理
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Dim nvDirPath As String

            ' Only trailing spaces are trimmed, so a name with leading spaces passes validation
            ' and is used as typed.
            If CheckOnBtnOK_Click(CmbPath.Text.TrimEnd) = True Then
                ' A separator is added only when MasterPath lacks one: D:\ plus abc gives D:\abc,
                ' while D:\Data plus abc gives D:\Data\abc.
                If Mid(MasterPath, Len(MasterPath), 1).Equals("\") Then
                    nvDirPath = MasterPath + CmbPath.Text.TrimEnd
                Else
                    nvDirPath = MasterPath + "\" + CmbPath.Text.TrimEnd
                End If
                ' CreateDirectory does nothing when the folder already exists, so picking an
                ' existing folder from the list still succeeds and stores its path.
                IO.Directory.CreateDirectory(nvDirPath)
                ' The path is stored in the session before closing, so it is still available after
                ' the dialog ends.
                BRASession.SetAttribute("NCJ.IF_New_Folder_Path", nvDirPath)
            Else
                ' Validation failed and a message was already shown. The dialog stays open, and
                ' Finally still logs METHOD_END.
                Exit Sub
            End If

            Me.Close()

        Catch ex As Exception
            'Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'ExceptionHandler
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Validates a proposed folder name and returns False at the first failed rule after showing
    ''' its message. The surrogate rule and the forbidden-character rule also clear CmbPath so the
    ''' user starts over.
    ''' </summary>
    Private Function CheckOnBtnOK_Click(Dir As String) As Boolean

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try
            '実行前処理
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' In Visual Basic, comparing Nothing to "" with = is True, so the first test already
            ' covers both cases.
            If Dir = "" OrElse Dir Is Nothing Then
                BRAMsgBox.Show(Me, "AZM000E", "フォルダ名")
                Return False
            End If

            '異体字チェック
            Dim nMyComm As NichijouCommonPLayer = New NichijouCommonPLayer
            If nMyComm.IsStringSurrogate(Dir) = True Then
                BRAMsgBox.Show(Me, "AZM022E")
                CmbPath.Text = ""
                Return False
            End If

            'フォルダ名に使用禁止文字が含まれていないかチェック
            Dim InvalidCharArray As Char() = {"\", "/", ":", ",", "*", "?", Chr(34), "<", ">", "|"}
            '禁則文字チェック
            If Dir.IndexOfAny(InvalidCharArray) >= 0 Then
                ' The message receives the whole forbidden set as one string. The set includes the
                ' comma as well as the usual path characters.
                BRAMsgBox.Show(Me, "IBM031E", New String(InvalidCharArray))
                CmbPath.Text = ""
                Return False
            End If

        Catch ex As Exception
            'Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'ExceptionHandler
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

        ' Reached when no check above returned False.
        Return True

    End Function
    ''' <summary>
    ''' キャンセル（ボタン）クリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try
            '実行前処理
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Closes without writing NCJ.IF_New_Folder_Path, so this dialog leaves any session
            ' value unchanged.
            Me.Close()

        Catch ex As Exception
            'Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'ExceptionHandler
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IB04Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try
            '実行前処理
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'SdfFile共通機能FLayerのインスタンス化
            Dim myFLayer As New SdfFileCommonFLayer

            'Master格納フォルダーパスの取得
            MasterPath = myFLayer.GetMasterPath()
            ' A bare drive such as D: becomes D:\ so it names the drive root rather than the
            ' drive's current directory. This applies both to the label and to later path joins.
            If Mid(MasterPath, Len(MasterPath), 1) = ":" Then
                MasterPath = MasterPath + "\"
            End If

            LbMF.Text = "データフォルダの下に新規フォルダを作成します。" + vbCrLf +
                        "新規フォルダ名を入力するか、一覧から選択してください。" + vbCrLf + vbCrLf +
                        "【データフォルダ】" + vbCrLf + MasterPath

            Dim FolderPath As String()
            '一覧表示の初期処理
            CmbPath.Items.Add("")

            ' Only access denial is handled here. Any other listing error falls to the outer Catch
            ' and leaves the combo with just the blank item.
            Try
                FolderPath = IO.Directory.GetDirectories(MasterPath, "*", IO.SearchOption.TopDirectoryOnly)
            Catch bae As UnauthorizedAccessException
                ' A single empty string keeps the loop below running once, which adds a second
                ' blank item to the list.
                FolderPath = New String() {String.Empty}
            End Try
            'DataFolder
            For Each strfolder In FolderPath
                ' Keeps only the last path segment, so D:\Data\2023 becomes 2023. For an empty
                ' string LastIndexOf returns -1, so Remove(0, 0) leaves it empty.
                Me.CmbPath.Items.Add(strfolder.Remove(0, strfolder.LastIndexOf("\") + 1))
            Next

        Catch ex As Exception
            'Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'ExceptionHandler
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub IB04Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name '標準出力用メソッド名称

        Try
            '実行前処理
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '一覧表示
            CmbPath.DroppedDown = True

        Catch ex As Exception
            'Log
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'ExceptionHandler
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            '実行後処理
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub CmbPath_GotFocus(sender As Object, e As EventArgs) Handles CmbPath.GotFocus
        ' Turns the input method off whenever the combo gains focus, so typed folder names start
        ' in direct input.
        CmbPath.ImeMode = ImeMode.Off
    End Sub
End Class
End Namespace
