Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Nichijou.Flayer
Imports GrapeCity.Win.MultiRow

Namespace Global.Cylelix.BRA.Nichijou.Common

    ''' <summary>
    ''' 日次共通処理（ファイル操作、データファイルの検証・変換・バックアップ、セルの入力チェック）
    ''' </summary>
    Public Module NichijouCommon

        ''' <summary>IsCanInput の結果：入力可</summary>
        Public Const INPUT_OK As String = "0"
        ''' <summary>IsCanInput の結果：入力不可</summary>
        Public Const INPUT_NG As String = "1"
        ''' <summary>IsCanInput の結果：入力可、入力後に次のセルへ移動</summary>
        Public Const INPUT_OK_NEXT As String = "8"
        ''' <summary>IsCanInput の結果：入力不可、次のセルへ移動</summary>
        Public Const INPUT_NG_NEXT As String = "9"

        ''' <summary>自動バックアップの拡張子</summary>
        Public Const AUTO_BACKUP_EXTENSION As String = ".sdf_bkk"
        ''' <summary>自動バックアップの保存先（ユーザーフォルダからの相対パス）</summary>
        Public Const AUTO_BACKUP_FOLDER As String = "\SYS\SAVEDATA\BACKUP"

        ''' <summary>コンボボックスの「すべて」</summary>
        Private Const PATH_ALL As String = "すべて"

        ''' <summary>入力できる文字の種類</summary>
        Private Enum CharKind
            ''' <summary>数字（桁数いっぱいで次のセルへ移動する）</summary>
            Code
            ''' <summary>金額（数字、先頭のみマイナス）</summary>
            Amount
            ''' <summary>小数（数字と小数点1つ）</summary>
            DecimalNumber
        End Enum

        ''' <summary>
        ''' 入力チェックの対象セル（セル名 → 文字の種類・桁数）。ここにないセルは入力を制限しない。
        ''' </summary>
        Private ReadOnly CELL_RULES As New Dictionary(Of String, Tuple(Of CharKind, Integer))(StringComparer.Ordinal) From {
            {"CmcKarikataCode", Tuple.Create(CharKind.Code, 3)},
            {"CmcKashikataCode", Tuple.Create(CharKind.Code, 3)},
            {"CmcKmkCd", Tuple.Create(CharKind.Code, 3)},
            {"CmcKrktKmkCd", Tuple.Create(CharKind.Code, 3)},
            {"CmcKsktKmkCd", Tuple.Create(CharKind.Code, 3)},
            {"TbcHjKmkCd", Tuple.Create(CharKind.Code, 3)},
            {"TbcKrktHjKmkCd", Tuple.Create(CharKind.Code, 3)},
            {"TbcKsktHjKmkCd", Tuple.Create(CharKind.Code, 3)},
            {"TbcKarikatahojokamokuCode", Tuple.Create(CharKind.Code, 3)},
            {"TbcKashikatahojokamokuCode", Tuple.Create(CharKind.Code, 3)},
            {"TbcDenpdateYear", Tuple.Create(CharKind.Code, 2)},
            {"TbcDenpdateMonth", Tuple.Create(CharKind.Code, 2)},
            {"TbcDenpdateDay", Tuple.Create(CharKind.Code, 2)},
            {"TbcKjbnBsSu", Tuple.Create(CharKind.Code, 4)},
            {"TbcKjbnBbSu", Tuple.Create(CharKind.Code, 4)},
            {"TbcKrktMoney", Tuple.Create(CharKind.Amount, 10)},
            {"TbcKsktMoney", Tuple.Create(CharKind.Amount, 10)},
            {"TbcKarikataKingaku", Tuple.Create(CharKind.Amount, 10)},
            {"TbcKashikataKingaku", Tuple.Create(CharKind.Amount, 10)},
            {"TbcGk", Tuple.Create(CharKind.Amount, 13)},
            {"TbcKjbnPsSu", Tuple.Create(CharKind.DecimalNumber, 5)},
            {"TbcKjbnPsSuCell", Tuple.Create(CharKind.DecimalNumber, 5)}
        }

        ''' <summary>
        ''' One logger is shared by every method in the module.
        ''' </summary>
        Private ReadOnly _logger As New BRALogger("NichijouCommon")

#Region "ファイル操作"

        ''' <summary>
        ''' ファイルをコピーする
        ''' </summary>
        ''' <param name="owner">メッセージの親画面（Nothing の場合はメッセージを表示しない）</param>
        ''' <param name="fromPath">コピー元</param>
        ''' <param name="toPath">コピー先</param>
        ''' <param name="overwrite">コピー先を上書きするか</param>
        ''' <returns>コピーできた場合 True</returns>
        Public Function CopyFile(ByVal owner As IWin32Window, ByVal fromPath As String, ByVal toPath As String, ByVal overwrite As Boolean) As Boolean
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' When both paths resolve to the same full path (case ignored, for example
                ' "C:\A\x.sdf" and "c:\a\.\x.sdf"), the file is not copied onto itself. The result
                ' is then just whether that file exists.
                If String.Equals(Path.GetFullPath(fromPath), Path.GetFullPath(toPath), StringComparison.OrdinalIgnoreCase) Then
                    Return File.Exists(fromPath)
                End If
                ' If overwrite is False and the destination exists, File.Copy throws; the Catch
                ' below turns that into False.
                File.Copy(fromPath, toPath, overwrite)
                Return True
            Catch ex As Exception
                ' Every failure, including a path that GetFullPath rejects, is logged with both
                ' paths. The message box appears only when an owner is given.
                _logger.WriteErrorLog(methodName, ex, "AZM053E", fromPath, toPath)
                If owner IsNot Nothing Then
                    BRAMsgBox.Show(owner, "AZM053E", fromPath, toPath)
                End If
                Return False
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' データの格納先フォルダが使えるか確認する（使えない場合はメッセージを表示する）
        ''' </summary>
        ''' <param name="owner">メッセージの親画面</param>
        ''' <param name="masterFolder">データの格納先フォルダ（絶対パス）</param>
        ''' <returns>フォルダが存在し中を参照できる場合 True</returns>
        Public Function MasterIsAvailable(ByVal owner As IWin32Window, ByVal masterFolder As String) As Boolean
            Try
                ' A null or empty path, or a folder that does not exist, skips straight to the
                ' message and False.
                If Not String.IsNullOrEmpty(masterFolder) AndAlso Directory.Exists(masterFolder) Then
                    ' The file list is not used. The call exists so that a folder that exists but
                    ' cannot be read throws here and ends in False.
                    Directory.GetFiles(masterFolder)
                    Return True
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "AAM015E")
            End Try
            ' This is reached both when the folder is missing and after an exception, so the
            ' message is shown in either case.
            BRAMsgBox.Show(owner, "AAM015E")
            Return False
        End Function

        ''' <summary>
        ''' データの格納先のフォルダを選ぶコンボボックスを作成する（先頭は「すべて」）
        ''' </summary>
        ''' <param name="owner">画面</param>
        ''' <param name="comboBox">コンボボックス</param>
        Public Sub CreatePathComboBox(ByVal owner As Form, ByVal comboBox As ComboBox)
            ' The list is cleared first, so calling this again does not duplicate entries.
            comboBox.Items.Clear()
            comboBox.Items.Add(PATH_ALL)
            Dim masterPath As String = New SdfFileCommonFLayer().GetMasterPath()
            If Directory.Exists(masterPath) Then
                ' Only the immediate subfolders are added, by name only, in ordinal order, so "B"
                ' comes before "a".
                For Each folder As String In Directory.GetDirectories(masterPath).OrderBy(Function(f) f, StringComparer.Ordinal)
                    comboBox.Items.Add(Path.GetFileName(folder))
                Next
            End If
            ' Index 0 is always the "すべて" entry added above, so this selection is always valid.
            comboBox.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' 組織コードの選択肢（EC02・EC03・EC05・IB01C・IB01G）をセッションに格納する：インデックスにある組織コードと、先頭に空（指定なし）
        ''' </summary>
        ''' <param name="indexData">インデックスの全行</param>
        Public Sub SetSskCdList(ByVal indexData As List(Of T500_idx))
            ' Codes are trimmed, blanks are dropped, duplicates are removed and the rest is
            ' sorted. For example, " 01", "01", "" and "02 " become "01" and "02".
            Dim sskCdList As List(Of String) = (From idx In indexData Where Not String.IsNullOrEmpty(Trim(idx.Ssk_cd)) Select Trim(idx.Ssk_cd)).Distinct.OrderBy(Function(cd) cd).ToList()
            ' The empty entry is inserted at the front, after sorting, so that it always comes
            ' first.
            sskCdList.Insert(0, "")
            BRASession.SetAttribute("NCJ.IF_SskCdList", sskCdList)
            ' The second attribute gets its own copy of the list, so a later change to one does
            ' not affect the other.
            BRASession.SetAttribute("NCJ.IF_SskCdListWithName", New List(Of String)(sskCdList))
        End Sub

#End Region

#Region "データファイル"

        ''' <summary>
        ''' データファイルが壊れていないか検証する
        ''' </summary>
        ''' <param name="sdfFilePath">データファイル</param>
        ''' <returns>ファイルが存在し、データベースとして正常な場合 True</returns>
        Public Function verifySdf(ByVal sdfFilePath As String) As Boolean
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                ' A missing file returns False without opening anything.
                If Not File.Exists(sdfFilePath) Then
                    Return False
                End If
                ' SqlCeEngine.Verify checks the file's database structure, and the engine is
                ' disposed on return.
                Using engine As New System.Data.SqlServerCe.SqlCeEngine("Data Source=" & sdfFilePath)
                    Return engine.Verify()
                End Using
            Catch ex As Exception
                ' Any exception, such as a locked file or one that is not a database, is logged
                ' and reported as False rather than thrown.
                _logger.WriteErrorLog(methodName, ex, "IBM037E")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' データファイルが古い形式の場合、最新の形式に変換する
        ''' </summary>
        ''' <param name="owner">画面</param>
        ''' <param name="sdfFilePath">データファイル</param>
        ''' <returns>変換後のデータファイル</returns>
        ''' <remarks>
        ''' 形式はデータファイルの T020_sdfver で判定する（テーブルがなければ 2013年版、プログラムの年度より
        ''' 古ければその年版）。ConvSdfMainF の年版ごとの変換を古い方から順に行い（最初の変換で変換前の
        ''' データを USER\TAIHI へ退避し、レイアウトを最新にする）、エラーの場合は退避したデータへ戻す。
        ''' 変換できないデータは BRAApplicationException / BRASystemException（MXM006E・MXM007E・MXM008E・
        ''' MXM500E 等）になる。プログラムより新しいデータは開く前に CheckFileVer が断る。
        ''' </remarks>
        Public Function SdfVersionUp(ByVal owner As IWin32Window, ByVal sdfFilePath As String) As String
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' GetSdfVer opens the file on its own and restores the previous connection target
                ' before it returns.
                Dim sdfVer As Integer = GetSdfVer(sdfFilePath)
                ' Files at or above PackageEnv.PreviousPackageYearNumber are returned unchanged
                ' with no conversion.
                If sdfVer >= PackageEnv.PreviousPackageYearNumber Then
                    Return sdfFilePath
                End If
                Dim sdfFLayer As New SdfFileCommonFLayer()
                Dim conv As New ConvSdfMainF(sdfFilePath, sdfFLayer.GetMasterRelativePath(sdfFilePath, True))
                ' The current target file is saved here and restored in the inner Finally, whether
                ' conversion succeeds or fails.
                Dim savedPath As String = UserInfo.SdfFilePath
                Try
                    ' Each step uses <=, so an older file runs every later step in order. For
                    ' example, with sdfVer 2015 the 2013 and 2014 steps are skipped, the 2015 and
                    ' 2016 steps run, and then the 2017 step runs. The 2017 step runs for any file
                    ' that gets this far.
                    If sdfVer <= 2013 Then
                        conv.ConvKaikSdf2013to2014()
                    End If
                    If sdfVer <= 2014 Then
                        Dim zeikubunConverted As Boolean
                        conv.ConvKaikSdf2014to2015(zeikubunConverted)
                    End If
                    If sdfVer <= 2015 Then
                        conv.ConvKaikSdf2015to2016()
                    End If
                    If sdfVer <= 2016 Then
                        conv.ConvKaikSdf2016to2017()
                    End If
                    conv.ConvKaikSdf2017to2018()
                    ' The cleanup and index update run only after every conversion step has
                    ' succeeded; any exception jumps straight to the restore in the Catch.
                    conv.Delete不要ファイル()
                    conv.UpdateT500idx()
                Catch
                    ' 変換前のデータへ戻す
                    conv.Restoreテーブルレイアウト変更前SdfFileIfErrRaised()
                    ' After the restore, the original exception is rethrown so that the caller
                    ' still sees it.
                    Throw
                Finally
                    UserInfo.SdfFilePath = savedPath
                End Try
                ' The file is converted in place, so the same path is returned.
                Return sdfFilePath
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' データファイルの年版（T020_sdfver）を取得する（テーブルがなければ 2013年版、行がなければ
        ''' 最新として扱う。接続先は取得後に元へ戻す）
        ''' </summary>
        Private Function GetSdfVer(ByVal sdfFilePath As String) As Integer
            ' The shared target file and the connection state are saved first, because the version
            ' is read by pointing the shared connection at the given file.
            Dim savedPath As String = UserInfo.SdfFilePath
            Dim wasOpen As Boolean = DBConnection.GetConnectionState() = ConnectionState.Open
            ' Any open connection is closed before UserInfo.SdfFilePath is switched to the file
            ' being checked.
            DBConnection.CloseDB()
            Try
                UserInfo.SdfFilePath = sdfFilePath
                DBConnection.GetConnection()
                If Not New ConvSdfCheckF().CheckExistT020sdfver() Then
                    ' Without a T020_sdfver table the file counts as 2013, so SdfVersionUp runs
                    ' every conversion step on it.
                    Return 2013
                End If
                Dim verOut As T020sdfverDLayer_SelectT020sdfver01ListOut = New T020sdfverDlayer("", Nothing).SelectT020sdfver01List()
                Dim ver As Integer
                ' Only the first row is read. An empty table or a non-numeric value falls through
                ' to the default below.
                If verOut.T020_sdfverlist.Count > 0 AndAlso Integer.TryParse(verOut.T020_sdfverlist(0).Sdf_ver, ver) Then
                    Return ver
                End If
                ' Returning the threshold value makes SdfVersionUp leave the file as it is.
                Return PackageEnv.PreviousPackageYearNumber
            Finally
                ' The Finally runs on every exit path: it closes the checked file, restores the
                ' saved path and reopens the connection only if one was open before.
                DBConnection.CloseDB()
                UserInfo.SdfFilePath = savedPath
                If wasOpen Then
                    DBConnection.GetConnection()
                End If
            End Try
        End Function

        ''' <summary>
        ''' データファイルを開く前に自動バックアップする（ファイルごとに新しい方から NCJ_BACKUP_SEDAI_COUNT 世代を残す）
        ''' </summary>
        ''' <param name="owner">画面</param>
        ''' <param name="sdfFilePath">データファイル</param>
        ''' <remarks>保存先はユーザーフォルダの SYS\SAVEDATA\BACKUP、名前は「元の名前_日時.sdf_bkk」。</remarks>
        Public Sub BackupSdfData(ByVal owner As IWin32Window, ByVal sdfFilePath As String)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' CreateDirectory does nothing if the backup folder already exists.
                Dim backupFolder As String = UserInfo.UserDirPath & AUTO_BACKUP_FOLDER
                Directory.CreateDirectory(backupFolder)
                Dim baseName As String = Path.GetFileNameWithoutExtension(sdfFilePath)
                ' The timestamp has 17 digits, so each backup name is the base name plus 18
                ' characters. A 6-character base name, for example, gives a 24-character name
                ' before the extension.
                Dim backupPath As String = Path.Combine(backupFolder,
                    baseName & "_" & DateTime.Now.ToString("yyyyMMddHHmmssfff", CultureInfo.InvariantCulture) & AUTO_BACKUP_EXTENSION)
                ' If the copy fails, CopyFile has already shown its message, and no old
                ' generations are deleted.
                If Not CopyFile(owner, sdfFilePath, backupPath, True) Then
                    Return
                End If
                ' 古い世代を削除する（名前の日時順）
                Dim generations As List(Of String) = Directory.GetFiles(backupFolder, baseName & "_*" & AUTO_BACKUP_EXTENSION) _
                    .Where(Function(f) Path.GetFileNameWithoutExtension(f).Length = baseName.Length + 18) _
                    .OrderByDescending(Function(f) Path.GetFileName(f), StringComparer.Ordinal).ToList()
                ' The length filter drops files that only share a prefix, such as those of a base
                ' name "a_b" when the base is "a". The fixed-width timestamp makes a descending
                ' name sort put the newest first. Skip keeps the first NCJ_BACKUP_SEDAI_COUNT
                ' files; with a count of 3 and 5 backups, the 2 oldest are deleted.
                For Each oldBackup As String In generations.Skip(NCJConst.NCJ_BACKUP_SEDAI_COUNT)
                    File.Delete(oldBackup)
                Next
            Catch ex As Exception
                ' バックアップの失敗はデータを開く処理を止めない
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            Finally
                ' The end log is written whether or not the backup succeeded, and no exception
                ' leaves this method.
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

#End Region

#Region "入力チェック"

        ''' <summary>
        ''' 編集中のセルにキーの文字を入力できるか判定する
        ''' </summary>
        ''' <param name="cellName">セル名</param>
        ''' <param name="editedText">キー入力前のセルの文字列</param>
        ''' <param name="screenId">画面ID</param>
        ''' <param name="reserved">予備（呼出し元は常に False）</param>
        ''' <param name="selectedText">選択中の文字列（入力で置き換わる）</param>
        ''' <param name="selectionStart">キャレット位置</param>
        ''' <param name="e">KeyDown のキー</param>
        ''' <returns>
        ''' "0"：入力可、"1"：入力不可、"8"：入力可（入力で桁数いっぱいになるため次のセルへ移動）、
        ''' "9"：入力不可（桁数いっぱいのため次のセルへ移動）
        ''' </returns>
        ''' <remarks>
        ''' 科目コード・補助科目コード・日付・按分の数は数字のみ、金額は数字と先頭のマイナス、
        ''' 割合は数字と小数点1つ。その他のセル、制御キー、Ctrl/Alt との組合せは制限しない。
        ''' </remarks>
        Public Function IsCanInput(ByVal cellName As String, ByVal editedText As String, ByVal screenId As String,
                                          ByVal reserved As Boolean, ByVal selectedText As String,
                                          ByVal selectionStart As Integer, ByVal e As KeyEventArgs) As String
            Dim rule As Tuple(Of CharKind, Integer) = Nothing
            ' A null cell name, a null key, or a cell not listed in CELL_RULES is never
            ' restricted.
            If cellName Is Nothing OrElse e Is Nothing OrElse Not CELL_RULES.TryGetValue(cellName, rule) Then
                Return INPUT_OK
            End If
            ' Ctrl and Alt combinations, such as copy and paste, always pass.
            If e.Control OrElse e.Alt Then
                Return INPUT_OK
            End If
            Dim ch As Char = KeyToChar(e)
            ' Char's Nothing is the null character, which KeyToChar returns for keys that type
            ' nothing.
            If ch = Nothing Then
                ' 文字を入力しないキー（BackSpace・矢印・Tab・Enter 等）は制限しない。IME の入力は不可
                Return If(e.KeyCode = Keys.ProcessKey, INPUT_NG, INPUT_OK)
            End If

            ' The next lines build the text as it would look after this keystroke. The caret is
            ' clamped into the text, the selection is cut to what lies after the caret, and the
            ' selection is replaced by the typed character. For example, with text "123", caret 1,
            ' "2" selected and '9' typed, the result is "193".
            Dim text As String = If(editedText, "")
            Dim selected As String = If(selectedText, "")
            Dim start As Integer = Math.Max(0, Math.Min(selectionStart, text.Length))
            Dim length As Integer = Math.Min(selected.Length, text.Length - start)
            Dim newText As String = text.Remove(start, length).Insert(start, ch.ToString())

            Dim kind As CharKind = rule.Item1
            Dim maxLength As Integer = rule.Item2
            Dim valid As Boolean
            Select Case kind
                Case CharKind.Amount
                    ' A minus is allowed only at the start, and only if the text left after
                    ' removing the selection has no minus. With "-5" and the caret at 0, a minus
                    ' is rejected; it is accepted if the "-" is selected.
                    valid = Char.IsDigit(ch) OrElse (ch = "-"c AndAlso start = 0 AndAlso Not text.Remove(start, length).Contains("-"))
                Case CharKind.DecimalNumber
                    ' A point is allowed only if the resulting text contains exactly one point.
                    valid = Char.IsDigit(ch) OrElse (ch = "."c AndAlso newText.Count(Function(c) c = "."c) = 1)
                Case Else
                    ' Code cells accept digits only, so a space or a "?" from KeyToChar is
                    ' rejected.
                    valid = Char.IsDigit(ch)
            End Select
            If Not valid Then
                Return INPUT_NG
            End If

            ' The length is checked only after the character passes. With a Code limit of 3, "123"
            ' plus a digit gives 4 characters and "9". With an Amount limit of 10, an 11th
            ' character gives "1"; a leading minus counts toward the 10.
            If newText.Length > maxLength Then
                ' 桁数いっぱい：コードは次のセルへ移動、それ以外は入力不可
                Return If(kind = CharKind.Code, INPUT_NG_NEXT, INPUT_NG)
            End If
            ' Only Code cells move on automatically: typing "3" after "12" fills a 3-digit cell,
            ' so the result is "8".
            If kind = CharKind.Code AndAlso newText.Length = maxLength Then
                Return INPUT_OK_NEXT
            End If
            Return INPUT_OK
        End Function

        ''' <summary>
        ''' KeyDown のキーを入力される半角文字にする（数字・マイナス・小数点以外は Nothing 以外の記号 "?"）
        ''' </summary>
        Private Function KeyToChar(ByVal e As KeyEventArgs) As Char
            Dim code As Keys = e.KeyCode
            If code >= Keys.D0 AndAlso code <= Keys.D9 Then
                ' The digit is found by its offset from D0, so D7 becomes '7'. Shift with a
                ' top-row digit types a symbol, so it maps to "?" and is rejected.
                Return If(e.Shift, "?"c, ChrW(AscW("0"c) + (code - Keys.D0)))
            End If
            If code >= Keys.NumPad0 AndAlso code <= Keys.NumPad9 Then
                ' Numpad digits map to digits whether or not Shift is held.
                Return ChrW(AscW("0"c) + (code - Keys.NumPad0))
            End If
            Select Case code
                Case Keys.OemMinus, Keys.Subtract
                    ' Shift+OemMinus gives "?". The numpad Subtract key always gives '-'.
                    Return If(e.Shift AndAlso code = Keys.OemMinus, "?"c, "-"c)
                Case Keys.OemPeriod, Keys.Decimal
                    Return If(e.Shift AndAlso code = Keys.OemPeriod, "?"c, "."c)
                ' A space returns a real character instead of Nothing, so it reaches the rule
                ' checks and fails them, rather than passing as a non-character key.
                Case Keys.Space
                    Return " "c
            End Select
            ' Letters, other OEM punctuation and the numpad * + / keys all become "?", which no
            ' rule accepts. OemMinus and OemPeriod lie inside this OEM range but are handled by
            ' the Select above first.
            If (code >= Keys.A AndAlso code <= Keys.Z) OrElse (code >= Keys.Oem1 AndAlso code <= Keys.Oem102) OrElse
                code = Keys.Multiply OrElse code = Keys.Add OrElse code = Keys.Divide Then
                Return "?"c
            End If
            ' Every other key, such as arrows, Tab, Enter or BackSpace, is treated as typing
            ' nothing.
            Return Nothing
        End Function

        ''' <summary>
        ''' セルの編集中の文字列を取得する（値がない場合は空文字）
        ''' </summary>
        ''' <param name="cell">MultiRow のセル</param>
        Public Function GetCellEditedText(ByVal cell As Object) As String
            ' A null cell gives "" instead of an exception.
            If cell Is Nothing Then
                Return ""
            End If
            ' DirectCast throws if the object is not a MultiRow Cell.
            Dim value As Object = DirectCast(cell, Cell).EditedFormattedValue
            If value Is Nothing Then
                Return ""
            End If
            ' The value is formatted with the current culture, which setDefaultCalture sets to
            ' ja-JP.
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

#End Region

#Region "画面"

        ''' <summary>
        ''' 一覧の各行の高さを、折り返して表示するセルの文字列が収まるように調整する
        ''' </summary>
        ''' <param name="grid">一覧</param>
        Public Sub AdjustMultiRow(ByVal grid As GcMultiRow)
            ' A null grid is ignored.
            If grid Is Nothing Then
                Return
            End If
            ' The template's row height is the base. It is 0 when there is no template, and then
            ' each row's own height is used instead.
            Dim baseHeight As Integer = If(grid.Template IsNot Nothing, grid.Template.Row.Height, 0)
            For Each row As Row In grid.Rows
                Dim extra As Integer = 0
                For Each cell As Cell In row.Cells
                    ' Only visible, positive-width cells with word wrap turned on are measured.
                    If cell.Visible AndAlso cell.Style.WordWrap = MultiRowTriState.True AndAlso cell.Width > 0 Then
                        Dim font As Drawing.Font = If(cell.Style.Font, grid.Font)
                        ' The text is measured at the cell's width with unlimited height, and 4
                        ' pixels of padding are added.
                        Dim needed As Integer = TextRenderer.MeasureText(cell.DisplayText, font,
                            New Drawing.Size(cell.Width, Integer.MaxValue), TextFormatFlags.WordBreak).Height + 4
                        ' This is how much taller the text is than the cell; the largest value
                        ' across the row wins. Extra starts at 0, so cells whose text fits never
                        ' make the row shorter. For example, a 20-pixel cell that needs 36 gives
                        ' extra 16, and with a template height of 21 the row becomes 37.
                        extra = Math.Max(extra, needed - cell.Size.Height)
                    End If
                Next
                Dim height As Integer = If(baseHeight > 0, baseHeight, row.Height)
                ' With a template, the height is rebuilt from the template each time, so repeated
                ' calls do not add up, and a row shrinks back when its text gets shorter.
                row.Height = height + extra
            Next
        End Sub

        ''' <summary>
        ''' 現在のスレッドのカルチャを既定（日本語）にする
        ''' </summary>
        Public Sub setDefaultCalture()
            ' Both the formatting culture and the UI culture of the calling thread are set to
            ' ja-JP.
            Dim culture As New CultureInfo("ja-JP")
            Thread.CurrentThread.CurrentCulture = culture
            Thread.CurrentThread.CurrentUICulture = culture
        End Sub

#End Region

    End Module
End Namespace
