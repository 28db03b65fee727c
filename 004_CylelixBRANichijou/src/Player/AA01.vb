' Keeps each consumption-tax transitional-measure checkbox on the AA01 form in step with the
' fiscal year text box and the two tax flag radio buttons. The base behavior stores the form and
' one checkbox, sets its initial state, then subscribes to year text, radio Checked and radio
' Visible events. Each event recomputes either visibility or enabled state. The four subclasses
' differ only in which checkbox they bind and the year rule in IsPast. Dispose detaches the
' handlers.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class AA01Form
    Inherits BRABusinessBaseForm

#Region "プロパティ"

    ''' <summary>勘定科目データのコレクション</summary>
    Dim _knjkmkList As List(Of T002_knjkmk)

#End Region

End Class


''' <summary>
''' 経過措置適用（5%→8%）チェックボックスの表示・状態を制御する振る舞いの基底
''' </summary>
Public MustInherit Class AA01CheckBoxKeikasochiXpcBehavior
    Implements IDisposable

    ''' <summary>対象画面</summary>
    Private ReadOnly _targetForm As AA01Form
    ''' <summary>対象チェックボックス</summary>
    Private ReadOnly _targetCheckBox As CheckBox
    ''' <summary>対象チェックボックス取得</summary>
    Public ReadOnly Property TargetCheckBox As CheckBox
        Get
            Return _targetCheckBox
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(targetForm As AA01Form, targetCheckBox As CheckBox)
        ' Both fields are assigned before UpdateVisible and UpdateEnabled run, because both
        ' methods read the form and write the checkbox. The initial state is computed here because
        ' no event fires for values already on the form.
        _targetForm = targetForm
        _targetCheckBox = targetCheckBox

        '初回表示状態
        UpdateVisible()
        UpdateEnabled()

        '以後の表示状態更新
        AddHandler _targetForm.TxtKaikNend.TextChanged, AddressOf HandleTxtKaikNendTextChanged
        ' Checked events drive only the enabled state, while Visible events and the year text
        ' drive visibility. Dispose must remove each handler added here with the same AddressOf,
        ' or the form keeps this instance alive and it keeps changing the checkbox.
        AddHandler _targetForm.RdiTndshhizFlg1.CheckedChanged, AddressOf HandleRdiTndshhizFlg1CheckedChanged
        AddHandler _targetForm.RdiTndshhizFlg1.VisibleChanged, AddressOf HandleRdiTndshhizFlg1VisibleChanged
        AddHandler _targetForm.RdiJndshhizFlg1.CheckedChanged, AddressOf HandleJndTndshhizFlg1CheckedChanged
        AddHandler _targetForm.RdiJndshhizFlg1.VisibleChanged, AddressOf HandleJndTndshhizFlg1VisibleChanged
    End Sub

    ''' <summary>
    ''' 過去年度に対して適用されるかどうかを示す値を取得する
    ''' </summary>
    ''' <param name="arg会計年">会計年</param>
    ''' <returns>引数の会計年度が基底の過去年度を示すならばTrue</returns>
    Protected MustOverride Function IsPast(arg会計年 As Integer) As Boolean

    ''' <summary>
    ''' チェックボックスの表示・非表示を更新
    ''' </summary>
    Private Sub UpdateVisible()

        '会計年
        Dim nowKaikNend As Integer
        ' Empty, non-numeric or out-of-range text falls back to PreviousPackageYearNumber. A
        ' half-typed year therefore acts like that year: with it as P, text "" becomes P.
        If Not (Integer.TryParse(_targetForm.TxtKaikNend.Text, nowKaikNend)) Then
            nowKaikNend = PackageEnv.PreviousPackageYearNumber
        End If

        ' Years below P are raised to P, so IsPast never receives a year earlier than P. For
        ' example, P-3 becomes P.
        If nowKaikNend < PackageEnv.PreviousPackageYearNumber Then
            '過去年度の場合、当年度以降と同じ扱いをする
            nowKaikNend = PackageEnv.PreviousPackageYearNumber
        End If

        '表示状態
        Dim isVisible = (_targetForm.RdiTndshhizFlg1.Visible OrElse _targetForm.RdiJndshhizFlg1.Visible)

        ' The checkbox is shown only when at least one tax flag radio is visible and the subclass
        ' rule accepts the year. If either condition fails, it is hidden.
        If isVisible AndAlso Me.IsPast(nowKaikNend) Then
            '基底条件を満たす時
            '表示状態を維持
            _targetCheckBox.Visible = True
        Else
            '上記条件を満たさない時
            'チェック状態、非表示
            _targetCheckBox.CheckState = CheckState.Checked
            ' CheckState is set to Checked before the checkbox is hidden, so a hidden checkbox
            ' always reads as Checked. The visible branch leaves CheckState alone, so the user's
            ' choice is kept while the checkbox is shown.
            _targetCheckBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' チェックボックスの有効・無効を更新
    ''' </summary>
    Private Sub UpdateEnabled()

        ' Enabled state does not depend on visibility. The checkbox is disabled only when both
        ' radios are checked. Every other combination enables it.
        Dim isTndshhizFlg1AndJndshhizFlg1 = (_targetForm.RdiTndshhizFlg1.Checked AndAlso _targetForm.RdiJndshhizFlg1.Checked)

        If isTndshhizFlg1AndJndshhizFlg1 Then
            '当期・次期の消費税フラグがともに「１」の時
            _targetCheckBox.Enabled = False
        Else
            _targetCheckBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 会計年度が変わったときの更新
    ''' </summary>
    Private Sub HandleTxtKaikNendTextChanged(sender As Object, args As EventArgs)
        UpdateVisible()
    End Sub

    ''' <summary>
    ''' 当期消費税フラグの表示状態の変更による更新
    ''' </summary>
    Private Sub HandleRdiTndshhizFlg1VisibleChanged(sender As Object, args As EventArgs)
        ' A change in either radio's visibility can hide or reveal the checkbox, so the year rule
        ' is evaluated again.
        UpdateVisible()
    End Sub
    ''' <summary>
    ''' 次期消費税フラグの表示状態の変更による更新
    ''' </summary>
    Private Sub HandleJndTndshhizFlg1VisibleChanged(sender As Object, args As EventArgs)
        UpdateVisible()
    End Sub

    ''' <summary>
    ''' 当期消費税フラグによる更新
    ''' </summary>
    Private Sub HandleRdiTndshhizFlg1CheckedChanged(sender As Object, args As EventArgs)
        ' A change in radio selection affects only Enabled, never Visible or CheckState.
        UpdateEnabled()
    End Sub
    ''' <summary>
    ''' 次期消費税フラグによる更新
    ''' </summary>
    Private Sub HandleJndTndshhizFlg1CheckedChanged(sender As Object, args As EventArgs)
        UpdateEnabled()
    End Sub


#Region "IDisposable実装"

    ''' <summary>
    ''' Guards against a second Dispose call running the handler removal again. It is set even when
    ''' disposing is False.
    ''' </summary>
    Private disposedValue As Boolean ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                RemoveHandler _targetForm.TxtKaikNend.TextChanged, AddressOf HandleTxtKaikNendTextChanged
                RemoveHandler _targetForm.RdiTndshhizFlg1.CheckedChanged, AddressOf HandleRdiTndshhizFlg1CheckedChanged
                RemoveHandler _targetForm.RdiTndshhizFlg1.VisibleChanged, AddressOf HandleRdiTndshhizFlg1VisibleChanged
                RemoveHandler _targetForm.RdiJndshhizFlg1.CheckedChanged, AddressOf HandleJndTndshhizFlg1CheckedChanged
                RemoveHandler _targetForm.RdiJndshhizFlg1.VisibleChanged, AddressOf HandleJndTndshhizFlg1VisibleChanged

            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' このインスタンスによって使用されているすべてのリソースを破棄します。
    ''' </summary>
    ''' <remarks>このコードは、破棄パターンを正しく実装できるように Visual Basic によって追加されました。</remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose (disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class

#Region "経過措置適用（5%→8%）チェックボックス"

''' <summary>
''' 経過措置適用（5%→8%）チェックボックスの表示・状態を制御する振る舞い
''' </summary>
Public Class AA01CheckBoxKeikasochi5pcBehavior
    Inherits AA01CheckBoxKeikasochiXpcBehavior

    ''' <summary>
    ''' The base constructor reads the form's checkbox and radios immediately. The form's controls
    ''' must therefore already exist when this behavior is created.
    ''' </summary>
    Public Sub New(targetForm As AA01Form)
        MyBase.New(targetForm, targetForm.CheckBoxKeikasochi5pcTekiyo)
    End Sub

    Protected NotOverridable Overrides Function IsPast(arg会計年 As Integer) As Boolean
        ' Uses strict greater-than: if the 8% start date falls in year Y, fiscal year Y keeps this
        ' checkbox hidden and checked, and Y+1 allows it to show.
        Return arg会計年 > ZeikubunCode.StartDateOf税率8pc.Year
    End Function

End Class

#End Region

#Region "経過措置適用（8%→10%）チェックボックス"

''' <summary>
''' 経過措置適用（8%→10%）チェックボックスの表示・状態を制御する振る舞い
''' </summary>
Public Class AA01CheckBoxKeikasochi8pcBehavior
    Inherits AA01CheckBoxKeikasochiXpcBehavior

    Public Sub New(targetForm As AA01Form)
        MyBase.New(targetForm, targetForm.CheckBoxKeikasochi8pcTekiyo)
    End Sub

    Protected NotOverridable Overrides Function IsPast(arg会計年 As Integer) As Boolean
        ' Uses strict greater-than, like the 5% rule: the 10% start year itself hides the
        ' checkbox, and only later years may show it.
        Return arg会計年 > ZeikubunCode.StartDateOf税率10pc.Year
    End Function

End Class

#End Region

#Region "軽減税率（8％）の取引に係わる経過措置の適用を受けるチェックボックス"

''' <summary>
''' 軽減税率（8％）の取引に係わる経過措置の適用を受けるチェックボックスの表示・状態を制御する振る舞い
''' </summary>
Public Class AA01CheckBoxShouhiKeigen8pcBehavior
    Inherits AA01CheckBoxKeikasochiXpcBehavior

    Public Sub New(targetForm As AA01Form)
        MyBase.New(targetForm, targetForm.CheckBoxShouhiKeigen8pcTorihiki)
    End Sub

    Protected NotOverridable Overrides Function IsPast(arg会計年 As Integer) As Boolean
        ' Uses greater-or-equal, so the reduced 8% start year itself already allows the checkbox
        ' to show.
        Return arg会計年 >= ZeikubunCode.StartDateOf税率軽減8pc.Year
    End Function

End Class

#End Region

#Region "10%における適用税率（8%）の取引に係る消費税額の計算の経過措置の適用を受けるチェックボックス"

''' <summary>
''' 10%における適用税率（8%）の取引に係る消費税額の計算の経過措置の適用を受けるチェックボックスの表示・状態を制御する振る舞い
''' </summary>
Public Class AA01CheckBoxShouhi10pcBehavior
    Inherits AA01CheckBoxKeikasochiXpcBehavior

    Public Sub New(targetForm As AA01Form)
        MyBase.New(targetForm, targetForm.CheckBoxShouhi10pcTorihiki)
    End Sub

    Protected NotOverridable Overrides Function IsPast(arg会計年 As Integer) As Boolean
        ' Uses the same 10% start date as the 8% behavior but with greater-or-equal. In that start
        ' year this checkbox can be visible while the 8% checkbox stays hidden and checked.
        Return arg会計年 >= ZeikubunCode.StartDateOf税率10pc.Year()
    End Function

End Class

#End Region


End Namespace
