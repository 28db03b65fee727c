' A dialog that picks a save folder and shows a data file name built from session values; on
' confirm it may copy a template file there and records the result in the session. Load sets the
' base folder from the user XML settings and builds the name. Confirm checks that the entered
' folder stays under that base, copies the template only in the AA01F case, then writes the
' folder, the name and True flags and closes. Cancel writes False flags instead. F12 picks a
' folder through IB04Form and resets the base that Confirm checks against.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Component
Imports Cylelix.BRA.Common.Component.FLayerBase
Imports Cylelix.BRA.Common.Component.VO
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Public Class AA02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm
#Region "メンバー変数"
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Base folder that Confirm requires the entered path to start with; Load sets it and F12
    ''' replaces it.
    ''' </summary>
    Private _filePath As String = ""
    ''' <summary>
    ''' Read in Load; Confirm takes TemplateFilePath from it, so Confirm relies on Load having run.
    ''' </summary>
    Private _userXmlList As UserXmlList
#End Region

#Region "イベント"

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    Private Sub AA02Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod().Name

        '年度
        Dim kaiknend As String = ""
        '顧客名称
        Dim jgynusimei As String = ""
        '業種名称
        Dim gyshmei As String = ""
        'ファイル時間
        Dim filetime As String

        Dim editionCheck As New EditionCheck
        Dim filename As String = String.Empty

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' ユーザXMLファイル情報の取得
            _userXmlList = BRAUserXml.GetUserXml()
            ' When GetSecretariatNetEdition returns True, MasterDataFolder is used as given;
            ' otherwise it is appended to UserInfo.UserDirPath.
            If editionCheck.GetSecretariatNetEdition() Then
                _filePath = _userXmlList.MasterDataFolder
            Else
                _filePath = UserInfo.UserDirPath & _userXmlList.MasterDataFolder
            End If
            TxtHozonSaki.Text = _filePath
            ' A zero-length selection at TextLength leaves the caret after the last character of
            ' the path.
            TxtHozonSaki.SelectionStart = TxtHozonSaki.TextLength
            TxtHozonSaki.SelectionLength = 0

            kaiknend = NXStringUtil.Trim(DirectCast(BRASession.GetAttribute("NCJ.IF_KaikNend"), String))
            jgynusimei = NXStringUtil.Trim(DirectCast(BRASession.GetAttribute("NCJ.IF_JgynusiMei"), String))
            gyshmei = NXStringUtil.Trim(DirectCast(BRASession.GetAttribute("NCJ.IF_GyshMei"), String))
            filetime = NXStringUtil.Trim(DirectCast(BRASession.GetAttribute("NCJ.IF_FileTime"), String))

            '文字変換
            jgynusimei = jgynusimei.Replace("\", "")
            ' The customer name loses the characters Windows forbids in file names, plus comma and
            ' underscore; underscore separates the name parts, so "A/B_C" becomes "ABC".
            jgynusimei = jgynusimei.Replace("/", "")
            jgynusimei = jgynusimei.Replace(":", "")
            jgynusimei = jgynusimei.Replace(",", "")
            jgynusimei = jgynusimei.Replace("*", "")
            jgynusimei = jgynusimei.Replace("?", "")
            jgynusimei = jgynusimei.Replace("""", "")
            jgynusimei = jgynusimei.Replace("<", "")
            jgynusimei = jgynusimei.Replace(">", "")
            jgynusimei = jgynusimei.Replace("|", "")
            jgynusimei = jgynusimei.Replace("_", "")
            ' An empty session time falls back to the current local time as a 14-digit
            ' yyyyMMddHHmmss string.
            If filetime Is Nothing OrElse filetime.Length <= 0 Then
                filetime = NXDateFormat.Format("yyyyMMddHHmmss", DateTime.Now, NXDateFormatAttribute.DEFAULT)
            End If

            'ファイル名の生成
            filename = kaiknend & "_" & jgynusimei & "_" & gyshmei & "_" & filetime & ".sdf"
            ' Only the customer name is cleaned; year, industry name and time go into
            ' "year_name_industry_time.sdf" as they are.
            LblFileName.Text = filename

            Dim frm As Form
            Dim lblText As String
            ' The first open form whose name starts with IB01D gives the restore wording, and
            ' AA01F the new-file wording; if neither is open, Label1 keeps its designer text. Exit
            ' Sub still runs Finally, so the end log is written.
            For Each frm In Application.OpenForms
                lblText = Mid(frm.Name, 1, 5)
                If lblText = "IB01D" Then
                    Label1.Text = "下記の保存先にデータを復元します。"
                    Exit Sub
                ElseIf lblText = "AA01F" Then
                    Label1.Text = "入力された事業情報に基づきデータファイルを新規に作成します。"
                    Exit Sub
                End If
            Next

        Catch ex As Exception
            ' Any failure is logged and passed to the handler, and the form stays open.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' 確定ボタンクリック処理
    ''' </summary>
    Private Sub BtnConfirm_Click(sender As Object, e As EventArgs) Handles BtnConfirm.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim filename As String = ""
        Dim savePath As String
        Dim copyFilename As String
        Dim filepath As String
        Dim wkhozonfilepath As String = ""
        Dim wkhozonfilename As String = ""
        Dim isOpen As Boolean = False  '画面チェック用
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            filepath = NXStringUtil.Trim(TxtHozonSaki.Text)
            ' Paths over 200 characters are rejected, and so is any path that does not begin with
            ' _filePath under case-sensitive ordinal comparison. With base "C:\Data",
            ' "C:\Data\Sub" passes and "C:\Other" fails with AAM014E.
            If filepath.Length > 200 OrElse _
                filepath.Length < _filePath.Length OrElse _
                Not filepath.Substring(0, _filePath.Length).Equals(_filePath) Then
                BRAMsgBox.Show(Me, "AAM014E")
                Exit Sub
            End If

            filename = LblFileName.Text
            copyFilename = _userXmlList.TemplateFilePath
            ' A separator is added only when missing, so "C:\Data\" and "C:\Data" both give
            ' "C:\Data\" & filename.
            If Mid(filepath, filepath.Length, 1).Equals("\") Then
                savePath = filepath & filename
            Else
                savePath = filepath & "\" & filename
            End If

            Dim frm As Form
            Dim lblText As String
            ' Same detection as in Load, but here it picks the action: isOpen stays False when no
            ' form matches or when an IB01D form is found first.
            For Each frm In Application.OpenForms
                lblText = Mid(frm.Name, 1, 5)
                If lblText = "IB01D" Then
                    isOpen = False
                    Exit For
                ElseIf lblText = "AA01F" Then
                    isOpen = True
                    Exit For
                End If
            Next

            If isOpen Then
                ' Only the AA01F case copies the template to savePath. If the copy fails, AZM053E
                ' is logged and the method returns before any session write, so the dialog stays
                ' open.
                If Not NichijouCommon.CopyFile(Me, copyFilename, savePath, True) Then
                    _logger.WriteErrorLog(methodName, Nothing, "AZM053E", {copyFilename, savePath})
                    Exit Sub
                End If
            End If
            '保存先をセッションに格納
            BRASession.SetAttribute("NCJ.IF_HozonSaki", filepath)
            'ファイル名をセッションに格納する。
            BRASession.SetAttribute("NCJ.IF_FileName", filename)
            'ボタン区分フラグ
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", True)

            'HA01単位の再表示フラグ
            BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)

            ' The dialog closes only after every session write above has succeeded.
            Me.Close()

        Catch ex As UnauthorizedAccessException
            ' Access-denied errors from the copy show AAM015E and are not logged, unlike other
            ' exceptions.
            BRAMsgBox.Show(Me, "AAM015E")
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' キャンセルボタンクリック処理
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            'ボタン区分フラグ
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", False)

            'HA01単位の再表示フラグ
            BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", False)

            ' Only the two flags are set to False; the folder and file-name session keys are left
            ' as they were.
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' F12 opens IB04Form as a modal dialog and applies the folder it returns.
    ''' </summary>
    Private Sub BtnF12_Click(sender As Object, e As EventArgs) Handles BtnF12.Click
        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim IB04 As IB04Form
        Dim newfilepath As String
        Dim masterdatapath As String
        Dim sdfFile As SdfFileCommonFLayer = Nothing
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            IB04 = New IB04Form
            IB04.ShowDialog()
            IB04.Dispose()
            ' A Nothing value means IB04 was cancelled. The key is removed afterwards, so an old
            ' choice is not read again on the next press.
            newfilepath = DirectCast(BRASession.GetAttribute("NCJ.IF_New_Folder_Path"), String)
            'キャンセル
            If newfilepath IsNot Nothing Then
                _filePath = newfilepath
                TxtHozonSaki.Text = _filePath
            Else
                sdfFile = New SdfFileCommonFLayer()
                masterdatapath = sdfFile.GetMasterPath()
                ' A bare drive such as "D:" becomes the root "D:\".
                If Mid(masterdatapath, Len(masterdatapath), 1).Equals(":") Then
                    masterdatapath = masterdatapath & "\"
                End If
                TxtHozonSaki.Text = masterdatapath
                ' _filePath follows the new folder, so Confirm's prefix check now uses it.
                _filePath = TxtHozonSaki.Text
            End If
            'セッションを解放
            BRASession.RemoveAttribute("NCJ.IF_New_Folder_Path")
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

End Class
End Namespace
