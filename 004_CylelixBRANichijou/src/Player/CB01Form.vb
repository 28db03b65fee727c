Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Namespace Player
''' <summary>
''' A dialog where the user picks a period from a code list and sets a check box; both choices pass
''' through the shared BRASession to other screens. On load it reads the caller's screen ID and
''' earlier choices from the session, binds the combo box to the code list, and then either applies
''' fixed defaults or restores the saved choices. Confirming writes the choices back to the session
''' and closes the form. Closing removes the screen ID and returns No. Every handler logs its start
''' and end and sends exceptions to BRAExceptionHandler.
''' </summary>
Public Class CB01Form
    '初期処理ですよおおー
    Private ReadOnly _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Read only at load, then compared with "HA01" both there and on confirm; if the session has
    ''' no ID this stays Nothing and "HA01".Equals(Nothing) is False, so the restore path runs.
    ''' </summary>
    Private gamenId As String
    ''' <summary>
    ''' Stays Nothing when the session has no saved period, so load then assigns Nothing to the
    ''' combo box text.
    ''' </summary>
    Private stkkk As String
    ''' <summary>
    ''' Stays False when the session key is absent, leaving the check box unchecked on the restore
    ''' path.
    ''' </summary>
    Private hjkmkStrk As Boolean
    Private Sub CB01From_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            gamenId = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenID"), String)
            'セッションからデータを掴み出す
            If BRASession.GetAttribute("NCJ.IF_StkTerm") IsNot Nothing Then
                stkkk = DirectCast(BRASession.GetAttribute("NCJ.IF_StkTerm"), String)
            End If
            If BRASession.GetAttribute("NCJ.IF_HjkmkStrk") IsNot Nothing Then
                hjkmkStrk = DirectCast(BRASession.GetAttribute("NCJ.IF_HjkmkStrk"), Boolean)
            End If
            Dim nichiFlayer As New NichijouCommonFLayer
            ' Fetches the code list for arguments "016" and "CB01"; out_cd is what the user sees
            ' and in_cd is the bound value.
            Dim list = nichiFlayer.SearchCdList("016", "CB01")
            CmbSentakuTerm.DataSource = list
            CmbSentakuTerm.DisplayMember = "out_cd"
            CmbSentakuTerm.ValueMember = "in_cd"
            ' When the screen ID is HA01, earlier session choices are ignored: the first period is
            ' selected and sub-account output is on.
            If "HA01".Equals(gamenId) Then
                CmbSentakuTerm.SelectedIndex = 0
                ChkHjkmkStrk.Checked = True
            Else
                ' Restores by displayed out_cd text, not by in_cd, matching what the confirm
                ' handler saves.
                CmbSentakuTerm.Text = stkkk
                ChkHjkmkStrk.Checked = hjkmkStrk
            End If
        Catch ex As Exception
            ' Logged with code ZZM499E before the handler runs; the Finally block still writes
            ' METHOD_END.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' エラー情報出力処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

  
    Private Sub BtnKakutei_Click(sender As Object, e As EventArgs) Handles BtnKakutei.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Cursor = Cursors.WaitCursor

            ' Saves the displayed out_cd text, not SelectedValue, so session readers receive the
            ' visible label.
            BRASession.SetAttribute("NCJ.IF_StkTerm", CmbSentakuTerm.Text)
            ' The index is saved for other readers; this form restores only by text.
            BRASession.SetAttribute("NCJ.IF_StkTermIndex", CmbSentakuTerm.SelectedIndex)
            If ChkHjkmkStrk.Checked = True Then
                hjkmkStrk = True
            Else
                hjkmkStrk = False
            End If
            BRASession.SetAttribute("NCJ.IF_HjkmkStrk", hjkmkStrk)
            Me.Close()
            ' OK is returned only to an HA01 caller.
            If "HA01".Equals(gamenId) Then
                Me.DialogResult = DialogResult.OK
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' エラー情報出力処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Dropping the screen ID means the next open without a new ID restores session choices
            ' instead of HA01 defaults; confirming keeps it.
            BRASession.RemoveAttribute("NCJ.IF_GamenID")
            ' Callers see No here, and OK only from an HA01 confirm; any other confirm leaves the
            ' result unset.
            Me.DialogResult = DialogResult.No
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' エラー情報出力処理
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef MdiParent As Form)
        InitializeComponent()
        ' Only kept in a field; the form's own MdiParent property is not set here.
        sMdiParent = MdiParent
    End Sub

    Private sMdiParent As Form
End Class

End Namespace
