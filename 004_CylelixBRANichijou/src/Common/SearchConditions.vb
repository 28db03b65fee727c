' Serializable container that keeps the last search conditions of several dialogs, one IB01List or
' EC01List for each dialog. The DataMember attributes sit on the private fields, so the serialized
' element names are the Japanese names given there, and the public property names play no part in
' the stored form. Implementing IExtensibleDataObject keeps any members read from stored data that
' this class does not declare, and writes them back on the next serialization.
Imports System.Runtime.Serialization

Namespace Common
<DataContract(Name:="各種ダイアログ検索条件")> _
Public Class SearchConditions
    Implements IExtensibleDataObject

    ''' <summary>
    ''' DataContractSerializer does not run this constructor when deserializing, so any setup added
    ''' here would not apply to data read back.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Holds the unrecognized members between a read and the next write; nothing else in the class
    ''' uses it.
    ''' </summary>
    Private _extensionData As ExtensionDataObject
#Region " メンバー変数 "

    ' シリアライズ/デシリアライズする値
    <DataMember(Name:="ファイルを開く")> _
    Private _ib01aCondi As IB01List
    ''' <summary>
    ''' Changing any DataMember Name means data saved under the old name is no longer read into its
    ''' field, which then stays Nothing.
    ''' </summary>
    <DataMember(Name:="BRA起動_一括")> _
    Private _ib01bCondi As IB01List
    <DataMember(Name:="インデックス削除")> _
    Private _ec02Condi As EC01List
    <DataMember(Name:="実体のないデータ削除")> _
    Private _ec03Condi As EC01List
    <DataMember(Name:="組織コード_備考メンテナンス")> _
    Private _ec05Condi As EC01List
    <DataMember(Name:="翌年への繰越_一括")> _
    Private _ib01eCondi As IB01List
    <DataMember(Name:="減価償却印刷_一括")> _
    Private _ib01fCondi As IB01List
#End Region

#Region " プロパティ "
    Public Property ExtensionData() As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
        Get
            Return _extensionData
        End Get
        Set(ByVal value As ExtensionDataObject)
            _extensionData = value
        End Set
    End Property

    'シリアライズ値にはMSの規約に従った命名規則をつける
    'ファイルを開く
    Public Property IB01ASearchCondition() As IB01List
        Get
            Return _ib01aCondi
        End Get
        Set(ByVal value As IB01List)
            _ib01aCondi = value
        End Set
    End Property
    Public Property IB01BSearchCondition() As IB01List
        Get
            Return _ib01bCondi
        End Get
        Set(ByVal value As IB01List)
            _ib01bCondi = value
        End Set
    End Property

    ''' <summary>
    ''' 検索条件プロパティ
    ''' </summary>
    Public Property EC02SearchCondition() As EC01List
        Get
            Return _ec02Condi
        End Get
        Set(ByVal value As EC01List)
            _ec02Condi = value
        End Set
    End Property
    ''' <summary>
    ''' 検索条件プロパティ
    ''' </summary>
    Public Property EC03SearchCondition() As EC01List
        Get
            Return _ec03Condi
        End Get
        Set(ByVal value As EC01List)
            _ec03Condi = value
        End Set
    End Property

    ''' <summary>
    ''' 検索条件プロパティ
    ''' </summary>
    Public Property EC05SearchCondition() As EC01List
        Get
            Return _ec05Condi
        End Get
        Set(ByVal value As EC01List)
            _ec05Condi = value
        End Set
    End Property


    Public Property IB01ESearchCondition() As IB01List
        Get
            Return _ib01eCondi
        End Get
        Set(ByVal value As IB01List)
            _ib01eCondi = value
        End Set
    End Property
    Public Property IB01FSearchCondition() As IB01List
        Get
            Return _ib01fCondi
        End Get
        Set(ByVal value As IB01List)
            _ib01fCondi = value
        End Set
    End Property

#End Region


End Class
End Namespace
