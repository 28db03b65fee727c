' Checks a selected tax classification against the rate in force on a document date and warns
' through message boxes. ValidateInteractive asks NichijouCommonPLayer whether the accounts need a
' tax check, optionally rejects an empty selection, then compares the selection's rate with the
' four rates' start dates. ShowMessageBox records each message, date and rate it has shown, so
' under Frequency.Once a warning appears once per instance.
Imports System.Diagnostics.CodeAnalysis
Imports BRCommon.Const
Imports BRCommon.Common
Imports Cylelix.BRA.Nichijou.Common
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports System.Windows.Forms
Namespace Player
    Public Class ZeikubunComboBoxValidator

        Private _logger As BRALogger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Only this constructor enables the empty check; the parameterless one leaves it off and
        ''' MessageIDWhenEmpty Nothing.
        ''' </summary>
        Public Sub New(messageIDWhenEmpty As String)
            Me.New()
            Me._emptyValidationEnabled = True
            Me._messageIDWhenEmpty = messageIDWhenEmpty
        End Sub

        Public Sub New()
        End Sub

        Public Enum Frequency
            Once = 0
            ForEach = 1
        End Enum

        ''' <summary>
        ''' Keys combine message ID, start date and rate; nothing is removed, so suppression lasts
        ''' for this instance's lifetime.
        ''' </summary>
        Private _displayedMessageSet As New HashSet(Of Tuple(Of String, DateTime, ZeikubunIDBaseNumber))
        Private _emptyValidationEnabled As Boolean

        Private ReadOnly _messageIDWhenEmpty As String
        Public ReadOnly Property MessageIDWhenEmpty As String
            Get
                Return _messageIDWhenEmpty
            End Get
        End Property


        Public Property FrequencyOutOfRange As Frequency = Frequency.Once


        Public Function ValidateInteractive(denpDate As DateTime, kmkCd As String, hjkmkCd As String, arg税区分Code As ZeikubunCode, ParamArray args As String()) As Boolean

            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Dim player As NichijouCommonPLayer = New NichijouCommonPLayer
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                '------２.税区分未入力チェック
                If player.HanteiZeiKbnCheckTaisho(denpDate, kmkCd, hjkmkCd) = True Then
                    If (_emptyValidationEnabled AndAlso arg税区分Code Is Nothing) Then
                        BRAMsgBox.Show(Form.ActiveForm, Me.MessageIDWhenEmpty, args)
                        Return False
                    End If

                    ' With the empty check disabled, an empty category has no rate to compare.
                    If arg税区分Code Is Nothing Then
                        Return True
                    End If

                    ' Giving 5% DateTime.MinValue means every document date matches some entry, so
                    ' the outer loop always decides.
                    Dim taxMap As New List(Of Tuple(Of ZeikubunIDBaseNumber, DateTime)) From {
                    Tuple.Create(ZeikubunIDBaseNumber.税率5pc, DateTime.MinValue),
                    Tuple.Create(ZeikubunIDBaseNumber.税率8pc, ZeikubunCode.StartDateOf税率8pc),
                    Tuple.Create(ZeikubunIDBaseNumber.税率10pc, ZeikubunCode.StartDateOf税率10pc),
                    Tuple.Create(ZeikubunIDBaseNumber.税率軽減8pc, ZeikubunCode.StartDateOf税率軽減8pc)
                    }

                    ' Sorting newest start first makes the first entry starting on or before
                    ' denpDate the rate then in force. For example, if 8% starts at A, 10% at a
                    ' later B, and denpDate is after B, the 10% entry is picked.
                    Dim sortedTaxMap As List(Of Tuple(Of ZeikubunIDBaseNumber, DateTime)) = taxMap.OrderByDescending(Function(larg As Tuple(Of ZeikubunIDBaseNumber, DateTime)) larg.Item2) _
                                                                                           .ToList()


                    For Each It As Tuple(Of ZeikubunIDBaseNumber, DateTime) In sortedTaxMap

                        Dim startDateOf = It.Item2

                        If denpDate >= startDateOf Then

                            ' A selection equal to the rate in force, sharing its start date, or
                            ' outside the map matches nothing here and falls through to True.
                            For Each curIt In sortedTaxMap
                                If (It.Equals(curIt)) Then
                                    Continue For
                                End If

                                Dim curStartDateOf = curIt.Item2
                                Dim curTax = curIt.Item1

                                If arg税区分Code.税率 = curTax Then
                                    ' An older rate raises KZM035Q with the current rate's start
                                    ' date, and the user's OK becomes the result; in the example,
                                    ' selecting 8% shows B.
                                    If curStartDateOf < startDateOf Then
                                        Return ShowMessageBox("KZM035Q", startDateOf, curTax)
                                    End If

                                    ' A rate not yet started shows KZM034W with its own start date
                                    ' and fails whatever the user clicks.
                                    If curStartDateOf > startDateOf Then
                                        ShowMessageBox("KZM034W", curStartDateOf, curTax)
                                        Return False
                                    End If
                                End If
                            Next
                            Return True 'ALREADY OK
                        End If
                    Next

                End If

                Return True

            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        Private Function ShowMessageBox(messageID As String, startDate As DateTime, arg税率 As ZeikubunIDBaseNumber) As Boolean
            Dim key = Tuple.Create(messageID, startDate, arg税率)
            ' A suppressed repeat returns True without a dialog, though the KZM034W caller still
            ' returns False.
            If Me.FrequencyOutOfRange = Frequency.Once AndAlso Me._displayedMessageSet.Contains(key) Then
                Return True
            End If

            Dim RValue As DialogResult
            Dim taxStr As String

            Select Case arg税率
                Case ZeikubunIDBaseNumber.税率5pc
                    taxStr = "5"
                Case ZeikubunIDBaseNumber.税率8pc
                    taxStr = "8"
                Case ZeikubunIDBaseNumber.税率10pc
                    taxStr = "10"
                Case ZeikubunIDBaseNumber.税率軽減8pc
                    taxStr = "軽減8"
                ' Only the four mapped rates reach this method from ValidateInteractive.
                Case Else
                    Throw New ArgumentException()
            End Select

            ' Month and day are written without leading zeros.
            Dim strDate As String = startDate.ToString("yyyy/M/d")

            RValue = BRAMsgBox.Show(Form.ActiveForm, messageID, strDate, taxStr)
            ' Recorded whatever the answer, and in ForEach mode too, where it is simply never
            ' consulted.
            _displayedMessageSet.Add(key)

            Return RValue = DialogResult.OK
        End Function

    End Class
End Namespace
