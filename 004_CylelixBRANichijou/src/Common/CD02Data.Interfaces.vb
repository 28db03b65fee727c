Namespace Common
    Partial Public Class CD02Data

        ''' <summary>
        ''' 表題と子要素を持つ節データ
        ''' </summary>
        Public Interface INodeBase(Of TTitle, TChild)
            Inherits INodeBase, IEnumerable(Of TChild)
            ''' <summary>
            ''' Sections use a String title; groups and rows use a NamedCode of String.
            ''' </summary>
            ReadOnly Property Title As TTitle
            ''' <summary>
            ''' Through IEnumerable(Of TChild), a node can also be enumerated directly over the same
            ''' child type.
            ''' </summary>
            ReadOnly Property Children As IEnumerable(Of TChild)
        End Interface

        ''' <summary>
        ''' 税率ごとの節（科目区分の集まり）
        ''' </summary>
        Public Interface ISection
            Inherits INodeBase(Of String, IGroup)
            ''' <summary>
            ''' A section takes separate debit and credit totals, each keyed by a tuple of two
            ''' strings and a ZeikubunCode.
            ''' </summary>
            Sub Update(arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)))
        End Interface

        ''' <summary>
        ''' 科目区分（科目の集まり）
        ''' </summary>
        Public Interface IGroup
            Inherits INodeBase(Of Global.Cylelix.BRA.Common.Common.NamedCode(Of String), IRow)
            ''' <summary>
            ''' A group takes totals with the same three-part key as a section.
            ''' </summary>
            Sub Update(arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, String, ZeikubunCode), Decimal)))
        End Interface

        ''' <summary>
        ''' 科目の行（補助科目を子に持つ）
        ''' </summary>
        Public Interface IRow
            Inherits INodeBase(Of Global.Cylelix.BRA.Common.Common.NamedCode(Of String), IRow)
            ''' <summary>
            ''' A row's children are themselves rows, so the tree can nest. A row is also given its
            ''' group's code, and this overload's totals are keyed by one string and a ZeikubunCode,
            ''' one part fewer than a group's key.
            ''' </summary>
            Sub Update(groupCode As Global.Cylelix.BRA.Common.Common.NamedCode(Of String), arg借方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, ZeikubunCode), Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of Tuple(Of String, ZeikubunCode), Decimal)))
            ''' <summary>
            ''' This overload takes totals keyed by ZeikubunCode alone.
            ''' </summary>
            Sub Update(groupCode As Global.Cylelix.BRA.Common.Common.NamedCode(Of String), arg借方Sum As IEnumerable(Of KeyValuePair(Of ZeikubunCode, Decimal)), arg貸方Sum As IEnumerable(Of KeyValuePair(Of ZeikubunCode, Decimal)))
        End Interface

    End Class
End Namespace
