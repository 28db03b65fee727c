Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 帳票の余白設定（単位：mm）
    ''' </summary>
    ''' <remarks>
    ''' 帳票ごとに上・左の余白（利用者の設定、既定は最小値の 5mm）と、上・左の余白の最大値（固定）を持つ。
    ''' 下・右の余白は印刷時に最大値から求める（PrintCommon.getPageMargin）。
    ''' </remarks>
    Public Class MarginSettings

        ''' <summary>余白の既定値（mm）</summary>
        Public Const DEFAULT_MARGIN As Decimal = 5D

#Region "LAB01"
        ''' <summary>LAB01 上余白</summary>
        Public Property LAB01MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB01 左余白</summary>
        Public Property LAB01MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB01 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB01MARGINTOPMAX As Decimal
            Get
                ' Shared and computed in the getter, so every MarginSettings instance sees the
                ' same limit and it cannot change at run time; from the 5mm default this leaves
                ' 5mm of room for the top margin.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB01 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB01MARGINLEFTMAX As Decimal
            Get
                ' The left limit is twice the top limit, so from the default the left margin has
                ' 15mm of room (20 − 5) against 5mm for the top.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB02"
        ''' <summary>LAB02 上余白</summary>
        Public Property LAB02MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB02 左余白</summary>
        Public Property LAB02MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB02 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB02MARGINTOPMAX As Decimal
            Get
                ' LAB02 repeats the LAB01 limits, but each report has its own getter, so changing
                ' one report's limit does not move another's.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB02 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB02MARGINLEFTMAX As Decimal
            Get
                ' Nothing in this class compares LAB02MarginLeft with this value; the
                ' auto-property accepts any Decimal, so keeping it at or below 20mm is up to the
                ' caller.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB03"
        ''' <summary>LAB03 上余白</summary>
        Public Property LAB03MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB03 左余白</summary>
        Public Property LAB03MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB03 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB03MARGINTOPMAX As Decimal
            Get
                ' The literal is returned on each read with no backing field, so no code can
                ' overwrite this limit.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB03 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB03MARGINLEFTMAX As Decimal
            Get
                ' For LAB03 the left range from the 5mm default up to this limit is 15mm wide,
                ' three times the 5mm top range.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB04"
        ''' <summary>LAB04 上余白</summary>
        Public Property LAB04MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB04 左余白</summary>
        Public Property LAB04MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB04 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB04MARGINTOPMAX As Decimal
            Get
                ' The LAB04 top margin starts at 5mm and may rise to this 10mm limit.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB04 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB04MARGINLEFTMAX As Decimal
            Get
                ' The left limit is read through the class name because it is Shared, not through
                ' a MarginSettings instance.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB05"
        ''' <summary>LAB05 上余白</summary>
        Public Property LAB05MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB05 左余白</summary>
        Public Property LAB05MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB05 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB05MARGINTOPMAX As Decimal
            Get
                ' LAB05 shares the 10mm top limit used by every report in this class.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB05 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB05MARGINLEFTMAX As Decimal
            Get
                ' From the 5mm default, the LAB05 left margin can grow by 15mm before reaching
                ' this limit.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB06"
        ''' <summary>LAB06 上余白</summary>
        Public Property LAB06MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB06 左余白</summary>
        Public Property LAB06MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB06 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB06MARGINTOPMAX As Decimal
            Get
                ' The LAB06 top limit is fixed here and is not held per instance, unlike
                ' LAB06MarginTop.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB06 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB06MARGINLEFTMAX As Decimal
            Get
                ' LAB06MarginLeft starts at DEFAULT_MARGIN, so its value stays within this 20mm
                ' limit until a caller assigns something else.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB07"
        ''' <summary>LAB07 上余白</summary>
        Public Property LAB07MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB07 左余白</summary>
        Public Property LAB07MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB07 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB07MARGINTOPMAX As Decimal
            Get
                ' The LAB07 top limit matches the other reports: 5mm of headroom above the
                ' default.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB07 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB07MARGINLEFTMAX As Decimal
            Get
                ' The LAB07 left limit is 20mm; nothing here clamps LAB07MarginLeft to it.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB08"
        ''' <summary>LAB08 上余白</summary>
        Public Property LAB08MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB08 左余白</summary>
        Public Property LAB08MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB08 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB08MARGINTOPMAX As Decimal
            Get
                ' The LAB08 top limit is 10mm, the same pair of bounds as LAB01 through LAB07.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB08 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB08MARGINLEFTMAX As Decimal
            Get
                ' The LAB08 left limit is 20mm, giving a 15mm adjustable span from the default.
                Return 20D
            End Get
        End Property
#End Region

#Region "LAB10"
        ''' <summary>LAB10 上余白</summary>
        Public Property LAB10MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>LAB10 左余白</summary>
        Public Property LAB10MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>LAB10 上余白の最大値</summary>
        Public Shared ReadOnly Property LAB10MARGINTOPMAX As Decimal
            Get
                ' The LAB10 top limit keeps the common 10mm value even though its left limit
                ' differs.
                Return 10D
            End Get
        End Property

        ''' <summary>LAB10 左余白の最大値</summary>
        Public Shared ReadOnly Property LAB10MARGINLEFTMAX As Decimal
            Get
                ' LAB10 is the only LAB report whose left limit is 19.9mm rather than 20mm, so its
                ' left range from the 5mm default is 14.9mm wide, and any value worked out from
                ' this maximum when printing differs by 0.1mm from LAB01 to LAB08.
                Return 19.9D
            End Get
        End Property
#End Region

#Region "PAB01"
        ''' <summary>PAB01 上余白</summary>
        Public Property PAB01MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB01 左余白</summary>
        Public Property PAB01MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB01 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB01MARGINTOPMAX As Decimal
            Get
                ' PAB01 uses the same 10mm top limit as the LAB reports.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB01 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB01MARGINLEFTMAX As Decimal
            Get
                ' PAB01's left limit of 17mm is the lowest in this class; from the 5mm default it
                ' leaves 12mm of room, 3mm less than the other PAB reports.
                Return 17D
            End Get
        End Property
#End Region

#Region "PAB02"
        ''' <summary>PAB02 上余白</summary>
        Public Property PAB02MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB02 左余白</summary>
        Public Property PAB02MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB02 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB02MARGINTOPMAX As Decimal
            Get
                ' The PAB02 top limit is 10mm, leaving 5mm above the default.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB02 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB02MARGINLEFTMAX As Decimal
            Get
                ' The PAB02 left limit returns to the common 20mm value.
                Return 20D
            End Get
        End Property
#End Region

#Region "PAB03"
        ''' <summary>PAB03 上余白</summary>
        Public Property PAB03MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB03 左余白</summary>
        Public Property PAB03MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB03 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB03MARGINTOPMAX As Decimal
            Get
                ' The PAB03 top limit is a fixed literal, the same for every instance.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB03 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB03MARGINLEFTMAX As Decimal
            Get
                ' From the 5mm default, PAB03MarginLeft may grow by 15mm up to this limit.
                Return 20D
            End Get
        End Property
#End Region

#Region "PAB04"
        ''' <summary>PAB04 上余白</summary>
        Public Property PAB04MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB04 左余白</summary>
        Public Property PAB04MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB04 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB04MARGINTOPMAX As Decimal
            Get
                ' The PAB04 top limit is 10mm; PAB04MarginTop is not checked against it here.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB04 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB04MARGINLEFTMAX As Decimal
            Get
                ' The PAB04 left limit is 20mm, so its left span is three times its top span.
                Return 20D
            End Get
        End Property
#End Region

#Region "PAB05"
        ''' <summary>PAB05 上余白</summary>
        Public Property PAB05MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB05 左余白</summary>
        Public Property PAB05MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB05 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB05MARGINTOPMAX As Decimal
            Get
                ' PAB05 keeps the common 10mm top limit.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB05 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB05MARGINLEFTMAX As Decimal
            Get
                ' The PAB05 left limit is 20mm, read through the class name because it is Shared.
                Return 20D
            End Get
        End Property
#End Region

#Region "PAB06"
        ''' <summary>PAB06 上余白</summary>
        Public Property PAB06MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB06 左余白</summary>
        Public Property PAB06MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB06 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB06MARGINTOPMAX As Decimal
            Get
                ' The PAB06 top limit is 10mm, so the adjustable top range is 5 to 10mm.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB06 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB06MARGINLEFTMAX As Decimal
            Get
                ' The PAB06 left limit is 20mm; callers keep PAB06MarginLeft within it.
                Return 20D
            End Get
        End Property
#End Region

#Region "PAB07"
        ''' <summary>PAB07 上余白</summary>
        Public Property PAB07MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB07 左余白</summary>
        Public Property PAB07MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB07 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB07MARGINTOPMAX As Decimal
            Get
                ' PAB07 shares the 10mm top limit with the other reports.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB07 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB07MARGINLEFTMAX As Decimal
            Get
                ' The PAB07 left limit is 20mm, giving 15mm of room above the default.
                Return 20D
            End Get
        End Property
#End Region

#Region "PAB08"
        ''' <summary>PAB08 上余白</summary>
        Public Property PAB08MarginTop As Decimal = DEFAULT_MARGIN
        ''' <summary>PAB08 左余白</summary>
        Public Property PAB08MarginLeft As Decimal = DEFAULT_MARGIN

        ''' <summary>PAB08 上余白の最大値</summary>
        Public Shared ReadOnly Property PAB08MARGINTOPMAX As Decimal
            Get
                ' The PAB08 top limit is 10mm, the last of the per-report pairs in this class.
                Return 10D
            End Get
        End Property

        ''' <summary>PAB08 左余白の最大値</summary>
        Public Shared ReadOnly Property PAB08MARGINLEFTMAX As Decimal
            Get
                ' The PAB08 left limit is 20mm; like every limit here it is a read-only Shared
                ' property with no setter.
                Return 20D
            End Get
        End Property
#End Region
    End Class

    ''' <summary>
    ''' 余白設定の取得
    ''' </summary>
    Public NotInheritable Class BRAMarginSetting

        ''' <summary>
        ''' The private constructor means BRAMarginSetting cannot be created, and NotInheritable
        ''' means it cannot be subclassed, so it serves only as a holder for the shared
        ''' GetMarginSetting property.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 現在の余白設定（保存された設定はないため既定値）
        ''' </summary>
        Public Shared ReadOnly Property GetMarginSetting As MarginSettings
            Get
                ' A fresh MarginSettings is built on each read, so every report gets the 5mm
                ' default for top and left margins; because a new object is returned each time,
                ' changes made to one result are not seen by the next read of GetMarginSetting,
                ' and two reads never return the same reference.
                Return New MarginSettings()
            End Get
        End Property
    End Class
End Namespace
