' Decides whether two account master records of type T002_knjkmk hold the same data, by checking
' five code and name values and then fourteen nullable flag and division fields one after another.
' The first field that differs ends the check with False. The constructor only sets up the logger
' for this part of the partial class. krksKmkCheck is private, so it is called from within
' DbKrksCommonPLayer.
Imports Cylelix.BRA.Nichijou
Imports System.Data.SqlServerCe
Namespace Global.Cylelix.BRA
Partial Public Class DbKrksCommonPLayer

#Region "メンバ変数"

    ''' <summary>
    ''' Logger tagged with the class name. It is created once per instance by the constructor.
    ''' </summary>
    Private _logger As Cylelix.BRA.Common.Common.BRALogger


#End Region

#Region "コンストラクタ"
    Public Sub New()
        ' Inside the constructor, GetCurrentMethod returns the constructor itself, so
        ' DeclaringType.Name gives this class's name without hard-coding it.
        _logger = New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    End Sub

#End Region

#Region "内部処理"

    ''' <summary>
    ''' DBの科目マスタと2つと同じかをチェックする
    ''' </summary>
    ''' <param name="moto">マスタ1</param>
    ''' <param name="saki">マスタ2</param>
    ''' <remarks>主キーでの比較は行わない</remarks>
    Private Function krksKmkCheck(ByVal moto As Cylelix.BRA.Common.Common.T002_knjkmk, ByVal saki As Cylelix.BRA.Common.Common.T002_knjkmk) As Boolean

        '主キー以外の比較項目をすべて比較
        If moto.Kmk_main_cd.Equals(saki.Kmk_main_cd) <> True Then
            ' Any mismatch returns at once, so later fields are not examined. The Equals calls are
            ' made on moto's value.
            Return False
        End If

        If moto.Kmk_sub_cd.Equals(saki.Kmk_sub_cd) <> True Then
            Return False
        End If

        If moto.Kmk_cd.Equals(saki.Kmk_cd) <> True Then
            Return False
        End If

        If moto.Hj_kmk_cd.Equals(saki.Hj_kmk_cd) <> True Then
            Return False
        End If

        If moto.Kmk_mei.Equals(saki.Kmk_mei) <> True Then
            Return False
        End If

        ' Both Nothing counts as a match. If only one side has a value, the lifted = yields
        ' Nothing, which If treats as not true, so the Else branch returns False. For example,
        ' moto 1 and saki Nothing gives False, while both 1 moves on to the next field. The other
        ' flags below follow the same rule.
        If Not moto.Kurors_flg.HasValue AndAlso Not saki.Kurors_flg.HasValue Then
        Else
            If moto.Kurors_flg = saki.Kurors_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Siz_flg.HasValue AndAlso Not saki.Siz_flg.HasValue Then
        Else
            If moto.Siz_flg = saki.Siz_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Rbyo_flg.HasValue AndAlso Not saki.Rbyo_flg.HasValue Then
        Else
            If moto.Rbyo_flg = saki.Rbyo_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Inshk_flg.HasValue AndAlso Not saki.Inshk_flg.HasValue Then
        Else
            If moto.Inshk_flg = saki.Inshk_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Knchk_flg.HasValue AndAlso Not saki.Knchk_flg.HasValue Then
        Else
            If moto.Knchk_flg = saki.Knchk_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Srvc_flg.HasValue AndAlso Not saki.Srvc_flg.HasValue Then
        Else
            If moto.Srvc_flg = saki.Srvc_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Unso_flg.HasValue AndAlso Not saki.Unso_flg.HasValue Then
        Else
            If moto.Unso_flg = saki.Unso_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Nogy_flg.HasValue AndAlso Not saki.Nogy_flg.HasValue Then
        Else
            If moto.Nogy_flg = saki.Nogy_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Fdsnchnti_flg.HasValue AndAlso Not saki.Fdsnchnti_flg.HasValue Then
        Else
            If moto.Fdsnchnti_flg = saki.Fdsnchnti_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Othe_flg.HasValue AndAlso Not saki.Othe_flg.HasValue Then
        Else
            If moto.Othe_flg = saki.Othe_flg Then
            Else
                Return False
            End If
        End If

        ' Uses Nullable Equals instead of =, with the same outcome: a value against no value gives
        ' False, and equal values continue.
        If Not moto.Hj_kbn.HasValue AndAlso Not saki.Hj_kbn.HasValue Then
        Else
            If Not moto.Hj_kbn.Equals(saki.Hj_kbn) Then
                Return False
            End If
        End If

        If Not moto.Fdsnchntikng_flg.HasValue AndAlso Not saki.Fdsnchntikng_flg.HasValue Then
        Else
            If moto.Fdsnchntikng_flg = saki.Fdsnchntikng_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Nogykng_flg.HasValue AndAlso Not saki.Nogykng_flg.HasValue Then
        Else
            If moto.Nogykng_flg = saki.Nogykng_flg Then
            Else
                Return False
            End If
        End If

        If Not moto.Szgenkaksn_flg.HasValue AndAlso Not saki.Szgenkaksn_flg.HasValue Then
        Else
            If moto.Szgenkaksn_flg = saki.Szgenkaksn_flg Then
            Else
                Return False
            End If
        End If

        ' Reached only when all nineteen compared fields matched under the rules above.
        Return True

    End Function

#End Region

End Class
End Namespace
