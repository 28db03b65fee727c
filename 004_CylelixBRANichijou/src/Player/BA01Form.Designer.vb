Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
    Partial Class BA01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

        Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Friend WithEvents BtnClose As Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
        Protected WithEvents LblDenpyuNo As System.Windows.Forms.Label
        Friend WithEvents LbTitle As System.Windows.Forms.Label
        Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button
        Protected WithEvents Lbl2 As System.Windows.Forms.Label

        Private _displayMode As Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode = Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode.Shinki
        Private _keyWordKmkFlg As Boolean = False
        Private _isClosing As Boolean = False
        Private _isSingle As Boolean = False
        Private _isSingleOpen As Boolean = False
        Private _flgKajianbun As Boolean = False
        Private _flgGenkashokyaku As Boolean = False
        Private _flgNew As Boolean = False
        Private _preNext As Boolean = True
        Private _preBefore As Boolean = True
        Private _dnpymainnoIndex As Integer = 0
        Private _dnpymainnoList As List(Of Integer) = New List(Of Integer)()
        Private _logger As Cylelix.BRA.Common.Common.BRALogger = New Cylelix.BRA.Common.Common.BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        Private _isLoad As Boolean = True
        Private _rowEditEnabledList(4) As Boolean
        Private _checkResult As String = "1"
        Private _hasCanceled As Boolean = False
        Private _dlgResult As DialogResult = DialogResult.None
        Private _scrolling As Boolean = False
        Private _needLoad As Boolean = True
        Private _motoKmkCd As String = ""
        Private _motoKmkName As String = ""
        Private _motoHjKmkCd As String = ""
        Private _motoHjKmkName As String = ""
        Private _motoZeiKbn As Cylelix.BRA.Common.Player.DisplayItem(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode) = Cylelix.BRA.Common.Player.DisplayItem(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode).Empty
        Private _comboMouseSelected As Boolean = False
        Private _preHjKrCd As String = ""
        Private _preHjKsCd As String = ""

        Public Sub New(ByVal displayMode As Integer, ByVal IsClosing As Boolean, ByVal IsSingle As Boolean, ByVal Sinkoku As String, ByVal available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection)
            Dim swkList As List(Of Cylelix.BRA.Common.Common.T001_swk)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim commonPlayer As New NichijouCommonPLayer()
            Try
                InitializeComponent()
                _available税区分CodeCollection = available税区分CodeCollection
                InitializeMultiRow()
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                _displayMode = CType(displayMode, Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode)
                _isClosing = IsClosing
                _isSingle = IsSingle
                _isSingleOpen = IsSingle
                _senimotoGamen = Sinkoku
                swkList = CType(Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.IF_BA01SwkList"), List(Of Cylelix.BRA.Common.Common.T001_swk))
                If swkList Is Nothing OrElse swkList.Count = 0 Then
                    swkList = Nothing
                End If
                If _displayMode = Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode.Shinki AndAlso swkList Is Nothing Then
                    commonPlayer.GetSwkLockKnjkmk(Me, "BA01")
                End If
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Public Shared Function CreateFuridenTanitsu(ByVal displayMode As Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode, ByVal Sinkoku As String, ByVal available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection) As BA01Form
            Dim form As BA01Form
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            form = New BA01Form(CInt(displayMode), False, True, Sinkoku, available税区分CodeCollection)
            Return form
        End Function

        Public Shared Function CreateFuridenFukugo(ByVal displayMode As Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode, ByVal Sinkoku As String, ByVal available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection) As BA01Form
            Dim form As BA01Form
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            form = New BA01Form(CInt(displayMode), False, False, Sinkoku, available税区分CodeCollection)
            Return form
        End Function

        Public Shared Function CreateKessanshiwakeTanitsu(ByVal displayMode As Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode, ByVal Sinkoku As String, ByVal available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection) As BA01Form
            Dim form As BA01Form
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            form = New BA01Form(CInt(displayMode), True, True, Sinkoku, available税区分CodeCollection)
            Return form
        End Function

        Public Shared Function CreateKessanshiwakeFukugo(ByVal displayMode As Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode, ByVal Sinkoku As String, ByVal available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection) As BA01Form
            Dim form As BA01Form
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            form = New BA01Form(CInt(displayMode), True, False, Sinkoku, available税区分CodeCollection)
            Return form
        End Function

        Private Sub Karikatakingaku_Leave()
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                If _isSingle Then
                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKashikataKingaku").Value = TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKarikataKingaku").Value
                End If
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub Kashikatakingaku_Leave()
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                If _isSingle Then
                    TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKarikataKingaku").Value = TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKashikataKingaku").Value
                End If
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TblDenpyo_CellEditedFormattedValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblFrkeDnpyNyryList.CellEditedFormattedValueChanged
            Dim cellName As String
            Dim isInputed As Boolean
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim isEmptyRow As Boolean
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                If _comboMouseSelected Then
                    _comboMouseSelected = False
                    Return
                End If
                _keyWordSeted = False
                cellName = e.CellName
                If e.CellName = "CmcKarikataCode" Then
                    CmcKrktCd_CellEditedFormattedValueChanged(e.RowIndex)
                ElseIf e.CellName = "CmcKashikataCode" Then
                    CmcKsktCd_CellEditedFormattedValueChanged(e.RowIndex)
                ElseIf e.CellName = "TbcKashikatahojokamokuCode" Then
                    TbcKskthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
                ElseIf e.CellName = "TbcKarikatahojokamokuCode" Then
                    TbcKrkthjkmkCd_CellEditedFormattedValueChanged(e.RowIndex)
                ElseIf e.CellName = "TbcTekiyo" Then
                    Dim tekiyo As String = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(e.RowIndex).Cells("TbcTekiyo").EditedFormattedValue))
                    If "".Equals(tekiyo) Then
                        BtnTekiyoSettei.Enabled = False
                    Else
                        BtnTekiyoSettei.Enabled = True
                    End If
                End If

                If _displayMode = Cylelix.BRA.Nichijou.Common.NCJConst.NCJBA01DisplayMode.Shinki AndAlso _dnpymainnoIndex >= _dnpymainnoList.Count Then
                    If _isSingle Then
                        If cellName = "TbcKarikataKingaku" AndAlso "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(0).Cells("TbcKarikataKingaku").EditedFormattedValue))) Then
                            isInputed = False
                        ElseIf cellName = "TbcKashikataKingaku" AndAlso "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(0).Cells("TbcKashikataKingaku").EditedFormattedValue))) Then
                            isInputed = False
                        ElseIf "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(0).Cells("TbcKarikataKingaku").EditedFormattedValue))) AndAlso "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(0).Cells("TbcKashikataKingaku").EditedFormattedValue))) Then
                            isInputed = False
                        Else
                            isInputed = True
                        End If
                        If isInputed Then
                            Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                            BtnEnter.Enabled = True
                            Return
                        End If

                        For idx As Integer = 0 To TblFrkeDnpyNyryList.Rows(0).Cells.Count - 1
                            isEmptyRow = True
                            If TblFrkeDnpyNyryList.Rows(0).Cells(idx).Name = "TbcKarikataKingaku" OrElse TblFrkeDnpyNyryList.Rows(0).Cells(idx).Name = "TbcKashikataKingaku" Then
                                Continue For
                            End If
                            If Not "".Equals(NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.Rows(0).Cells(idx).EditedFormattedValue))) Then
                                isEmptyRow = False
                                Exit For
                            End If
                        Next

                        If Not isEmptyRow Then
                            Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                            BtnEnter.Enabled = True
                        Else
                            Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
                            BtnEnter.Enabled = False
                        End If
                        Return
                    End If

                    GetLastInputRow()
                    If Not _hasInputedRow Then
                        Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", False)
                        BtnEnter.Enabled = False
                    Else
                        Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                        BtnEnter.Enabled = True
                    End If
                    Return
                End If

                Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg", True)
                BtnEnter.Enabled = True
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TblFrkeDnpyNyryList_CellValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblFrkeDnpyNyryList.CellValueChanged
            Dim dialog As Cylelix.BRA.Common.Player.KeyWordKmkDialogForm
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim alphaNumRegex As Regex
            Dim hankakuKanaRegex As New Regex("^[\uFF61-\uFF9F].*")
            alphaNumRegex = New Regex("^[A-Za-z0-9]+$")
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                If _isLoad Then
                    Return
                End If
                Dim inputValue As String
                If e.CellName = "CmcKarikataCode" Then
                    inputValue = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikataCode").EditedFormattedValue))
                    If hankakuKanaRegex.IsMatch(inputValue) OrElse (alphaNumRegex.IsMatch(inputValue) AndAlso Not IsNumeric(inputValue)) Then
                        dialog = New Cylelix.BRA.Common.Player.KeyWordKmkDialogForm()
                        dialog.InputValue = inputValue
                        dialog.KnjKmkList = _knjkmkTbl
                        dialog.ShowDialog()
                        If dialog.SelectedKnjKmkInfo IsNot Nothing Then
                            TblFrkeDnpyNyryList.EndEdit()
                            _keyWordSeted = True
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikataCode").Value = dialog.SelectedKnjKmkInfo.KnjKmkCd
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("LbcKarikatakamokuName").Value = dialog.SelectedKnjKmkInfo.KnjKmkMei
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKarikatahojokamokuCode").Value = dialog.SelectedKnjKmkInfo.HjkmkCd
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("LbcKarikatahojokamokuName").Value = dialog.SelectedKnjKmkInfo.HjkmkMei
                            CmcKrktCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.SelectedRows(0).Index)
                            TblFrkeDnpyNyryList.BeginEdit(False)
                        Else
                            TblFrkeDnpyNyryList.EndEdit()
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKarikataCode").Value = ""
                            _keyWordKmkFlg = True
                        End If
                        dialog.Dispose()
                    End If
                ElseIf e.CellName = "CmcKashikataCode" Then
                    inputValue = NXStringUtil.Trim(ConverNullToEmpty(TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikataCode").EditedFormattedValue))
                    If hankakuKanaRegex.IsMatch(inputValue) OrElse (alphaNumRegex.IsMatch(inputValue) AndAlso Not IsNumeric(inputValue)) Then
                        dialog = New Cylelix.BRA.Common.Player.KeyWordKmkDialogForm()
                        dialog.InputValue = inputValue
                        dialog.KnjKmkList = _knjkmkTbl
                        dialog.ShowDialog()
                        If dialog.SelectedKnjKmkInfo IsNot Nothing Then
                            TblFrkeDnpyNyryList.EndEdit()
                            _keyWordSeted = True
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikataCode").Value = dialog.SelectedKnjKmkInfo.KnjKmkCd
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("LbcKashikataName").Value = dialog.SelectedKnjKmkInfo.KnjKmkMei
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("TbcKashikatahojokamokuCode").Value = dialog.SelectedKnjKmkInfo.HjkmkCd
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("LbcKashikatahojokamokuName").Value = dialog.SelectedKnjKmkInfo.HjkmkMei
                            CmcKsktCd_CellEditedFormattedValueChanged(TblFrkeDnpyNyryList.SelectedRows(0).Index)
                            TblFrkeDnpyNyryList.BeginEdit(False)
                        Else
                            TblFrkeDnpyNyryList.EndEdit()
                            TblFrkeDnpyNyryList.SelectedRows(0).Cells("CmcKashikataCode").Value = ""
                            _keyWordKmkFlg = True
                        End If
                        dialog.Dispose()
                    End If
                End If
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub BtnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnNext.Click
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim commonPlayer As New NichijouCommonPLayer()
            Try
                Dim swkList As List(Of Cylelix.BRA.Common.Common.T001_swk)
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                _needLoad = False
                CheckOnChanged()
                _needLoad = True
                If _hasCanceled Then
                    _hasCanceled = False
                    Return
                End If
                If _hasError Then
                    Return
                End If
                BtnBefore.Enabled = True
                _dnpymainnoIndex += 1
                Cylelix.BRA.Nichijou.Common.BRASession.RemoveAttribute("NCJ.IF_BA01SwkList")
                swkList = CType(Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of Cylelix.BRA.Common.Common.T001_swk))
                If _dnpymainnoIndex >= 0 AndAlso _dnpymainnoIndex < _dnpymainnoList.Count Then
                    swkList = swkList.Where(New Func(Of Cylelix.BRA.Common.Common.T001_swk, Boolean)(AddressOf IsCurrentDenpyoSwk)) _
                        .OrderBy(New Func(Of Cylelix.BRA.Common.Common.T001_swk, Integer)(AddressOf GetSwkPrimarySortKey)) _
                        .ThenBy(New Func(Of Cylelix.BRA.Common.Common.T001_swk, Byte)(AddressOf GetSwkSecondarySortKey)) _
                        .ToList()
                    Cylelix.BRA.Nichijou.Common.BRASession.SetAttribute("NCJ.IF_BA01SwkList", swkList)
                End If
                If _dnpymainnoIndex >= _dnpymainnoList.Count Then
                    BtnNext.Enabled = False
                    swkList = Nothing
                    _flgNew = True
                End If
                If swkList IsNot Nothing AndAlso swkList.Count <> 0 Then
                    TxtYear.Enabled = True
                    TxtMonth.Enabled = True
                    TxtDay.Enabled = True
                End If
                If swkList IsNot Nothing Then
                    If swkList(0).Fti_jh_kbn = 1 OrElse swkList(0).Fti_jh_kbn = 3 Then
                        _isSingle = True
                    Else
                        _isSingle = False
                    End If
                Else
                    _isSingle = _isSingleOpen
                End If
                BA01Form_Load(sender, e)
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
    End Class
End Namespace
