' Reads delimited text files and binary files from disk, and converts half-width katakana in
' strings. ReadBrf and ReadBrfTab differ only in their delimiter. Each opens the file as Shift_JIS
' through TextFieldParser and returns an ArrayList holding one String() per record. ReadBinary
' loads a whole file into a byte array, and DevBinary can then cut a slice from it by offset and
' length. Every method except DevBinary logs a failure under its own method name and rethrows it
' as BRASystemException with code ZZM499E, so callers see only that code.
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common

Namespace Common
''' <summary>
''' brfファイル
''' </summary>
''' <remarks></remarks>
Public Class ConvBrfUtil

#Region "clconst"
    ''' <summary>
    ''' ロガー
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' 親画面識別子
    ''' </summary>
    Private _formId As String = ""

#End Region
    ''' <summary>
    ''' Brfファイルの読み込み
    ''' </summary>
    ''' <param name="brfFilePath">Brfファイルのパス</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Function ReadBrf(ByVal brfFilePath As String) As ArrayList
        ' 取得したメソッド名をローカル変数に設定
        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 戻り値の初期化
        Dim retcol As ArrayList = New ArrayList()

        ' The parser is declared outside the Try so that Finally can close it. It stays Nothing
        ' when the constructor fails, for example on a missing file, which is why Finally checks
        ' it before calling Close.
        Dim parser As TextFieldParser = Nothing
        Try
            ' 指定したファイルを開く
            parser = New TextFieldParser(brfFilePath, System.Text.Encoding.GetEncoding("shift_jis"))

            ' デリミタが区切り文字であることを設定
            parser.TextFieldType = FieldType.Delimited

            ' デリミタで使用する区切り文字（カンマ）を設定
            parser.SetDelimiters(",")

            ' Each record becomes its own String array, so rows may have different field counts.
            ' An empty file yields an empty ArrayList rather than Nothing, and a comma inside
            ' double quotes stays in one field.
            Dim aryColumnData As String()

            ' すべての行を読み込む
            While parser.EndOfData = False
                aryColumnData = parser.ReadFields

                ' 各データをArrayListに追加
                retcol.Add(aryColumnData)
            End While

            ' 編集したArrayListをリターン
            Return retcol

        Catch Ex As Exception
            ' Any error lands here, including a MalformedLineException for a badly quoted line.
            ' The original exception is written only to the log and is not attached to the thrown
            ' BRASystemException.
            _logger.WriteErrorLog(funcNm, Ex, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            If parser IsNot Nothing Then
                parser.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' バイナリデータの読み込み
    ''' </summary>
    ''' <param name="binaryFilePath">バイナリファイルパス</param>
    ''' <returns>バイナリデータ</returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Function ReadBinary(ByVal binaryFilePath As String) As Byte()
        ' 取得したメソッド名をローカル変数に設定
        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim bi As System.IO.FileStream = Nothing

        Try
            bi = New System.IO.FileStream(binaryFilePath, System.IO.FileMode.Open, IO.FileAccess.Read)
            ' The buffer is sized from the stream length, so a 10-byte file gives indexes 0 to 9
            ' and an empty file gives a zero-length array.
            Dim byArray(bi.Length - 1) As Byte
            bi.Read(byArray, 0, byArray.Length)

            Return byArray
        Catch Ex As Exception
            _logger.WriteErrorLog(funcNm, Ex, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            If bi IsNot Nothing Then
                bi.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' バイナリt
    ''' </summary>
    ''' <param name="index"></param>
    ''' <param name="length"></param>
    ''' <param name="byArray"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Function DevBinary(ByVal index As Integer, ByVal length As Integer, ByVal byArray() As Byte) As Byte()
        ' Copies length bytes starting at index into a new array; for index 4 and length 3 the
        ' result holds source bytes 4, 5 and 6. A length of 0 returns an empty array. A range past
        ' the end of byArray raises IndexOutOfRangeException, which this method neither catches
        ' nor logs.
        Dim byArrayDev(length - 1) As Byte
        For i As Integer = 0 To length - 1
            byArrayDev(i) = byArray(index + i)
        Next

        Return byArrayDev
    End Function
    ''' <summary>
    ''' Brfファイル（タブ区切り形式のデータ）の読み込み
    ''' </summary>
    ''' <param name="brfFilePath">Brfファイルのパス</param>
    ''' <remarks></remarks>
   ''' <history>
    ''' </history>
    Public Function ReadBrfTab(ByVal brfFilePath As String) As ArrayList
        ' 取得したメソッド名をローカル変数に設定
        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 戻り値の初期化
        Dim retcol As ArrayList = New ArrayList()

        Dim parser As TextFieldParser = Nothing
        Try
            ' 指定したファイルを開く
            parser = New TextFieldParser(brfFilePath, System.Text.Encoding.GetEncoding("shift_jis"))

            ' デリミタが区切り文字であることを設定
            parser.TextFieldType = FieldType.Delimited

            ' デリミタで使用する区切り文字（タブ）を設定
            parser.SetDelimiters(vbTab)

            ' This is the same loop as ReadBrf, but fields are split on tab characters, so commas
            ' stay inside field values.
            Dim aryColumnData As String()

            ' すべての行を読み込む
            While parser.EndOfData = False
                aryColumnData = parser.ReadFields

                ' 各データをArrayListに追加
                retcol.Add(aryColumnData)
            End While

            ' 編集したArrayListをリターン
            Return retcol
        Catch Ex As Exception
            _logger.WriteErrorLog(funcNm, Ex, "ZZM499E")
            Throw New BRASystemException("ZZM499E")
        Finally
            If parser IsNot Nothing Then
                parser.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' 半角カナを全角カナに変換
    ''' </summary>
    ''' <param name="inSt">入力文字列</param>
    ''' <returns>変換後文字列</returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Function ConvHkanaToZkana(ByVal inSt As String) As String
        ' 取得したメソッド名をローカル変数に設定
        Dim funcNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 戻り値の初期化
        Dim retcol As String = Nothing

        Try
            ' 入力文字列が未設定でなければ、半角カナ→全角カナ変換を行う
            If inSt IsNot Nothing Then
                ' A Nothing input skips this block and is returned as Nothing. The conversion runs
                ' on the NXString wrapper, and the result is then read back through ToString
                ' rather than from the conversion call.
                Dim stringVal As New NXString(inSt)
                stringVal.ConvertKatakanaHankakuToZenkaku()
                retcol = stringVal.ToString
            End If
            Return retcol

        Catch Ex As Exception
            _logger.WriteErrorLog(funcNm, Ex, "ZZM499E")

            Throw New BRASystemException("ZZM499E")
        Finally
        End Try

    End Function

End Class
End Namespace
