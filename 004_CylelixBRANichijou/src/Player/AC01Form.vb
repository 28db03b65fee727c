' The screen loads opening balances through AC01Flayer and saves the fetched tables in BRASession.
' It fills a header showing the year, month and day of the opening-balance date, and a MultiRow
' grid filled by UpdateTblKshznList. The load handler decides whether the date boxes and the grid
' can be edited, keeps each row's starting balance in _tagInfoSave as a baseline, and clears the
' edit state so the register button starts disabled.
Imports System.Reflection
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AC01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid of balances; its TbcZanko column is read at load to build _tagInfoSave and to choose
    ''' the starting current cell.
    ''' </summary>
    Protected WithEvents TblKshznList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents CmbKmkKbn As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblKasNe As System.Windows.Forms.Label
    Friend WithEvents TxtKasTs As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtKasHi As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPrint As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnKmkSt As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnTrk As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnMenu As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblKariKokei As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblKasiKokei As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSagaku As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TmpTblStartZnk1 As Cylelix.BRA.Nichijou.Player.TmpTblStartZnk
    Friend WithEvents lblMask As System.Windows.Forms.Label

    Private _flayer As AC01Flayer
    ''' <summary>
    ''' Result of SearchKaishizan; its header table drives the date fields and its code list feeds
    ''' CmbKmkKbn.
    ''' </summary>
    Private _information As SearchKnjkmkList
    Private _if_T000_khnjh As Cylelix.BRA.Common.Common.T000_khnjh
    Private _if_T002_knjkmk As List(Of T002_knjkmk)
    Private _if_T001_swk As List(Of T001_swk)
    Private _if_T002_kmkkbncodelist As List(Of T002_knjkmk)
    Private _first_load_flag As Boolean = False
    Private _edit_Flag As Boolean = False '編集フラグ
    Private _selectedStr As String = ""  'コピーする文字列
    Private _motoStrLen As Integer '変更前の文字列の長さ
    Private _motoStr As String '変更前の文字列
    Private _checkResult As String = "1" 'tmpの文字列の状態

    Private _selectionStartPos As Integer '変更前のカーソルの位置
    Private _keyDownFlg As Boolean = False
    Private _backKeyFlg As Boolean = False
    ''' <summary>
    ''' One Decimal per grid row, in row order, holding the TbcZanko value at load time, or 0 when
    ''' that cell is Nothing or empty.
    ''' </summary>
    Private _tagInfoSave As List(Of Decimal)
    Private _canRowPaste As Boolean = False
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
    Private _motoirekin_index As Integer
    Private _kszdkDateSameFlag As Boolean = False
    Private _presentGamenKisyuSameMode As Boolean = False
    Private _TxtKasHi_Leave_flag As Boolean = True
    Private _TxtKasTs_Leave_flag As Boolean = True
    Private _ht As Hashtable
    ''' <summary>
    ''' Month and day from the two text boxes, each padded to two digits as MMDD, e.g. month "4" and
    ''' day "1" give "0401"; both boxes blank give "0000".
    ''' </summary>
    Private _oldKaishiHi As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the data, fills the header and grid, sets what may be edited, records baseline
    ''' balances and places the initial cursor, all in that order.
    ''' </summary>
    Private Sub AC01Form_Load(ByVal sender As System.Object,
                            ByVal e As System.EventArgs) _
                Handles MyBase.Load
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim startZanko As Decimal
            Dim i As Integer
            Dim tag_info As MultiRowTagInfo
            Me.Dock = DockStyle.Fill
            _flayer = New AC01Flayer()

            'データ取得
            _information = _flayer.SearchKaishizan()

            ' The four tables are stored under NCJ.IF_ keys so that other code can read them from
            ' the session without calling the data layer again.
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _information.khnjhtbl)
            BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", _information.knjkmktbl)
            BRASession.SetAttribute("NCJ.IF_SwkTbl", _information.swktbl)
            BRASession.SetAttribute("NCJ.IF_KmkCdList", _information.kmkkbncodelist)

            ' Display and value members are set before DataSource, so the combo binds with the
            ' account name shown and the main code as its value.
            CmbKmkKbn.DisplayMember = "Kmk_mei"
            CmbKmkKbn.ValueMember = "Kmk_main_cd"
            CmbKmkKbn.DataSource = _information.kmkkbncodelist

            ' i first holds Dnpysiban_no and is reused further down as a loop counter.
            i = CInt(_information.khnjhtbl.Dnpysiban_no)
            '見出し部の記入
            If _information.khnjhtbl.Kaiszndksete_date Is Nothing Then
                Me.LblKasNe.Text = Trim(CStr(_information.khnjhtbl.Kaik_nend)) + "年"
            Else
                Me.LblKasNe.Text = Mid(Trim(CStr(_information.khnjhtbl.Kaiszndksete_date)), 1, 4) + "年"
            End If

            If _information.khnjhtbl.Kaiszndksete_date Is Nothing Then
                Me.TxtKasTs.Text = ""
            Else
                ' CInt drops the leading zero, so month characters "04" are shown as "4".
                Me.TxtKasTs.Text() = CInt(Mid(Trim(CStr(_information.khnjhtbl.Kaiszndksete_date)), 6, 2)).ToString
                ' The month box is locked once any journal rows exist or i is above 1; the day box
                ' below follows the same rule.
                If _information.swktbl.Count > 0 Or i > 1 Then
                    Me.TxtKasTs.Enabled = False
                Else
                    Me.TxtKasTs.Enabled = True
                End If
            End If

            If _information.khnjhtbl.Kaiszndksete_date Is Nothing Then
                Me.TxtKasHi.Text = ""
            Else
                Me.TxtKasHi.Text() = CInt(Mid(Trim(CStr(_information.khnjhtbl.Kaiszndksete_date)), 9, 2)).ToString
                If _information.swktbl.Count > 0 Or i > 1 Then
                    Me.TxtKasHi.Enabled = False
                Else
                    Me.TxtKasHi.Enabled = True
                End If
            End If

            Me._oldKaishiHi = Me.TxtKasTs.Text.PadLeft(2, "0"c) + Me.TxtKasHi.Text.PadLeft(2, "0"c)

            ' "0000" occurs only when both boxes are blank, i.e. no opening date, and then the
            ' grid is disabled and covered by lblMask.
            If Me._oldKaishiHi.Equals("0000") Then
                Me.TblKshznList.Enabled = False
                Me.lblMask.Visible = True
            Else
                Me.TblKshznList.Enabled = True
                Me.lblMask.Visible = False
            End If

            'テーブル欄に記入
            UpdateTblKshznList()

            ' Whether the current screen matches the fiscal-start date is kept for later handling.
            If checkKisyuSameDate() Then
                _presentGamenKisyuSameMode = True
            Else
                _presentGamenKisyuSameMode = False
            End If

            _tagInfoSave = New List(Of Decimal)
            For i = 0 To TblKshznList.Rows.Count - 1
                If TblKshznList.Rows(i).Cells("TbcZanko").Value Is Nothing Or _
                    CStr(TblKshznList.Rows(i).Cells("TbcZanko").Value) = "" Then
                    startZanko = 0
                Else
                    startZanko = CDec(TblKshznList.Rows(i).Cells("TbcZanko").Value)
                End If
                _tagInfoSave.Add(startZanko)
            Next

            ' Edit state is reset only after the grid and baseline are built, so the register
            ' button starts disabled; _first_load_flag marks that loading has finished.
            _edit_Flag = False
            BtnTrk.Enabled = False
            _first_load_flag = True

            'ContextMenu生成
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me, Nothing, Nothing, True)

            ' Because of the Exit For at the end, the loop body runs only for row 0; when the grid
            ' has at least three rows, the cursor moves to the first selectable TbcZanko cell from
            ' row 1 down, e.g. row 2 if row 1 is not selectable.
            For i = 0 To TblKshznList.Rows.Count - 1
                tag_info = CType(TblKshznList.Rows(i).Tag, MultiRowTagInfo)
                If i + 1 < TblKshznList.Rows.Count - 1 AndAlso _
                   Not TblKshznList.Rows(i + 1).Cells("TbcZanko").Value Is "" Then
                    Dim j As Integer
                    For j = i + 1 To TblKshznList.Rows.Count - 1
                        If TblKshznList.Rows(j).Cells("TbcZanko").Selectable Then
                            Me.TblKshznList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(j, "TbcZanko")
                            Exit For
                        End If
                    Next
                End If
                Exit For
            Next
            ' Input starts in the month box after the grid cursor has been placed.
            TxtKasTs.Focus()

        Catch be As BRASystemException
            BRAExceptionHandler.Execute(Me, be)
        Catch e1 As Exception
            _logger.WriteErrorLog(methodName, e1, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, e1)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
