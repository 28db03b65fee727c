Imports System.Data.Linq.Mapping

Namespace Global.Cylelix.BRA.Common.Common

    ' データファイル（SDF）のテーブルに対応する LINQ to SQL エンティティ。
    ' 列は Column 属性を持つプロパティ、属性の無いメンバーは画面が行に持たせる付加情報（列ではない）。
    ' 別名プロパティは同じ列を呼び出し元の別の綴りで読み書きする。
    ''' <summary>T000_khnjh</summary>
    <Table(Name:="T000_khnjh")>
    Partial Public Class T000_khnjh

        ''' <summary>
        ''' Jgynusi_mei and Kaik_nend are the only IsPrimaryKey members, so LINQ to SQL identifies a
        ''' row by that pair and, within one DataContext, returns the same object each time that
        ''' pair is loaded. Every other column carries UpdateCheck.Never, so generated UPDATE and
        ''' DELETE statements filter on the key alone and report a change conflict only when no row
        ''' with that key is left; edits to other columns by someone else are overwritten by the
        ''' last submit.
        ''' </summary>
        <Column(Name:="kain_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kain_no As String
        ''' <summary>
        ''' First key member, declared with CanBeNull:=False. Changing it on an object the
        ''' DataContext already tracks makes SubmitChanges throw, because LINQ to SQL does not allow
        ''' an identity member to change; a row with a new name has to be inserted as a new object
        ''' and the old one deleted.
        ''' </summary>
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        ''' <summary>
        ''' Integer? mirrors a nullable column: a NULL in the file reads back as Nothing, so code
        ''' that needs a number tests HasValue or calls GetValueOrDefault, which turns Nothing into
        ''' 0.
        ''' </summary>
        <Column(Name:="gysh_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gysh_kbn As Integer?
        ''' <summary>
        ''' Second key member. Rows that share Jgynusi_mei but differ here, for example 2023 and
        ''' 2024, are separate rows and separate tracked objects.
        ''' </summary>
        <Column(Name:="kaik_nend", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nend As Integer?
        ''' <summary>
        ''' Boolean? has three states. A VB If on a Boolean? that is Nothing takes the False branch,
        ''' so a NULL flag acts like False unless the code checks HasValue first.
        ''' </summary>
        <Column(Name:="fdsnchntikng_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsnchntikng_flg As Boolean?
        <Column(Name:="nogykng_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nogykng_flg As Boolean?
        ''' <summary>
        ''' Nullable Integer; Nothing when the column is NULL, so comparisons such as Data_kbn = 1
        ''' give Nothing rather than False in VB.
        ''' </summary>
        <Column(Name:="data_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Data_kbn As Integer?
        <Column(Name:="dnpysiban_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Dnpysiban_no As Integer?
        ''' <summary>
        ''' Plain String column; LINQ to SQL stores whatever string the object holds, Nothing being
        ''' written as NULL.
        ''' </summary>
        <Column(Name:="pswd_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Pswd_cd As String
        <Column(Name:="ksnswkhasezm_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksnswkhasezm_flg As Boolean?
        ''' <summary>
        ''' The two *_kbn_mei columns are strings even though other *_kbn columns in this class are
        ''' numeric.
        ''' </summary>
        <Column(Name:="hnnendz_kbn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hnnendz_kbn_mei As String
        <Column(Name:="yknendz_kbn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Yknendz_kbn_mei As String
        <Column(Name:="tndshhiz_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tndshhiz_flg As Boolean?
        <Column(Name:="tndshhiz_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tndshhiz_kbn As Integer?
        ''' <summary>
        ''' Date? column: NULL reads as Nothing, unlike the non-nullable Date columns of this class,
        ''' which always carry a value.
        ''' </summary>
        <Column(Name:="kaikkknend_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kaikkknend_date As Date?
        <Column(Name:="jndshhiz_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jndshhiz_flg As Boolean?
        <Column(Name:="jndshhiz_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jndshhiz_kbn As Integer?
        <Column(Name:="kaikkknstr_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kaikkknstr_date As Date?
        <Column(Name:="jgysho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgysho_mei As String
        <Column(Name:="seir_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Seir_no As String
        <Column(Name:="jgynusi_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgynusi_kana As String
        ''' <summary>
        ''' First of several non-nullable value-type columns. If the file held NULL here, LINQ to
        ''' SQL would throw while building the object, because Nothing cannot be stored in a
        ''' Boolean; a new instance starts at False.
        ''' </summary>
        <Column(Name:="szgenkaksn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Szgenkaksn_flg As Boolean
        ''' <summary>
        ''' Nullable again, so this date may legitimately be missing on a loaded row.
        ''' </summary>
        <Column(Name:="kaiszndksete_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kaiszndksete_date As Date?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksn_date As Date?
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        ''' <summary>
        ''' Integer? like Dnpysiban_no above; the two are separate columns with their own values.
        ''' </summary>
        <Column(Name:="dnpysiban_jnd_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Dnpysiban_jnd_no As Integer?
        <Column(Name:="snkksh_shoh_ver_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Snkksh_shoh_ver_no As String
        <Column(Name:="snkksh_shotk_ver_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Snkksh_shotk_ver_no As String
        <Column(Name:="krkszm_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkszm_flg As Boolean?
        ''' <summary>
        ''' Non-nullable Boolean, False on a new object; unlike the Boolean? flags above, it can
        ''' never be Nothing.
        ''' </summary>
        <Column(Name:="kgds_zgcp_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kgds_zgcp_flg As Boolean
        ''' <summary>
        ''' Non-nullable Integer: a new object holds 0 until set, and 0 is what an insert writes if
        ''' nobody assigns it.
        ''' </summary>
        <Column(Name:="nyrkkhhjkmkhj_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nyrkkhhjkmkhj_kbn As Integer
        <Column(Name:="nyrkkhswkjrhj_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nyrkkhswkjrhj_kbn As Integer
        ''' <summary>
        ''' Non-nullable Integer, unlike the nullable Kaik_nend above, so it is always present on a
        ''' loaded row and starts at 0 on a new one.
        ''' </summary>
        <Column(Name:="donu_nend", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Donu_nend As Integer
        <Column(Name:="kaiszndkkktzm_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kaiszndkkktzm_flg As Boolean
        <Column(Name:="krkssk_hnt_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Krkssk_hnt_flg As Boolean
        ''' <summary>
        ''' Non-nullable Date: a new object holds 0001-01-01 until assigned, which lies before the
        ''' 1753-01-01 lower limit of a SQL Server datetime column, so it must be assigned before an
        ''' insert.
        ''' </summary>
        <Column(Name:="sishksnswkdnpy_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksnswkdnpy_date As Date
        ''' <summary>
        ''' Two Integer? columns that may each be Nothing independently; code comparing them checks
        ''' both for a value.
        ''' </summary>
        <Column(Name:="krksstrdnpy_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krksstrdnpy_no As Integer?
        <Column(Name:="krksenddnpy_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krksenddnpy_no As Integer?
        <Column(Name:="kssnsh_ver_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kssnsh_ver_no As String
        ''' <summary>
        ''' Mapped column here. T001_swk also has a Tantos_cd, but there it has no Column attribute
        ''' and is never stored.
        ''' </summary>
        <Column(Name:="tantos_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tantos_cd As String

    End Class

    ''' <summary>T001_swk</summary>
    <Table(Name:="T001_swk")>
    Partial Public Class T001_swk

        ''' <summary>
        ''' Byte? column: holds 0 to 255 or Nothing; converting a larger Integer to Byte with CByte
        ''' raises OverflowException.
        ''' </summary>
        <Column(Name:="krkt_z_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_z_kbn As Byte?
        ''' <summary>
        ''' Decimal? amount. VB arithmetic on nullable values propagates Nothing, so adding a NULL
        ''' amount to a total gives Nothing; GetValueOrDefault counts NULL as 0.
        ''' </summary>
        <Column(Name:="krkt_kmk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Date, also reachable through denptk_date. It is declared before the key
        ''' members; LINQ to SQL takes the key from IsPrimaryKey, not from declaration order.
        ''' </summary>
        <Column(Name:="denp_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Denp_date As Date
        ''' <summary>
        ''' Code column for the debit side; its partner for the credit side is Kskt_kmk_cd below,
        ''' with the same String type.
        ''' </summary>
        <Column(Name:="krkt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_cd As String
        <Column(Name:="krkt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_hj_kmk_cd As String
        ''' <summary>
        ''' Same Byte? range and Nothing rule as Krkt_z_kbn above.
        ''' </summary>
        <Column(Name:="kskt_z_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_z_kbn As Byte?
        <Column(Name:="kskt_kmk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_kngk As Decimal?
        <Column(Name:="kskt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_cd As String
        <Column(Name:="kskt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_hj_kmk_cd As String
        ''' <summary>
        ''' Non-nullable Integer; 0 on a new object and never Nothing on a loaded one.
        ''' </summary>
        <Column(Name:="fti_jh_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Fti_jh_kbn As Integer
        ''' <summary>
        ''' Non-nullable Integer count; a NULL in the file would stop the row from loading.
        ''' </summary>
        <Column(Name:="shse_cnt", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shse_cnt As Integer
        ''' <summary>
        ''' First of the three key members Kaik_nend, Dnpy_main_no and Dnpy_sub_no. A row is
        ''' identified by all three together: (2024, 15, 1) and (2024, 15, 2) are two rows that
        ''' share Dnpy_main_no 15.
        ''' </summary>
        <Column(Name:="kaik_nend", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nend As Integer?
        ''' <summary>
        ''' Second key member. Denp_No, Dnpymainno and Fti_denp_no all read and write this property,
        ''' so assigning any of them on a tracked row changes its identity and SubmitChanges rejects
        ''' the change.
        ''' </summary>
        <Column(Name:="dnpy_main_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Dnpy_main_no As Integer
        ''' <summary>
        ''' Third key member, written by Gyo_no, Gyono and Dnpy_renno. Setting Gyo_no = 3 on a new
        ''' object is the same as setting Dnpy_sub_no = 3.
        ''' </summary>
        <Column(Name:="dnpy_sub_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Dnpy_sub_no As Integer
        ''' <summary>
        ''' Nullable String; Nothing is written as NULL.
        ''' </summary>
        <Column(Name:="tky_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tky_mei As String
        ''' <summary>
        ''' Non-nullable Date; an unassigned value is 0001-01-01.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

#Region "別名（同じ列）"
        ''' <summary>
        ''' No Column attribute, so LINQ to SQL cannot translate it: a query such as
        ''' Where(Function(r) r.denptk_date = d) fails at run time with NotSupportedException.
        ''' Queries use Denp_date; this name works only on objects already in memory.
        ''' </summary>
        Public Property denptk_date As Date
            Get
                Return Me.Denp_date
            End Get
            Set(value As Date)
                Me.Denp_date = value
            End Set
        End Property
        ''' <summary>
        ''' Gyo_no and the two other Dnpy_sub_no aliases below share one value: after r.Gyo_no = 2,
        ''' both r.Gyono and r.Dnpy_renno read 2.
        ''' </summary>
        Public Property Gyo_no As Integer
            Get
                Return Me.Dnpy_sub_no
            End Get
            Set(value As Integer)
                Me.Dnpy_sub_no = value
            End Set
        End Property
        ''' <summary>
        ''' Denp_No, Dnpymainno and Fti_denp_no are interchangeable views of Dnpy_main_no; because
        ''' that is a key member, writing through them on an attached row is an identity change.
        ''' </summary>
        Public Property Denp_No As Integer
            Get
                Return Me.Dnpy_main_no
            End Get
            Set(value As Integer)
                Me.Dnpy_main_no = value
            End Set
        End Property
        ''' <summary>
        ''' Same storage as Denp_No; a write through either one is seen through the other.
        ''' </summary>
        Public Property Dnpymainno As Integer
            Get
                Return Me.Dnpy_main_no
            End Get
            Set(value As Integer)
                Me.Dnpy_main_no = value
            End Set
        End Property
        ''' <summary>
        ''' Differs from Gyo_no only in spelling; both map to Dnpy_sub_no.
        ''' </summary>
        Public Property Gyono As Integer
            Get
                Return Me.Dnpy_sub_no
            End Get
            Set(value As Integer)
                Me.Dnpy_sub_no = value
            End Set
        End Property
        ''' <summary>
        ''' Third spelling for Dnpy_sub_no; none of the three can appear in a LINQ to SQL query.
        ''' </summary>
        Public Property Dnpy_renno As Integer
            Get
                Return Me.Dnpy_sub_no
            End Get
            Set(value As Integer)
                Me.Dnpy_sub_no = value
            End Set
        End Property
        ''' <summary>
        ''' Another view of Dnpy_main_no; it holds no value of its own.
        ''' </summary>
        Public Property Fti_denp_no As Integer
            Get
                Return Me.Dnpy_main_no
            End Get
            Set(value As Integer)
                Me.Dnpy_main_no = value
            End Set
        End Property
#End Region

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Not mapped and not an association, so a loaded T001_swk has this list as Nothing until
        ''' code assigns one; nothing in it is saved by SubmitChanges.
        ''' </summary>
        Public Property ListKanjyoumkst As List(Of T002_knjkmk)
        ''' <summary>
        ''' Object-typed extras like this start as Nothing and need a cast before use; LINQ to SQL
        ''' neither reads nor writes them.
        ''' </summary>
        Public Property denp_ym As Object
        ''' <summary>
        ''' Untyped like denp_ym; whatever is stored here is kept only in memory.
        ''' </summary>
        Public Property swkarino_no As Object
        Public Property Dnpy_eda_no As Object
        ''' <summary>
        ''' Integer extra: 0 on every new or loaded object.
        ''' </summary>
        Public Property Kizu_flg As Integer
        ''' <summary>
        ''' The initializer runs for every instance, including objects LINQ to SQL builds through
        ''' the parameterless constructor, so each loaded row starts with CommonConst.PCS_CLS_CHU
        ''' here.
        ''' </summary>
        Public Property Pcs_cls As Object = CommonConst.PCS_CLS_CHU
        ''' <summary>
        ''' Starts as CommonConst.PCS_FLG_SAKUSEI on each instance, for the same reason as Pcs_cls.
        ''' </summary>
        Public Property Pcs_flg As Boolean = CommonConst.PCS_FLG_SAKUSEI
        ''' <summary>
        ''' Unmapped, unlike T000_khnjh.Tantos_cd; a value set here is lost once the row is saved
        ''' and loaded again.
        ''' </summary>
        Public Property Tantos_cd As String
        ''' <summary>
        ''' The three last_*_dnpy_sub_no extras are untyped and start as Nothing; they are
        ''' independent of the Dnpy_sub_no column.
        ''' </summary>
        Public Property last_high_dnpy_sub_no As Object
        Public Property last_med_dnpy_sub_no As Object
        Public Property last_low_dnpy_sub_no As Object
        ''' <summary>
        ''' Untyped extra, Nothing until set.
        ''' </summary>
        Public Property Bic_no As Object
        ''' <summary>
        ''' Unmapped Integer, 0 until set.
        ''' </summary>
        Public Property Tsrn_fzkn As Integer
#End Region

    End Class

    ''' <summary>T002_knjkmk</summary>
    <Table(Name:="T002_knjkmk")>
    Partial Public Class T002_knjkmk

        ''' <summary>
        ''' Four key members: Kmk_main_cd, Kmk_sub_cd, Kmk_cd and Hj_kmk_cd. All four must match for
        ''' two objects to be the same row, so one Kmk_cd under two different Kmk_sub_cd values is
        ''' two rows.
        ''' </summary>
        <Column(Name:="kmk_main_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_main_cd As String
        ''' <summary>
        ''' Second of the four key members; like the other three it is a String that cannot be NULL.
        ''' </summary>
        <Column(Name:="kmk_sub_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_sub_cd As String
        ''' <summary>
        ''' Key member with the most aliases: Knjkmk_code, Knj_kmk_cd, Kmk_kbn, KmkCd, Kjkmk_cd,
        ''' Kmk_code and Knkmk_cd all read and write this one value.
        ''' </summary>
        <Column(Name:="kmk_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_cd As String
        ''' <summary>
        ''' Key member written by Hjkmk_code, Hjkmk_cd, Hjokmk_cd, HjKmkCd, Hjkm_cd, Hkm_cd and
        ''' Hkmk_code; Hj_kmk_cd_shu and Hj_kmk_mei are separate unmapped members.
        ''' </summary>
        <Column(Name:="hj_kmk_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Hj_kmk_cd As String
        ''' <summary>
        ''' Non-key name column, also exposed as Kmk_nm and Knkmk_mei; with UpdateCheck.Never a
        ''' rename is not checked against other edits of the same row.
        ''' </summary>
        <Column(Name:="kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk_mei As String
        ''' <summary>
        ''' Start of a run of Boolean? flags: each may load as True, False or Nothing.
        ''' </summary>
        <Column(Name:="kurors_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kurors_flg As Boolean?
        <Column(Name:="siz_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Siz_flg As Boolean?
        <Column(Name:="rbyo_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Rbyo_flg As Boolean?
        <Column(Name:="inshk_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Inshk_flg As Boolean?
        <Column(Name:="knchk_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knchk_flg As Boolean?
        <Column(Name:="srvc_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Srvc_flg As Boolean?
        <Column(Name:="unso_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Unso_flg As Boolean?
        <Column(Name:="nogy_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nogy_flg As Boolean?
        <Column(Name:="fdsnchnti_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsnchnti_flg As Boolean?
        <Column(Name:="othe_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Othe_flg As Boolean?
        ''' <summary>
        ''' Integer? among the flags; Nothing when NULL.
        ''' </summary>
        <Column(Name:="hj_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hj_kbn As Integer?
        <Column(Name:="fdsnchntikng_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsnchntikng_flg As Boolean?
        <Column(Name:="nogykng_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nogykng_flg As Boolean?
        <Column(Name:="szgenkaksn_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Szgenkaksn_flg As Boolean?
        ''' <summary>
        ''' Byte?: 0 to 255 or Nothing.
        ''' </summary>
        <Column(Name:="shhz_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shhz_kbn As Byte?
        <Column(Name:="knikz_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knikz_flg As Boolean?
        ''' <summary>
        ''' Non-nullable Integer, while most columns above are nullable; a NULL here stops the row
        ''' from loading.
        ''' </summary>
        <Column(Name:="hj_kmk_umu_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Hj_kmk_umu_kbn As Integer
        ''' <summary>
        ''' Non-nullable counter; a new object starts at 0.
        ''' </summary>
        <Column(Name:="use_cnt", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Use_cnt As Integer
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 on a new object.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        <Column(Name:="kwd_roman_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kwd_roman_mei As String
        <Column(Name:="kwd_kana_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kwd_kana_mei As String
        ''' <summary>
        ''' Decimal? amounts for the debit and credit sides; each is Nothing when its column is
        ''' NULL.
        ''' </summary>
        <Column(Name:="krkt_kaiszndk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kaiszndk_kngk As Decimal?
        <Column(Name:="kskt_kaiszndk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kaiszndk_kngk As Decimal?
        ''' <summary>
        ''' From here the flags are non-nullable Boolean, False on a new object, and a NULL in the
        ''' file fails the load.
        ''' </summary>
        <Column(Name:="modifiable_zei_kbn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Modifiable_zei_kbn_flg As Boolean
        <Column(Name:="systmmng_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Systmmng_flg As Boolean
        <Column(Name:="kaiszndk_nyrk_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kaiszndk_nyrk_flg As Boolean
        ''' <summary>
        ''' Integer? again, so this one can be Nothing while the neighbouring flags cannot.
        ''' </summary>
        <Column(Name:="fsk_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fsk_kbn As Integer?
        ''' <summary>
        ''' Plain String column.
        ''' </summary>
        <Column(Name:="wpold_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Wpold_cd As String
        <Column(Name:="kjbn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kjbn_flg As Boolean

#Region "別名（同じ列）"
        ''' <summary>
        ''' Unmapped alias: it works on loaded objects, but a LINQ to SQL query has to name Kmk_cd.
        ''' </summary>
        Public Property Knjkmk_code As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        ''' <summary>
        ''' Reads and writes Hj_kmk_cd, so assigning it on a tracked object changes a key member.
        ''' </summary>
        Public Property Hjkmk_code As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
        Public Property Knj_kmk_cd As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        ''' <summary>
        ''' Despite the different spelling, this returns Kmk_cd itself, so r.Kmk_kbn = r.Kmk_cd is
        ''' always True and assigning it changes a key member.
        ''' </summary>
        Public Property Kmk_kbn As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        Public Property Hjkmk_cd As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
        Public Property Hjokmk_cd As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
        ''' <summary>
        ''' Same storage as Kmk_cd; T004_tkyjr and T005_mnnyryk also have a KmkCd, but there it is
        ''' its own unmapped value.
        ''' </summary>
        Public Property KmkCd As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        Public Property HjKmkCd As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
        Public Property Kjkmk_cd As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        ''' <summary>
        ''' Kmk_nm and Knkmk_mei are the two aliases of Kmk_mei, the only non-key column with
        ''' aliases in this class.
        ''' </summary>
        Public Property Kmk_nm As String
            Get
                Return Me.Kmk_mei
            End Get
            Set(value As String)
                Me.Kmk_mei = value
            End Set
        End Property
        Public Property Kmk_code As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        Public Property Knkmk_cd As String
            Get
                Return Me.Kmk_cd
            End Get
            Set(value As String)
                Me.Kmk_cd = value
            End Set
        End Property
        Public Property Knkmk_mei As String
            Get
                Return Me.Kmk_mei
            End Get
            Set(value As String)
                Me.Kmk_mei = value
            End Set
        End Property
        ''' <summary>
        ''' Hjkm_cd, Hkm_cd and Hkmk_code are further spellings of Hj_kmk_cd; writing any of them on
        ''' an attached object changes a key member.
        ''' </summary>
        Public Property Hjkm_cd As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
        Public Property Hkm_cd As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
        Public Property Hkmk_code As String
            Get
                Return Me.Hj_kmk_cd
            End Get
            Set(value As String)
                Me.Hj_kmk_cd = value
            End Set
        End Property
#End Region

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Unmapped Decimal? extras; Nothing until code fills them, and never loaded from the file.
        ''' </summary>
        Public Property TaisyakuGk As Decimal?
        Public Property ShrGk As Decimal?
        ''' <summary>
        ''' Unmapped Integer, 0 on each instance.
        ''' </summary>
        Public Property mae_denp_kbn As Integer
        Public Property Yiknkbn_flg As Boolean
        ''' <summary>
        ''' Unmapped Byte?; it is not tied to Shhz_kbn or any other Byte? column of this class.
        ''' </summary>
        Public Property Zeikbn_cd As Byte?
        ''' <summary>
        ''' Enum-typed extra: a new object holds the enum's zero value until assigned.
        ''' </summary>
        Public Property GamenKbn As BRACommonConst.GMHJKmk
        Public Property Char_spc_zngk_flg As String
        ''' <summary>
        ''' Hjkmk_mei and Hj_kmk_mei further down are two separate unmapped strings; setting one
        ''' leaves the other unchanged.
        ''' </summary>
        Public Property Hjkmk_mei As String
        Public Property Kari_kmk_mei As String
        Public Property Kasi_kmk_mei As String
        Public Property Kmj_kbn As Integer
        Public Property Kjo_kmk_cd As String
        ''' <summary>
        ''' Object-typed and unrelated to the Hj_kmk_cd key column despite the similar name.
        ''' </summary>
        Public Property Hj_kmk_cd_shu As Object
        Public Property Kmk_cd_kana As String
        Public Property Trhkbr_kbn As Integer
        ''' <summary>
        ''' Unmapped Integer; it shares its name with the T003_swkjr.Swkjr_no key column but no
        ''' association links the two.
        ''' </summary>
        Public Property Swkjr_no As Integer
        ''' <summary>
        ''' Unmapped Object, Nothing by default.
        ''' </summary>
        Public Property DisplayMember As Object
        ''' <summary>
        ''' Second unmapped name string; independent of Hjkmk_mei above.
        ''' </summary>
        Public Property Hj_kmk_mei As String
        ''' <summary>
        ''' Unmapped Integer, 0 until set.
        ''' </summary>
        Public Property Hkmk_code_kbn As Integer
#End Region

    End Class

    ''' <summary>T003_swkjr</summary>
    <Table(Name:="T003_swkjr")>
    Partial Public Class T003_swkjr

        ''' <summary>
        ''' Byte? columns for the debit and credit sides: 0 to 255 or Nothing.
        ''' </summary>
        <Column(Name:="krkt_z_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_z_kbn As Byte?
        <Column(Name:="kskt_z_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_z_kbn As Byte?
        ''' <summary>
        ''' Key is Swkjr_no, Swkjr_sub_no and Swk_kbn; the third member is declared further down,
        ''' after non-key columns, and still takes part in identity and in every UPDATE or DELETE
        ''' filter.
        ''' </summary>
        <Column(Name:="swkjr_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Swkjr_no As Integer
        ''' <summary>
        ''' Second key member; together with Swkjr_no it does not identify a row without Swk_kbn.
        ''' </summary>
        <Column(Name:="swkjr_sub_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Swkjr_sub_no As Integer
        <Column(Name:="kwd_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kwd_mei As String
        <Column(Name:="krkt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_cd As String
        <Column(Name:="krkt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_hj_kmk_cd As String
        <Column(Name:="tky_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tky_mei As String
        <Column(Name:="kskt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_cd As String
        <Column(Name:="kskt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_hj_kmk_cd As String
        ''' <summary>
        ''' Non-nullable Integer; 0 when a new object is created.
        ''' </summary>
        <Column(Name:="fkg_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Fkg_kbn As Integer
        ''' <summary>
        ''' Third key member: the same Swkjr_no and Swkjr_sub_no under two Swk_kbn values are two
        ''' distinct rows.
        ''' </summary>
        <Column(Name:="swk_kbn", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Swk_kbn As Integer
        ''' <summary>
        ''' Non-nullable Integer count, 0 on a new object.
        ''' </summary>
        <Column(Name:="swkjr_cnt", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Swkjr_cnt As Integer
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

#Region "別名（同じ列）"
        ''' <summary>
        ''' Karikata_* and Kashikata_* aliases are not mapped, so queries still use Krkt_kmk_cd for
        ''' the debit side and Kskt_kmk_cd for the credit side.
        ''' </summary>
        Public Property Karikata_kmk_cd As String
            Get
                Return Me.Krkt_kmk_cd
            End Get
            Set(value As String)
                Me.Krkt_kmk_cd = value
            End Set
        End Property
        Public Property Karikata_hjo_kmk_cd As String
            Get
                Return Me.Krkt_hj_kmk_cd
            End Get
            Set(value As String)
                Me.Krkt_hj_kmk_cd = value
            End Set
        End Property
        Public Property Kashikata_kmk_cd As String
            Get
                Return Me.Kskt_kmk_cd
            End Get
            Set(value As String)
                Me.Kskt_kmk_cd = value
            End Set
        End Property
        Public Property Kashikata_hjo_kmk_cd As String
            Get
                Return Me.Kskt_hj_kmk_cd
            End Get
            Set(value As String)
                Me.Kskt_hj_kmk_cd = value
            End Set
        End Property
        ''' <summary>
        ''' Tekiyo is a second name for Tky_mei; T004_tkyjr has the same alias over its own Tky_mei.
        ''' </summary>
        Public Property Tekiyo As String
            Get
                Return Me.Tky_mei
            End Get
            Set(value As String)
                Me.Tky_mei = value
            End Set
        End Property
        ''' <summary>
        ''' Krkt_hj_kmk_cd now has two aliases, Karikata_hjo_kmk_cd and this one; all three hold the
        ''' same value.
        ''' </summary>
        Public Property Krkt_hjkmk_cd As String
            Get
                Return Me.Krkt_hj_kmk_cd
            End Get
            Set(value As String)
                Me.Krkt_hj_kmk_cd = value
            End Set
        End Property
        ''' <summary>
        ''' Kskt_hj_kmk_cd likewise has two aliases, Kashikata_hjo_kmk_cd and this one.
        ''' </summary>
        Public Property Kskt_hjkmk_cd As String
            Get
                Return Me.Kskt_hj_kmk_cd
            End Get
            Set(value As String)
                Me.Kskt_hj_kmk_cd = value
            End Set
        End Property
#End Region

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Unmapped Integer, 0 on each new or loaded object; it is not one of the key numbers.
        ''' </summary>
        Public Property Seq As Integer
        ''' <summary>
        ''' Unmapped; it holds the default of the ZeikubunCode type until assigned, and
        ''' Krkt_zeikbn_cd and Ksit_zeikbn_cd return it.
        ''' </summary>
        Public Property Karikata_zei_kbn As Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode
        ''' <summary>
        ''' Unmapped; Kskt_zeikbn_cd and Ssit_zeikbn_cd return this value.
        ''' </summary>
        Public Property Kashikata_zei_kbn As Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode
        ' 借方側（Krkt・Ksit）と貸方側（Kskt・Ssit）の科目・税区分（税区分は Karikata_zei_kbn・Kashikata_zei_kbn と同じ値）
        Public ReadOnly Property Ksit_kmk_cd As String
            Get
                ' Read-only view with no setter; it changes only when Krkt_kmk_cd or one of its
                ' aliases is assigned.
                Return Me.Krkt_kmk_cd
            End Get
        End Property
        Public ReadOnly Property Ssit_kmk_cd As String
            Get
                ' Returns Kskt_kmk_cd; being read-only, the credit code is set through Kskt_kmk_cd
                ' or Kashikata_kmk_cd.
                Return Me.Kskt_kmk_cd
            End Get
        End Property
        Public ReadOnly Property Krkt_zeikbn_cd As Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode
            Get
                ' Krkt_zeikbn_cd and Ksit_zeikbn_cd both return Karikata_zei_kbn; neither has
                ' storage of its own.
                Return Me.Karikata_zei_kbn
            End Get
        End Property
        Public ReadOnly Property Ksit_zeikbn_cd As Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode
            Get
                Return Me.Karikata_zei_kbn
            End Get
        End Property
        Public ReadOnly Property Kskt_zeikbn_cd As Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode
            Get
                ' Kskt_zeikbn_cd and Ssit_zeikbn_cd both read Kashikata_zei_kbn, so assigning
                ' Kashikata_zei_kbn changes both at once.
                Return Me.Kashikata_zei_kbn
            End Get
        End Property
        Public ReadOnly Property Ssit_zeikbn_cd As Global.Cylelix.BRA.Nichijou.Common.ZeikubunCode
            Get
                Return Me.Kashikata_zei_kbn
            End Get
        End Property
        ''' <summary>
        ''' Untyped extra, Nothing until set.
        ''' </summary>
        Public Property Tkyk As Object
        ''' <summary>
        ''' Unmapped Integer, independent of the Trhkbr_kbn extra on T002_knjkmk.
        ''' </summary>
        Public Property Trhkbr_kbn As Integer
        ''' <summary>
        ''' Unmapped string, not linked to Krkt_hj_kmk_cd or Kskt_hj_kmk_cd.
        ''' </summary>
        Public Property Gyo_hj_kmk_cd As String
        ''' <summary>
        ''' Untyped extra, Nothing until set.
        ''' </summary>
        Public Property Swkjr_edino As Object
#End Region

    End Class

    ''' <summary>T004_tkyjr</summary>
    <Table(Name:="T004_tkyjr")>
    Partial Public Class T004_tkyjr

        ''' <summary>
        ''' Single key member Knr_no: one row per number, and changing it on a tracked object is
        ''' rejected by SubmitChanges.
        ''' </summary>
        <Column(Name:="knr_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Knr_no As Integer
        ''' <summary>
        ''' Tky_mei is the column; Tekiyo below is the same value under another name.
        ''' </summary>
        <Column(Name:="tky_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tky_mei As String
        <Column(Name:="krkt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_cd As String
        <Column(Name:="krkt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_hj_kmk_cd As String
        <Column(Name:="kskt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_cd As String
        <Column(Name:="kskt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_hj_kmk_cd As String
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

#Region "別名（同じ列）"
        Public Property Tekiyo As String
            Get
                Return Me.Tky_mei
            End Get
            Set(value As String)
                Me.Tky_mei = value
            End Set
        End Property
        ''' <summary>
        ''' Karikata_* and Kashikata_* mirror the four code columns exactly as in T003_swkjr; none
        ''' of them is usable inside a LINQ to SQL query.
        ''' </summary>
        Public Property Karikata_kmk_cd As String
            Get
                Return Me.Krkt_kmk_cd
            End Get
            Set(value As String)
                Me.Krkt_kmk_cd = value
            End Set
        End Property
        Public Property Karikata_hjo_kmk_cd As String
            Get
                Return Me.Krkt_hj_kmk_cd
            End Get
            Set(value As String)
                Me.Krkt_hj_kmk_cd = value
            End Set
        End Property
        Public Property Kashikata_kmk_cd As String
            Get
                Return Me.Kskt_kmk_cd
            End Get
            Set(value As String)
                Me.Kskt_kmk_cd = value
            End Set
        End Property
        Public Property Kashikata_hjo_kmk_cd As String
            Get
                Return Me.Kskt_hj_kmk_cd
            End Get
            Set(value As String)
                Me.Kskt_hj_kmk_cd = value
            End Set
        End Property
#End Region

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Unmapped extras start here; none are read from or written to the table.
        ''' </summary>
        Public Property BBNo As Integer
        ''' <summary>
        ''' ErrKind, KmkErrKind, HjKmkErrKind, FKmkErrKind and FHjKmkErrKind are each their own
        ''' string, Nothing until set.
        ''' </summary>
        Public Property ErrKind As String
        ''' <summary>
        ''' Its own unmapped value, not an alias of Krkt_kmk_cd or Kskt_kmk_cd, unlike T002_knjkmk
        ''' where KmkCd writes Kmk_cd.
        ''' </summary>
        Public Property KmkCd As String
        Public Property KmkErrKind As String
        Public Property HjKmkCd As String
        Public Property HjKmkErrKind As String
        ''' <summary>
        ''' FKmkCd and FHjKmkCd are separate strings from KmkCd and HjKmkCd.
        ''' </summary>
        Public Property FKmkCd As String
        Public Property FKmkErrKind As String
        Public Property FHjKmkCd As String
        Public Property FHjKmkErrKind As String
        ''' <summary>
        ''' Unmapped string, Nothing until set.
        ''' </summary>
        Public Property Tkydt_kkn_mei As String
#End Region

    End Class

    ''' <summary>T005_mnnyryk</summary>
    <Table(Name:="T005_mnnyryk")>
    Partial Public Class T005_mnnyryk

        ''' <summary>
        ''' Key of four members: Trhk_br_no (String), Trhk_ny_no and Trhk_dtl_no (Integer) and
        ''' Gysh_menu_kbn (Integer). Two rows with the same three numbers but a different
        ''' Gysh_menu_kbn are distinct.
        ''' </summary>
        <Column(Name:="trhk_br_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trhk_br_no As String
        ''' <summary>
        ''' Name columns carry UpdateCheck.Never like every non-key column here, so the key alone
        ''' decides which row an UPDATE touches.
        ''' </summary>
        <Column(Name:="trhk_br_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Trhk_br_mei As String
        <Column(Name:="trhk_ny_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trhk_ny_no As Integer
        <Column(Name:="trhk_ny_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Trhk_ny_mei As String
        ''' <summary>
        ''' Trhk_dtl_no is the only key member here without an alias.
        ''' </summary>
        <Column(Name:="trhk_dtl_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trhk_dtl_no As Integer
        <Column(Name:="trhk_dtl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Trhk_dtl_mei As String
        <Column(Name:="krkt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_cd As String
        <Column(Name:="kskt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_cd As String
        ''' <summary>
        ''' Fourth key member, declared after the name and code columns.
        ''' </summary>
        <Column(Name:="gysh_menu_kbn", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Gysh_menu_kbn As Integer
        ''' <summary>
        ''' Non-nullable Date; 0001-01-01 on a new object.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

#Region "別名（同じ列）"
        ''' <summary>
        ''' TrhkBrNo writes Trhk_br_no, a key member, so on an attached row it counts as an identity
        ''' change.
        ''' </summary>
        Public Property TrhkBrNo As String
            Get
                Return Me.Trhk_br_no
            End Get
            Set(value As String)
                Me.Trhk_br_no = value
            End Set
        End Property
        Public Property TrhkBrMei As String
            Get
                Return Me.Trhk_br_mei
            End Get
            Set(value As String)
                Me.Trhk_br_mei = value
            End Set
        End Property
        ''' <summary>
        ''' TrhkNyNo is also a key alias; TrhkBrMei, TrhkNyMei and TrhkDtlMei touch only name
        ''' columns.
        ''' </summary>
        Public Property TrhkNyNo As Integer
            Get
                Return Me.Trhk_ny_no
            End Get
            Set(value As Integer)
                Me.Trhk_ny_no = value
            End Set
        End Property
        Public Property TrhkNyMei As String
            Get
                Return Me.Trhk_ny_mei
            End Get
            Set(value As String)
                Me.Trhk_ny_mei = value
            End Set
        End Property
        Public Property TrhkDtlMei As String
            Get
                Return Me.Trhk_dtl_mei
            End Get
            Set(value As String)
                Me.Trhk_dtl_mei = value
            End Set
        End Property
#End Region

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Unmapped extras follow; Object-typed ones start as Nothing and need a cast before use.
        ''' </summary>
        Public Property Trhk_brnm_no As Object
        Public Property Org_kbn As Integer
        ''' <summary>
        ''' Gyo_no here is an unmapped Object, while T001_swk.Gyo_no is an alias of a key column;
        ''' GyoNo further down is yet another separate Object.
        ''' </summary>
        Public Property Gyo_no As Object
        Public Property Kskt_seq As Object
        ''' <summary>
        ''' Unmapped Integer, 0 until set.
        ''' </summary>
        Public Property Trhk_kbn2_no As Integer
        Public Property Mnnyryk_no As Object
        Public Property Trhk_bnpkt_no As Integer
        Public Property SybtBunrui As Object
        ''' <summary>
        ''' Unmapped KmkCd; this class has no Kmk_cd column for it to mirror.
        ''' </summary>
        Public Property KmkCd As String
        Public Property TrhkDtlKky As Object
        ''' <summary>
        ''' DenpNo, DenpEda and GyoNo are untyped extras, Nothing by default.
        ''' </summary>
        Public Property DenpNo As Object
        Public Property DenpEda As Object
        Public Property GyoNo As Object
#End Region

    End Class

    ''' <summary>T006_cd</summary>
    <Table(Name:="T006_cd")>
    Partial Public Class T006_cd

        ''' <summary>
        ''' Two-member key Code_kbn and In_cd: the same In_cd may appear under many Code_kbn values.
        ''' </summary>
        <Column(Name:="code_kbn", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Code_kbn As String
        <Column(Name:="in_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property In_cd As String
        ''' <summary>
        ''' Nullable String, not part of the key.
        ''' </summary>
        <Column(Name:="out_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Out_cd As String
        ''' <summary>
        ''' Integer? column, also exposed as Out_no; Nothing when NULL.
        ''' </summary>
        <Column(Name:="hj_jun_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hj_jun_no As Integer?
        ''' <summary>
        ''' Code_mei, also reachable as Kgm_setumei.
        ''' </summary>
        <Column(Name:="code_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Code_mei As String

#Region "別名（同じ列）"
        ''' <summary>
        ''' cd_syu, cd_kbn and T006_cd起票元 all read and write Code_kbn, a key member.
        ''' </summary>
        Public Property cd_syu As String
            Get
                Return Me.Code_kbn
            End Get
            Set(value As String)
                Me.Code_kbn = value
            End Set
        End Property
        Public Property cd_kbn As String
            Get
                Return Me.Code_kbn
            End Get
            Set(value As String)
                Me.Code_kbn = value
            End Set
        End Property
        ''' <summary>
        ''' VB allows non-ASCII identifiers, so this name is used as written; it is still only an
        ''' alias of Code_kbn.
        ''' </summary>
        Public Property T006_cd起票元 As String
            Get
                Return Me.Code_kbn
            End Get
            Set(value As String)
                Me.Code_kbn = value
            End Set
        End Property
        ''' <summary>
        ''' Out_no is typed Integer? to match Hj_jun_no, so r.Out_no = 5 sets Hj_jun_no to 5 and
        ''' Nothing clears it.
        ''' </summary>
        Public Property Out_no As Integer?
            Get
                Return Me.Hj_jun_no
            End Get
            Set(value As Integer?)
                Me.Hj_jun_no = value
            End Set
        End Property
        ''' <summary>
        ''' Writes Code_mei, a non-key column, so assigning it is an ordinary update.
        ''' </summary>
        Public Property Kgm_setumei As String
            Get
                Return Me.Code_mei
            End Get
            Set(value As String)
                Me.Code_mei = value
            End Set
        End Property
#End Region

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Unmapped string, Nothing until set.
        ''' </summary>
        Public Property in_atr_nm As String
        ''' <summary>
        ''' Unmapped Date: holds 0001-01-01 until assigned and is never saved.
        ''' </summary>
        Public Property Ins_date As Date
#End Region

    End Class

    ''' <summary>T008_kjbn</summary>
    <Table(Name:="T008_kjbn")>
    Partial Public Class T008_kjbn

        ''' <summary>
        ''' The key members here are Kmk_cd, Hj_kmk_cd and Kjanbknr_no; this first declared column
        ''' is not one of them.
        ''' </summary>
        <Column(Name:="swk_kjbn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Swk_kjbn_flg As Boolean
        <Column(Name:="kmk_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_cd As String
        <Column(Name:="hj_kmk_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Hj_kmk_cd As String
        ''' <summary>
        ''' Non-nullable Integer, 0 on a new object.
        ''' </summary>
        <Column(Name:="anbn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Anbn_kbn As Integer
        ''' <summary>
        ''' Decimal? while the next two counts are Integer?; all three read as Nothing when NULL.
        ''' </summary>
        <Column(Name:="kjbn_ps_su", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjbn_ps_su As Decimal?
        ''' <summary>
        ''' The Name keeps the double underscore of the column; LINQ to SQL sends Name to the
        ''' database exactly as written.
        ''' </summary>
        <Column(Name:="kjbn_bs__su", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjbn_bs__su As Integer?
        <Column(Name:="kjbn_bb_su", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjbn_bb_su As Integer?
        ''' <summary>
        ''' Third key member, declared after the non-key columns.
        ''' </summary>
        <Column(Name:="kjanbknr_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kjanbknr_no As Integer
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T009_nyryklock</summary>
    <Table(Name:="T009_nyryklock")>
    Partial Public Class T009_nyryklock

        ''' <summary>
        ''' The only key member is a Boolean, so LINQ to SQL can tell apart at most two rows, one
        ''' for True and one for False.
        ''' </summary>
        <Column(Name:="nyryklock_flg", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Nyryklock_flg As Boolean
        ''' <summary>
        ''' Three start/end pairs of Date?; any bound can be Nothing independently of its partner.
        ''' </summary>
        <Column(Name:="kkn1end_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kkn1end_date As Date?
        <Column(Name:="kkn1str_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kkn1str_date As Date?
        <Column(Name:="kkn2end_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kkn2end_date As Date?
        <Column(Name:="kkn2str_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kkn2str_date As Date?
        <Column(Name:="kkn3end_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kkn3end_date As Date?
        <Column(Name:="kkn3str_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kkn3str_date As Date?
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T010_swksysskj</summary>
    <Table(Name:="T010_swksysskj")>
    Partial Public Class T010_swksysskj

        ''' <summary>
        ''' Five-member key: Sysskj_date, Sysskj_kbn, Kaik_nend, Dnpy_main_no and Dnpy_sub_no. The
        ''' Date member compares the full value including time, so 2024-04-01 00:00 and 2024-04-01
        ''' 09:30 are different keys.
        ''' </summary>
        <Column(Name:="sysskj_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Sysskj_date As Date
        <Column(Name:="sysskj_kbn", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Sysskj_kbn As Integer
        ''' <summary>
        ''' Kaik_nend, Dnpy_main_no and Dnpy_sub_no are the same three key columns as in T001_swk,
        ''' extended here by Sysskj_date and Sysskj_kbn.
        ''' </summary>
        <Column(Name:="kaik_nend", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nend As Integer?
        <Column(Name:="dnpy_main_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Dnpy_main_no As Integer
        <Column(Name:="dnpy_sub_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Dnpy_sub_no As Integer
        ''' <summary>
        ''' Non-nullable Date outside the key.
        ''' </summary>
        <Column(Name:="denp_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Denp_date As Date
        <Column(Name:="krkt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_cd As String
        <Column(Name:="krkt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_hj_kmk_cd As String
        <Column(Name:="krkt_kmk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_kngk As Decimal?
        <Column(Name:="kskt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_cd As String
        <Column(Name:="kskt_hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_hj_kmk_cd As String
        <Column(Name:="kskt_kmk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_kngk As Decimal?
        <Column(Name:="tky_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tky_mei As String
        <Column(Name:="fti_jh_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Fti_jh_kbn As Integer
        ''' <summary>
        ''' Name columns stored beside the codes; no association ties them to T002_knjkmk, so they
        ''' keep whatever was written.
        ''' </summary>
        <Column(Name:="krkt_kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_mei As String
        <Column(Name:="krkt_hj_kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_hj_kmk_mei As String
        <Column(Name:="kskt_kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_mei As String
        <Column(Name:="kskt_hj_kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_hj_kmk_mei As String
        ''' <summary>
        ''' Byte? pair, 0 to 255 or Nothing.
        ''' </summary>
        <Column(Name:="krkt_z_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_z_kbn As Byte?
        <Column(Name:="kskt_z_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_z_kbn As Byte?
        ''' <summary>
        ''' Non-nullable Integer, 0 on a new object.
        ''' </summary>
        <Column(Name:="shse_cnt", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shse_cnt As Integer
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T012_nnjhkkmk</summary>
    <Table(Name:="T012_nnjhkkmk")>
    Partial Public Class T012_nnjhkkmk

        ''' <summary>
        ''' Same four key columns as T002_knjkmk, but a different table with no aliases or extras;
        ''' objects of the two classes never share values.
        ''' </summary>
        <Column(Name:="kmk_main_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_main_cd As String
        <Column(Name:="kmk_sub_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_sub_cd As String
        <Column(Name:="kmk_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kmk_cd As String
        <Column(Name:="hj_kmk_cd", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Hj_kmk_cd As String
        ''' <summary>
        ''' Only non-key column; UpdateCheck.Never keeps it out of the UPDATE filter.
        ''' </summary>
        <Column(Name:="kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk_mei As String

    End Class

    ''' <summary>T013_skkymnnyryk</summary>
    <Table(Name:="T013_skkymnnyryk")>
    Partial Public Class T013_skkymnnyryk

        ''' <summary>
        ''' Same key layout as T005_mnnyryk, but without sishksn_* columns, aliases or extras.
        ''' </summary>
        <Column(Name:="trhk_br_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trhk_br_no As String
        <Column(Name:="trhk_br_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Trhk_br_mei As String
        <Column(Name:="trhk_ny_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trhk_ny_no As Integer
        <Column(Name:="trhk_ny_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Trhk_ny_mei As String
        <Column(Name:="trhk_dtl_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trhk_dtl_no As Integer
        <Column(Name:="trhk_dtl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Trhk_dtl_mei As String
        <Column(Name:="krkt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krkt_kmk_cd As String
        <Column(Name:="kskt_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kskt_kmk_cd As String
        ''' <summary>
        ''' Fourth key member, as in T005_mnnyryk.
        ''' </summary>
        <Column(Name:="gysh_menu_kbn", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Gysh_menu_kbn As Integer

    End Class

    ''' <summary>T014_zeikubun_seigyo</summary>
    <Table(Name:="T014_zeikubun_seigyo")>
    Partial Public Class T014_zeikubun_seigyo

        ''' <summary>
        ''' Byte key, so the table holds at most 256 distinct rows, 0 to 255.
        ''' </summary>
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="zeiritsu_name", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zeiritsu_name As String
        ''' <summary>
        ''' Byte? bounds; either may be Nothing, and both stay within 0 to 255.
        ''' </summary>
        <Column(Name:="zeikubun_code_range_from", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zeikubun_code_range_from As Byte?
        <Column(Name:="zeikubun_code_range_to", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zeikubun_code_range_to As Byte?
        ''' <summary>
        ''' Boolean?: True, False or Nothing.
        ''' </summary>
        <Column(Name:="tekiyo_umu", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tekiyo_umu As Boolean?
        ''' <summary>
        ''' Non-nullable; this table uses saishukoshin_* names where most others use sishksn_*.
        ''' </summary>
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Saishukoshin_date As Date
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T101_ksn1ipn</summary>
    <Table(Name:="T101_ksn1ipn")>
    Partial Public Class T101_ksn1ipn

        ''' <summary>
        ''' Integer surrogate key without IsDbGenerated, so an insert writes whatever the object
        ''' holds, 0 unless assigned; two new objects left at 0 collide on the key.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        ''' <summary>
        ''' All other columns are nullable strings that LINQ to SQL writes as NULL when Nothing.
        ''' </summary>
        <Column(Name:="jush_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jush_mei As String
        <Column(Name:="jtk_tel1_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jtk_tel1_no As String
        <Column(Name:="jtk_tel2_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jtk_tel2_no As String
        <Column(Name:="jtk_tel3_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jtk_tel3_no As String
        <Column(Name:="meish_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_mei As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String

    End Class

    ''' <summary>T105_ksn1ngy</summary>
    <Table(Name:="T105_ksn1ngy")>
    Partial Public Class T105_ksn1ngy

        ''' <summary>
        ''' Integer surrogate key, not generated by the database; the other columns are nullable
        ''' strings and four Decimal? amounts.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="jush_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jush_mei As String
        <Column(Name:="jtk_tel1_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jtk_tel1_no As String
        <Column(Name:="jtk_tel2_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jtk_tel2_no As String
        <Column(Name:="jtk_tel3_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jtk_tel3_no As String
        <Column(Name:="noen_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Noen_kana As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String
        ''' <summary>
        ''' Four name/amount pairs numbered 1 to 4; each amount is Decimal? and may be Nothing
        ''' whatever its name holds.
        ''' </summary>
        <Column(Name:="kmk1_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk1_lvl_mei As String
        <Column(Name:="keh1_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh1_kngk As Decimal?
        <Column(Name:="kmk2_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk2_lvl_mei As String
        <Column(Name:="keh2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh2_kngk As Decimal?
        <Column(Name:="kmk3_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk3_lvl_mei As String
        <Column(Name:="keh3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh3_kngk As Decimal?
        <Column(Name:="kmk4_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk4_lvl_mei As String
        <Column(Name:="keh4_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh4_kngk As Decimal?

    End Class

    ''' <summary>T109_ksn1fdsn</summary>
    <Table(Name:="T109_ksn1fdsn")>
    Partial Public Class T109_ksn1fdsn

        ''' <summary>
        ''' Same surrogate-key shape as T105_ksn1ngy, with five name/amount pairs instead of four.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="jush_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jush_mei As String
        ''' <summary>
        ''' Named tel1_no to tel3_no here, without the jtk_ prefix used by T101_ksn1ipn and
        ''' T105_ksn1ngy.
        ''' </summary>
        <Column(Name:="tel1_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tel1_no As String
        <Column(Name:="tel2_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tel2_no As String
        <Column(Name:="tel3_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tel3_no As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String
        <Column(Name:="kmk1_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk1_lvl_mei As String
        <Column(Name:="keh1_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh1_kngk As Decimal?
        <Column(Name:="kmk2_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk2_lvl_mei As String
        <Column(Name:="keh2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh2_kngk As Decimal?
        <Column(Name:="kmk3_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk3_lvl_mei As String
        <Column(Name:="keh3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh3_kngk As Decimal?
        <Column(Name:="kmk4_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk4_lvl_mei As String
        <Column(Name:="keh4_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh4_kngk As Decimal?
        ''' <summary>
        ''' Fifth pair, which T105_ksn1ngy does not have.
        ''' </summary>
        <Column(Name:="kmk5_lvl_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk5_lvl_mei As String
        <Column(Name:="keh5_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Keh5_kngk As Decimal?

    End Class

    ''' <summary>T114_gnkssn</summary>
    <Table(Name:="T114_gnkssn")>
    Partial Public Class T114_gnkssn

        ''' <summary>
        ''' Key is Trk_no alone; Gysh_bnr_cd, declared first, is a non-nullable Integer outside the
        ''' key.
        ''' </summary>
        <Column(Name:="gysh_bnr_cd", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gysh_bnr_cd As Integer
        ''' <summary>
        ''' Single key member; an Integer not generated by the database, so it must be set before
        ''' insert.
        ''' </summary>
        <Column(Name:="trk_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trk_no As Integer
        <Column(Name:="kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk_cd As String
        <Column(Name:="hj_kmk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hj_kmk_cd As String
        <Column(Name:="kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmk_mei As String
        <Column(Name:="hj_kmk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hj_kmk_mei As String
        <Column(Name:="gnkshkyk_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gnkshkyk_ssn_mei As String
        ''' <summary>
        ''' String column, unlike the Integer? year and month that follow.
        ''' </summary>
        <Column(Name:="gngo_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gngo_cd As String
        ''' <summary>
        ''' Year and month as separate Integer? columns; either can be Nothing on its own.
        ''' </summary>
        <Column(Name:="ssn_shtk_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ssn_shtk_yy As Integer?
        <Column(Name:="ssn_shtk_mm", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ssn_shtk_mm As Integer?
        ''' <summary>
        ''' Non-nullable Integer: 0 on a new object, and a NULL in the file stops the row from
        ''' loading.
        ''' </summary>
        <Column(Name:="mnsk_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Mnsk_su As Integer
        <Column(Name:="shtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shtk_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Boolean, False on a new object.
        ''' </summary>
        <Column(Name:="shkyk_hoh_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shkyk_hoh_flg As Boolean
        <Column(Name:="znzon_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Znzon_wrai_su As Integer
        <Column(Name:="shkyk_kis_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkyk_kis_kngk As Decimal?
        <Column(Name:="ksh_mishkyak_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksh_mishkyak_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Integer; 0 on a new object.
        ''' </summary>
        <Column(Name:="tiy_nen_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tiy_nen_su As Integer
        <Column(Name:="shkyak_rts_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shkyak_rts_su As Integer
        <Column(Name:="hnnch_shkyk_kkn_mm", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hnnch_shkyk_kkn_mm As Integer?
        <Column(Name:="hnnbn_fts_shkyk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hnnbn_fts_shkyk_kngk As Decimal?
        <Column(Name:="wrmsh_tkbt_shkyk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Wrmsh_tkbt_shkyk_kngk As Decimal?
        <Column(Name:="hnnbn_shkyk_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hnnbn_shkyk_gk_kngk As Decimal?
        <Column(Name:="seny_wr_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Seny_wr_su As Integer
        <Column(Name:="hnnn_htsykh_snny_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hnnn_htsykh_snny_kngk As Decimal?
        <Column(Name:="kmt_mshkyk_zndk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kmt_mshkyk_zndk_kngk As Decimal?
        <Column(Name:="tky_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tky_mei As String
        <Column(Name:="jkyk_bikyk_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Jkyk_bikyk_flg As Boolean
        ''' <summary>
        ''' Non-nullable Date; 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="nyryk_nend_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nyryk_nend_date As Date
        <Column(Name:="hsh_rts_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Hsh_rts_su As Integer
        <Column(Name:="shkyk_hsho_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkyk_hsho_kngk As Decimal?
        <Column(Name:="kit_shtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kit_shtk_kngk As Decimal?
        ''' <summary>
        ''' Name and property are spelled alike here, unlike most columns in this file.
        ''' </summary>
        <Column(Name:="kaitei_shutoku_nyuryoku_flag", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kaitei_shutoku_nyuryoku_flag As Boolean
        <Column(Name:="kit_shkyak_rts_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kit_shkyak_rts_su As Integer
        <Column(Name:="chsemae_hsho_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chsemae_hsho_kngk As Decimal?
        <Column(Name:="chsego_hsho_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chsego_hsho_kngk As Decimal?
        <Column(Name:="shhnkn_sists_sntk_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shhnkn_sists_sntk_flg As Boolean
        <Column(Name:="shgk_hsho_ssn_tkri_sntk_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shgk_hsho_ssn_tkri_sntk_flg As Boolean
        ''' <summary>
        ''' Non-nullable Integer, 0 on a new object.
        ''' </summary>
        <Column(Name:="swk_trk_umu_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Swk_trk_umu_kbn As Integer
        <Column(Name:="tky_hyz", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tky_hyz As String
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        <Column(Name:="shtk_kkst_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shtk_kkst_kngk As Decimal?
        <Column(Name:="ksh_mishkyak_kkst_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksh_mishkyak_kkst_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Integer, like tiy_nen_su above; both start at 0.
        ''' </summary>
        <Column(Name:="kkst_tiy_nen_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kkst_tiy_nen_su As Integer
        <Column(Name:="trth_kkst_sntk_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Trth_kkst_sntk_flg As Boolean
        ''' <summary>
        ''' Last column, a non-nullable Integer.
        ''' </summary>
        <Column(Name:="shkyk_jyt_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shkyk_jyt_kbn As Integer

    End Class

    ''' <summary>T200_snkb1</summary>
    <Table(Name:="T200_snkb1")>
    Partial Public Class T200_snkb1

        ''' <summary>
        ''' Integer surrogate key, written on insert as the object holds it.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zmsho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zmsho_mei As String
        ''' <summary>
        ''' Non-nullable Integer, while other amounts in this class are Decimal?.
        ''' </summary>
        <Column(Name:="higush_tkbts_koj_kngk", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Higush_tkbts_koj_kngk As Integer
        <Column(Name:="higush_tkbts_koj_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Higush_tkbts_koj_kbn As Integer
        <Column(Name:="higush_koj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Higush_koj_kngk As Decimal?
        <Column(Name:="higush_higushtkbts_koj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Higush_higushtkbts_koj_kngk As Decimal?
        <Column(Name:="dens_shmei_tkri_koj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Dens_shmei_tkri_koj_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Boolean, False on a new object.
        ''' </summary>
        <Column(Name:="saigi_gnmn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Saigi_gnmn_flg As Boolean
        <Column(Name:="gikk_zegk_koj_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gikk_zegk_koj_flg As Boolean
        <Column(Name:="saigi_gnmn_kngk", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Saigi_gnmn_kngk As Boolean
        <Column(Name:="saigi_gikk_koj_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saigi_gikk_koj_flg As Decimal?
        <Column(Name:="gikk_zegk_koj_kngk", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gikk_zegk_koj_kngk As Boolean

    End Class

    ''' <summary>T207_snkknr</summary>
    <Table(Name:="T207_snkknr")>
    Partial Public Class T207_snkknr

        ''' <summary>
        ''' Key is Kaik_nend and Jgynusi_mei as in T000_khnjh, but Kaik_nend is a plain Integer
        ''' here, so it is 0 on a new object instead of Nothing.
        ''' </summary>
        <Column(Name:="kaik_nend", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nend As Integer
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        ''' <summary>
        ''' String column, separate from the Integer Kaik_nend.
        ''' </summary>
        <Column(Name:="kaik_nend_wrk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kaik_nend_wrk As String
        ''' <summary>
        ''' Boolean?, unlike the non-nullable flags that follow.
        ''' </summary>
        <Column(Name:="shme_dblchk_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_dblchk_flg As Boolean?
        <Column(Name:="aoir_sn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Aoir_sn_flg As Boolean
        <Column(Name:="inp_slct_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Inp_slct_flg As Boolean
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        ''' <summary>
        ''' Non-nullable Boolean declared last.
        ''' </summary>
        <Column(Name:="krks_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Krks_flg As Boolean

    End Class

    ''' <summary>T300_ipnkniknr</summary>
    <Table(Name:="T300_ipnkniknr")>
    Partial Public Class T300_ipnkniknr

        ''' <summary>
        ''' Key members Kaik_nen_date and Jgynusi_mei are declared near the end; this first column
        ''' is an ordinary non-nullable Boolean.
        ''' </summary>
        <Column(Name:="shohz_tio_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shohz_tio_flg As Boolean
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="krk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Krk_date As Date
        <Column(Name:="aoir_sn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Aoir_sn_flg As Boolean
        <Column(Name:="inp_slct_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Inp_slct_flg As Boolean
        <Column(Name:="chukan_shinkoku_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Chukan_shinkoku_flg As Boolean
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        ''' <summary>
        ''' Integer key member despite the _date suffix.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        ''' <summary>
        ''' Second key member; a row is picked by this name together with Kaik_nen_date.
        ''' </summary>
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        <Column(Name:="shohz_kni_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shohz_kni_flg As Boolean
        <Column(Name:="shohz_ipn_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shohz_ipn_flg As Boolean

    End Class

    ''' <summary>T500_idx</summary>
    <Table(Name:="T500_idx")>
    Partial Public Class T500_idx

        ''' <summary>
        ''' Key pair Trkm_mei and File_mei; the T500idx select and delete beans carry exactly these
        ''' two values.
        ''' </summary>
        <Column(Name:="trkm_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Trkm_mei As String
        ''' <summary>
        ''' Second key member; changing it on a tracked row is rejected, so a rename means a delete
        ''' plus an insert.
        ''' </summary>
        <Column(Name:="file_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property File_mei As String
        ''' <summary>
        ''' Non-key String with UpdateCheck.Never, so the UPDATE filter stays on the two key
        ''' members.
        ''' </summary>
        <Column(Name:="kain_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kain_no As String
        <Column(Name:="jgynusi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgynusi_mei As String
        <Column(Name:="gysh_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gysh_kbn As Integer?
        ''' <summary>
        ''' Integer? here, while T207_snkknr keys on a non-nullable Kaik_nend.
        ''' </summary>
        <Column(Name:="kaik_nend", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kaik_nend As Integer?
        ''' <summary>
        ''' Update_date is Date? here, while Sishksn_date below is a non-nullable Date.
        ''' </summary>
        <Column(Name:="update_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Update_date As Date?
        <Column(Name:="fdsnchntikng_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsnchntikng_flg As Boolean?
        <Column(Name:="nogykng_flg", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nogykng_flg As Boolean?
        <Column(Name:="ssyswkdnpy_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ssyswkdnpy_no As Integer?
        ''' <summary>
        ''' Non-nullable Boolean; False on a new object.
        ''' </summary>
        <Column(Name:="pswd_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Pswd_flg As Boolean
        <Column(Name:="ht_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ht_flg As Boolean
        ''' <summary>
        ''' Integer?, Nothing when NULL.
        ''' </summary>
        <Column(Name:="ksn_cnt", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksn_cnt As Integer?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        <Column(Name:="ver_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ver_cd As String
        <Column(Name:="ssk_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ssk_cd As String
        <Column(Name:="bk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Bk_mei As String
        <Column(Name:="rnkkain_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Rnkkain_no As String
        <Column(Name:="rnkkssn_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Rnkkssn_no As String
        ''' <summary>
        ''' Non-nullable Integer, unlike Kaik_nend above, which is Integer?.
        ''' </summary>
        <Column(Name:="rnkkaik_nend", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Rnkkaik_nend As Integer

    End Class

    ''' <summary>T301_knijgysbt</summary>
    <Table(Name:="T301_knijgysbt")>
    Partial Public Class T301_knijgysbt

        ''' <summary>
        ''' Single Integer key: one row per value.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        ''' <summary>
        ''' Five non-nullable Byte columns kz1 to kz5; each is 0 on a new object and limited to 0 to
        ''' 255.
        ''' </summary>
        <Column(Name:="kz1_jgy_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kz1_jgy_kbn As Byte
        <Column(Name:="kz2_jgy_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kz2_jgy_kbn As Byte
        <Column(Name:="kz3_jgy_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kz3_jgy_kbn As Byte
        <Column(Name:="kz4_jgy_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kz4_jgy_kbn As Byte
        <Column(Name:="kz5_jgy_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kz5_jgy_kbn As Byte

    End Class

    ''' <summary>T302_knisnk</summary>
    <Table(Name:="T302_knisnk")>
    Partial Public Class T302_knisnk

        ''' <summary>
        ''' Key is Jgynusi_mei and Kaik_nen_date; the other columns use UpdateCheck.Never, as
        ''' elsewhere.
        ''' </summary>
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        <Column(Name:="krksg_shkai_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Krksg_shkai_flg As Boolean
        ''' <summary>
        ''' Integer key member despite the _date suffix.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="shnse_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shnse_date As Date
        <Column(Name:="zmshcho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zmshcho_mei As String
        <Column(Name:="nozch_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_mei As String
        <Column(Name:="nozch_tel_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_tel_no As String
        <Column(Name:="meish_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_kana As String
        <Column(Name:="meish_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_mei As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String
        ''' <summary>
        ''' Four non-nullable Date columns; each must be assigned before insert or it stays
        ''' 0001-01-01.
        ''' </summary>
        <Column(Name:="kzkkn_str_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_str_date As Date
        <Column(Name:="kzkkn_end_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_end_date As Date
        <Column(Name:="chkn_snkk_str_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Chkn_snkk_str_date As Date
        <Column(Name:="chkn_snkk_end_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Chkn_snkk_end_date As Date
        ''' <summary>
        ''' Start of a long run of Decimal? amounts, each Nothing when NULL.
        ''' </summary>
        <Column(Name:="kzhyj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzhyj_kngk As Decimal?
        <Column(Name:="shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shohz_kngk As Decimal?
        <Column(Name:="ksdr_kaish_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kaish_shohz_kngk As Decimal?
        <Column(Name:="koj_tish_sirz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Koj_tish_sirz_kngk As Decimal?
        <Column(Name:="knpt_tik_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knpt_tik_kngk As Decimal?
        <Column(Name:="ksdr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kngk As Decimal?
        <Column(Name:="kojz_shk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojz_shk_kngk As Decimal?
        <Column(Name:="kojfsk_knpz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojfsk_knpz_kngk As Decimal?
        ''' <summary>
        ''' Sshkz_kngk is a non-nullable Integer while the amounts around it are Decimal?, so it is
        ''' 0, never Nothing.
        ''' </summary>
        <Column(Name:="sshkz_kngk", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sshkz_kngk As Integer
        <Column(Name:="chkn_nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfz_kngk As Decimal?
        <Column(Name:="nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nfz_kngk As Decimal?
        <Column(Name:="chkn_nfknpz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfknpz_kngk As Decimal?
        <Column(Name:="k_kktiz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property K_kktiz_kngk As Decimal?
        <Column(Name:="sshk_nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sshk_nfz_kngk As Decimal?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="kzkkn_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzkkn_kzurag_kngk As Decimal?
        <Column(Name:="kjkkn_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjkkn_kzurag_kngk As Decimal?
        <Column(Name:="chhokoj_fskknpz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chhokoj_fskknpz_kngk As Decimal?
        <Column(Name:="chho_sshkz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_sshkz_kngk As Decimal?
        <Column(Name:="chho_knp_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_knp_kngk As Decimal?
        <Column(Name:="chho_noz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_noz_kngk As Decimal?
        <Column(Name:="chho_chknnf_jotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_chknnf_jotwr_kngk As Decimal?
        <Column(Name:="chho_nfjotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_nfjotwr_kngk As Decimal?
        <Column(Name:="chho_chknnf_knpjotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_chknnf_knpjotwr_kngk As Decimal?
        <Column(Name:="chho_k_kkti_jotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_k_kkti_jotwr_kngk As Decimal?
        <Column(Name:="chho_sshknof_jotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_sshknof_jotwr_kngk As Decimal?
        <Column(Name:="chhoz_chhoshohz_gki_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chhoz_chhoshohz_gki_kngk As Decimal?
        ''' <summary>
        ''' Five non-nullable Integer kbn columns, 0 on a new object; the same five appear in
        ''' T304_knisrhum, T305_ipnsnk and T312_ipnkztrhkngksyk.
        ''' </summary>
        <Column(Name:="gep_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gep_kjn_kbn As Integer
        <Column(Name:="nbh_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nbh_kjn_kbn As Integer
        <Column(Name:="koj_snkkjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Koj_snkkjn_kbn As Integer
        <Column(Name:="gnknshg_kaik_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gnknshg_kaik_kbn As Integer
        <Column(Name:="snkjkksk_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Snkjkksk_kbn As Integer
        ''' <summary>
        ''' Six d1 to d6 pairs of a Decimal? amount and a non-nullable Integer count.
        ''' </summary>
        <Column(Name:="d1kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D1kzurag_kngk As Decimal?
        <Column(Name:="d1urag_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D1urag_wrai_su As Integer
        <Column(Name:="d2kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D2kzurag_kngk As Decimal?
        <Column(Name:="d2urag_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D2urag_wrai_su As Integer
        <Column(Name:="d3kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D3kzurag_kngk As Decimal?
        <Column(Name:="d3urag_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D3urag_wrai_su As Integer
        <Column(Name:="d4kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D4kzurag_kngk As Decimal?
        <Column(Name:="d4urag_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D4urag_wrai_su As Integer
        <Column(Name:="d5kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D5kzurag_kngk As Decimal?
        <Column(Name:="d5urag_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D5urag_wrai_su As Integer
        <Column(Name:="d6kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D6kzurag_kngk As Decimal?
        <Column(Name:="d6urag_wrai_su", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D6urag_wrai_su As Integer
        ''' <summary>
        ''' Non-nullable Integer, 0 on a new object.
        ''' </summary>
        <Column(Name:="tkrksn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tkrksn_kbn As Integer
        ''' <summary>
        ''' Long Name values are passed to SQL as written; the property spelling matches.
        ''' </summary>
        <Column(Name:="uchiwake_kazeihyojun_gaku_6p3pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_kazeihyojun_gaku_6p3pc As Decimal?
        <Column(Name:="uchwk_kzhyj_4pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_kzhyj_4pc_kngk As Decimal?
        <Column(Name:="uchwk_kzhyj_3pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_kzhyj_3pc_kngk As Decimal?
        <Column(Name:="uchiwake_shohi_zei_gaku_6p3pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_shohi_zei_gaku_6p3pc As Decimal?
        <Column(Name:="uchwk_shohz_4pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_shohz_4pc_kngk As Decimal?
        <Column(Name:="uchwk_shohz_3pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_shohz_3pc_kngk As Decimal?
        <Column(Name:="uchiwake_chiho_kazeihyojun_zei_gaku_4pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_chiho_kazeihyojun_zei_gaku_4pc As Decimal?
        <Column(Name:="uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc As Decimal?
        ''' <summary>
        ''' Eight knyu_kkn_* columns that recur with the same names in T304_knisrhum, T305_ipnsnk,
        ''' T307_ipnsrms and T312_ipnkztrhkngksyk; two of them are non-nullable Integer.
        ''' </summary>
        <Column(Name:="knyu_kkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_mei As String
        <Column(Name:="knyu_kkn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_kbn As Integer
        <Column(Name:="knyu_kkn_stn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_stn_mei As String
        <Column(Name:="knyu_kkn_hstn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_hstn_kbn As Integer
        <Column(Name:="knyu_kkn_ykn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ykn_mei As String
        <Column(Name:="knyu_kkn_koza_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_koza_no As String
        <Column(Name:="knyu_kkn_ybnkyk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ybnkyk_mei As String
        <Column(Name:="knyu_kkn_ychkn_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ychkn_no As String
        ''' <summary>
        ''' Last column, a nullable String.
        ''' </summary>
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T303_knifhy5</summary>
    <Table(Name:="T303_knifhy5")>
    Partial Public Class T303_knifhy5

        ''' <summary>
        ''' Only the surrogate key is mapped; the class carries no other data.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T304_knisrhum</summary>
    <Table(Name:="T304_knisrhum")>
    Partial Public Class T304_knisrhum

        ''' <summary>
        ''' Key is Kaik_nen_date and Jgynusi_mei; Jgynusi_mei is declared near the end.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        ''' <summary>
        ''' Non-nullable Date pair, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="kzkkn_str_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_str_date As Date
        <Column(Name:="kzkkn_end_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_end_date As Date
        <Column(Name:="znnen_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Znnen_kzurag_kngk As Decimal?
        <Column(Name:="kjkkn_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjkkn_kzurag_kngk As Decimal?
        <Column(Name:="chkn_nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfz_kngk As Decimal?
        <Column(Name:="chkn_nfjotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfjotwr_kngk As Decimal?
        <Column(Name:="shnse_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shnse_date As Date
        <Column(Name:="knyu_kkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_mei As String
        <Column(Name:="knyu_kkn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_kbn As Integer
        <Column(Name:="knyu_kkn_stn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_stn_mei As String
        <Column(Name:="knyu_kkn_hstn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_hstn_kbn As Integer
        <Column(Name:="knyu_kkn_ykn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ykn_mei As String
        <Column(Name:="knyu_kkn_koza_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_koza_no As String
        <Column(Name:="knyu_kkn_ybnkyk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ybnkyk_mei As String
        <Column(Name:="knyu_kkn_ychkn_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ychkn_no As String
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        ''' <summary>
        ''' Second key member, declared after the audit columns.
        ''' </summary>
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        ''' <summary>
        ''' The same five non-nullable kbn columns as in T302_knisnk.
        ''' </summary>
        <Column(Name:="gep_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gep_kjn_kbn As Integer
        <Column(Name:="nbh_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nbh_kjn_kbn As Integer
        <Column(Name:="koj_snkkjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Koj_snkkjn_kbn As Integer
        <Column(Name:="gnknshg_kaik_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gnknshg_kaik_kbn As Integer
        <Column(Name:="snkjkksk_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Snkjkksk_kbn As Integer
        <Column(Name:="zmshcho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zmshcho_mei As String
        <Column(Name:="nozch_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_mei As String
        <Column(Name:="nozch_tel_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_tel_no As String
        <Column(Name:="meish_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_kana As String
        <Column(Name:="meish_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_mei As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String
        ''' <summary>
        ''' Last column, a nullable String.
        ''' </summary>
        <Column(Name:="kri_tnto_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kri_tnto_mei As String

    End Class

    ''' <summary>T305_ipnsnk</summary>
    <Table(Name:="T305_ipnsnk")>
    Partial Public Class T305_ipnsnk

        ''' <summary>
        ''' The key columns Kaik_nen_date and Jgynusi_mei follow this Boolean.
        ''' </summary>
        <Column(Name:="krksg_shkai_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Krksg_shkai_flg As Boolean
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        <Column(Name:="shnse_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shnse_date As Date
        <Column(Name:="zmshcho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zmshcho_mei As String
        <Column(Name:="nozch_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_mei As String
        <Column(Name:="nozch_tel_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_tel_no As String
        <Column(Name:="meish_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_kana As String
        <Column(Name:="meish_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_mei As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String
        ''' <summary>
        ''' Kzkkn_ji_date and Kzkkn_itr_date are Integer, while the Chkn_snkk pair below is Date;
        ''' comparing across the two pairs needs a conversion.
        ''' </summary>
        <Column(Name:="kzkkn_ji_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_ji_date As Integer
        <Column(Name:="kzkkn_itr_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_itr_date As Integer
        ''' <summary>
        ''' Non-nullable Date pair, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="chkn_snkk_ji_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Chkn_snkk_ji_date As Date
        <Column(Name:="chkn_snkk_itr_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Chkn_snkk_itr_date As Date
        <Column(Name:="kzhyj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzhyj_kngk As Decimal?
        <Column(Name:="shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shohz_kngk As Decimal?
        <Column(Name:="kojkdi_chosz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojkdi_chosz_kngk As Decimal?
        <Column(Name:="koj_tish_sirz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Koj_tish_sirz_kngk As Decimal?
        <Column(Name:="knpt_tik_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knpt_tik_kngk As Decimal?
        <Column(Name:="ksdr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kngk As Decimal?
        <Column(Name:="kojz_shk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojz_shk_kngk As Decimal?
        <Column(Name:="kojfsk_knpz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojfsk_knpz_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Integer among Decimal? amounts, as in T302_knisnk.
        ''' </summary>
        <Column(Name:="sshkz_kngk", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sshkz_kngk As Integer
        <Column(Name:="chkn_nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfz_kngk As Decimal?
        <Column(Name:="nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nfz_kngk As Decimal?
        <Column(Name:="chkn_nfknpz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfknpz_kngk As Decimal?
        <Column(Name:="k_kktiz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property K_kktiz_kngk As Decimal?
        <Column(Name:="sshk_nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sshk_nfz_kngk As Decimal?
        <Column(Name:="kzssn_jottaik_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_jottaik_kngk As Decimal?
        <Column(Name:="ssn_jottaik_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ssn_jottaik_kngk As Decimal?
        <Column(Name:="chhokoj_fskknpz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chhokoj_fskknpz_kngk As Decimal?
        <Column(Name:="chho_sshkz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_sshkz_kngk As Decimal?
        <Column(Name:="chho_knp_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_knp_kngk As Decimal?
        <Column(Name:="chho_noz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_noz_kngk As Decimal?
        <Column(Name:="chho_chknnf_jotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_chknnf_jotwr_kngk As Decimal?
        <Column(Name:="chho_nfjotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_nfjotwr_kngk As Decimal?
        <Column(Name:="chho_chknnf_knpjotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_chknnf_knpjotwr_kngk As Decimal?
        <Column(Name:="chho_k_kkti_jotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_k_kkti_jotwr_kngk As Decimal?
        <Column(Name:="chho_sshknof_jotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chho_sshknof_jotwr_kngk As Decimal?
        <Column(Name:="chhoz_chhoshohz_gki_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chhoz_chhoshohz_gki_kngk As Decimal?
        <Column(Name:="gep_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gep_kjn_kbn As Integer
        <Column(Name:="nbh_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nbh_kjn_kbn As Integer
        <Column(Name:="koj_snkkjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Koj_snkkjn_kbn As Integer
        <Column(Name:="gnknshg_kaik_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gnknshg_kaik_kbn As Integer
        <Column(Name:="snkjkksk_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Snkjkksk_kbn As Integer
        ''' <summary>
        ''' Three non-nullable Boolean flags, False on a new object.
        ''' </summary>
        <Column(Name:="kojz_ksn_kobztio_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kojz_ksn_kobztio_flg As Boolean
        <Column(Name:="kojz_ksn_ikazhre_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kojz_ksn_ikazhre_flg As Boolean
        <Column(Name:="kojz_ksn_zngkkoj_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kojz_ksn_zngkkoj_flg As Boolean
        <Column(Name:="uchiwake_kazeihyojun_gaku_6p3pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_kazeihyojun_gaku_6p3pc As Decimal?
        <Column(Name:="uchwk_kzhyj_4pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_kzhyj_4pc_kngk As Decimal?
        <Column(Name:="uchwk_kzhyj_3pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_kzhyj_3pc_kngk As Decimal?
        ''' <summary>
        ''' A String rate name paired with a Decimal? amount; T302_knisnk has no such pair.
        ''' </summary>
        <Column(Name:="uchwk_kzhyj_nnizrt_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_kzhyj_nnizrt_mei As String
        <Column(Name:="uchwk_kzhyj_nni_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_kzhyj_nni_kngk As Decimal?
        <Column(Name:="uchiwake_shohi_zei_gaku_6p3pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_shohi_zei_gaku_6p3pc As Decimal?
        <Column(Name:="uchwk_shohz_4pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_shohz_4pc_kngk As Decimal?
        <Column(Name:="uchwk_shohz_3pc_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_shohz_3pc_kngk As Decimal?
        <Column(Name:="uchwk_shohz_nnizrt_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_shohz_nnizrt_mei As String
        <Column(Name:="uchwk_shohz_nni_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchwk_shohz_nni_kngk As Decimal?
        <Column(Name:="uchiwake_chiho_kazeihyojun_zei_gaku_4pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_chiho_kazeihyojun_zei_gaku_4pc As Decimal?
        <Column(Name:="uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc As Decimal?
        <Column(Name:="uchiwake_chiho_kazeihyojun_nini_zeiritsu_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_chiho_kazeihyojun_nini_zeiritsu_mei As String
        <Column(Name:="uchiwake_chiho_kazeihyojun_zei_gaku_nini_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchiwake_chiho_kazeihyojun_zei_gaku_nini_gaku As Decimal?
        ''' <summary>
        ''' Decimal?, Nothing when NULL.
        ''' </summary>
        <Column(Name:="kjkkn_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjkkn_kzurag_kngk As Decimal?
        <Column(Name:="knyu_kkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_mei As String
        <Column(Name:="knyu_kkn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_kbn As Integer
        <Column(Name:="knyu_kkn_stn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_stn_mei As String
        <Column(Name:="knyu_kkn_hstn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_hstn_kbn As Integer
        <Column(Name:="knyu_kkn_ykn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ykn_mei As String
        <Column(Name:="knyu_kkn_koza_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_koza_no As String
        <Column(Name:="knyu_kkn_ybnkyk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ybnkyk_mei As String
        <Column(Name:="knyu_kkn_ychkn_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ychkn_no As String
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T306_ipnfhy2</summary>
    <Table(Name:="T306_ipnfhy2")>
    Partial Public Class T306_ipnfhy2

        ''' <summary>
        ''' Only the surrogate key is mapped.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T307_ipnsrms</summary>
    <Table(Name:="T307_ipnsrms")>
    Partial Public Class T307_ipnsrms

        ''' <summary>
        ''' Single key member Kaik_nen_date, so one row per value, unlike T302_knisnk and
        ''' T305_ipnsnk, which also key on Jgynusi_mei.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        <Column(Name:="jush_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jush_mei As String
        <Column(Name:="mesh_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Mesh_mei As String
        <Column(Name:="kri_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kri_kbn As Integer
        ''' <summary>
        ''' A grid of Decimal? amounts for the jgy, fdsn and nni prefixes, three per group; each is
        ''' Nothing when NULL.
        ''' </summary>
        <Column(Name:="jgy_shir_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_shir_ksnshtk_kngk As Decimal?
        <Column(Name:="jgy_shir_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_shir_kzgai_sir_kngk As Decimal?
        <Column(Name:="jgy_shir_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_shir_kz_sir_kngk As Decimal?
        <Column(Name:="jgy_keh_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_keh_ksnshtk_kngk As Decimal?
        <Column(Name:="jgy_keh_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_keh_kzgai_sir_kngk As Decimal?
        <Column(Name:="jgy_keh_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_keh_kz_sir_kngk As Decimal?
        <Column(Name:="jgy_ktssn_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_ktssn_ksnshtk_kngk As Decimal?
        <Column(Name:="jgy_ktssn_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_ktssn_kzgai_sir_kngk As Decimal?
        <Column(Name:="jgy_ktssn_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_ktssn_kz_sir_kngk As Decimal?
        <Column(Name:="jgy_shk_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_shk_ksnshtk_kngk As Decimal?
        <Column(Name:="jgy_shk_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_shk_kzgai_sir_kngk As Decimal?
        <Column(Name:="jgy_shk_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jgy_shk_kz_sir_kngk As Decimal?
        <Column(Name:="fdsn_keh_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_keh_ksnshtk_kngk As Decimal?
        <Column(Name:="fdsn_keh_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_keh_kzgai_sir_kngk As Decimal?
        <Column(Name:="fdsn_keh_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_keh_kz_sir_kngk As Decimal?
        <Column(Name:="fdsn_ktssn_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_ktssn_ksnshtk_kngk As Decimal?
        <Column(Name:="fdsn_ktssn_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_ktssn_kzgai_sir_kngk As Decimal?
        <Column(Name:="fdsn_ktssn_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_ktssn_kz_sir_kngk As Decimal?
        <Column(Name:="fdsn_shk_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_shk_ksnshtk_kngk As Decimal?
        <Column(Name:="fdsn_shk_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_shk_kzgai_sir_kngk As Decimal?
        <Column(Name:="fdsn_shk_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Fdsn_shk_kz_sir_kngk As Decimal?
        ''' <summary>
        ''' String name column among the nni amounts.
        ''' </summary>
        <Column(Name:="nni_jgy_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_jgy_mei As String
        <Column(Name:="nni_shir_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_shir_ksnshtk_kngk As Decimal?
        <Column(Name:="nni_shir_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_shir_kzgai_sir_kngk As Decimal?
        <Column(Name:="nni_shir_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_shir_kz_sir_kngk As Decimal?
        <Column(Name:="nni_keh_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_keh_ksnshtk_kngk As Decimal?
        <Column(Name:="nni_keh_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_keh_kzgai_sir_kngk As Decimal?
        <Column(Name:="nni_keh_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_keh_kz_sir_kngk As Decimal?
        <Column(Name:="nni_ktssn_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_ktssn_ksnshtk_kngk As Decimal?
        <Column(Name:="nni_ktssn_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_ktssn_kzgai_sir_kngk As Decimal?
        <Column(Name:="nni_ktssn_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_ktssn_kz_sir_kngk As Decimal?
        <Column(Name:="nni_shk_ksnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_shk_ksnshtk_kngk As Decimal?
        <Column(Name:="nni_shk_kzgai_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_shk_kzgai_sir_kngk As Decimal?
        <Column(Name:="nni_shk_kz_sir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nni_shk_kz_sir_kngk As Decimal?
        <Column(Name:="kzsir_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_gk_kngk As Decimal?
        <Column(Name:="sjrkojz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sjrkojz_kngk As Decimal?
        ''' <summary>
        ''' Three non-nullable Boolean flags, False on a new object.
        ''' </summary>
        <Column(Name:="knpsnkk_ktssnk_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knpsnkk_ktssnk_flg As Boolean
        <Column(Name:="knpsnkk_sirkeh_zok_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knpsnkk_sirkeh_zok_flg As Boolean
        <Column(Name:="knpsnkk_othe_flg", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knpsnkk_othe_flg As Boolean
        <Column(Name:="knpsnkk_othe_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knpsnkk_othe_mei As String
        ''' <summary>
        ''' Non-nullable Integer, 0 on a new object.
        ''' </summary>
        <Column(Name:="kzs_kri_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzs_kri_kbn As Integer
        ''' <summary>
        ''' Five kzs_d1 to kzs_d5 groups; each has a non-nullable Date, so every group's date must
        ''' be assigned before insert even when the group is unused.
        ''' </summary>
        <Column(Name:="kzs_d1_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d1_ssn_shri_mei As String
        <Column(Name:="kzs_d1_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzs_d1_ssn_jyt_date As Date
        <Column(Name:="kzs_d1_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d1_ssn_trhk_kngk As Decimal?
        <Column(Name:="kzs_d1_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d1_ssn_mei As String
        <Column(Name:="kzs_d1_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d1_ssn_shzi_mei As String
        <Column(Name:="kzs_d2_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d2_ssn_shri_mei As String
        <Column(Name:="kzs_d2_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzs_d2_ssn_jyt_date As Date
        <Column(Name:="kzs_d2_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d2_ssn_trhk_kngk As Decimal?
        <Column(Name:="kzs_d2_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d2_ssn_mei As String
        <Column(Name:="kzs_d2_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d2_ssn_shzi_mei As String
        <Column(Name:="kzs_d3_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d3_ssn_shri_mei As String
        <Column(Name:="kzs_d3_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzs_d3_ssn_jyt_date As Date
        <Column(Name:="kzs_d3_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d3_ssn_trhk_kngk As Decimal?
        <Column(Name:="kzs_d3_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d3_ssn_mei As String
        <Column(Name:="kzs_d3_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d3_ssn_shzi_mei As String
        <Column(Name:="kzs_d4_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d4_ssn_shri_mei As String
        <Column(Name:="kzs_d4_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzs_d4_ssn_jyt_date As Date
        <Column(Name:="kzs_d4_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d4_ssn_trhk_kngk As Decimal?
        <Column(Name:="kzs_d4_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d4_ssn_mei As String
        <Column(Name:="kzs_d4_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d4_ssn_shzi_mei As String
        <Column(Name:="kzs_d5_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d5_ssn_shri_mei As String
        <Column(Name:="kzs_d5_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzs_d5_ssn_jyt_date As Date
        <Column(Name:="kzs_d5_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d5_ssn_trhk_kngk As Decimal?
        <Column(Name:="kzs_d5_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d5_ssn_mei As String
        <Column(Name:="kzs_d5_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzs_d5_ssn_shzi_mei As String
        ''' <summary>
        ''' The ysm groups list the same five fields in another declaration order; order does not
        ''' affect the mapping.
        ''' </summary>
        <Column(Name:="ysm_d1_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d1_ssn_mei As String
        <Column(Name:="ysm_d1_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d1_ssn_shzi_mei As String
        <Column(Name:="ysm_d1_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d1_ssn_trhk_kngk As Decimal?
        <Column(Name:="ysm_d1_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d1_ssn_shri_mei As String
        <Column(Name:="ysm_d1_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ysm_d1_ssn_jyt_date As Date
        <Column(Name:="ysm_d2_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d2_ssn_mei As String
        <Column(Name:="ysm_d2_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d2_ssn_shzi_mei As String
        <Column(Name:="ysm_d2_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d2_ssn_trhk_kngk As Decimal?
        <Column(Name:="ysm_d2_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d2_ssn_shri_mei As String
        <Column(Name:="ysm_d2_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ysm_d2_ssn_jyt_date As Date
        <Column(Name:="ysm_d3_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d3_ssn_mei As String
        <Column(Name:="ysm_d3_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d3_ssn_shzi_mei As String
        <Column(Name:="ysm_d3_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d3_ssn_trhk_kngk As Decimal?
        <Column(Name:="ysm_d3_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d3_ssn_shri_mei As String
        <Column(Name:="ysm_d3_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ysm_d3_ssn_jyt_date As Date
        <Column(Name:="ysm_d4_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d4_ssn_mei As String
        <Column(Name:="ysm_d4_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d4_ssn_shzi_mei As String
        <Column(Name:="ysm_d4_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d4_ssn_trhk_kngk As Decimal?
        <Column(Name:="ysm_d4_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d4_ssn_shri_mei As String
        <Column(Name:="ysm_d4_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ysm_d4_ssn_jyt_date As Date
        <Column(Name:="ysm_d5_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d5_ssn_mei As String
        <Column(Name:="ysm_d5_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d5_ssn_shzi_mei As String
        <Column(Name:="ysm_d5_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d5_ssn_trhk_kngk As Decimal?
        <Column(Name:="ysm_d5_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ysm_d5_ssn_shri_mei As String
        <Column(Name:="ysm_d5_ssn_jyt_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ysm_d5_ssn_jyt_date As Date
        <Column(Name:="knyu_kkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_mei As String
        <Column(Name:="knyu_kkn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_kbn As Integer
        <Column(Name:="knyu_kkn_stn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_stn_mei As String
        <Column(Name:="knyu_kkn_hstn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_hstn_kbn As Integer
        <Column(Name:="knyu_kkn_ykn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ykn_mei As String
        <Column(Name:="knyu_kkn_koza_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_koza_no As String
        <Column(Name:="knyu_kkn_ybnkyk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ybnkyk_mei As String
        <Column(Name:="knyu_kkn_ychkn_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ychkn_no As String
        ''' <summary>
        ''' String pair before the tngz groups.
        ''' </summary>
        <Column(Name:="tkngys_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tkngys_mei As String
        <Column(Name:="tkngys_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tkngys_shzi_mei As String
        ''' <summary>
        ''' Non-nullable Integer, 0 on a new object.
        ''' </summary>
        <Column(Name:="tngz_kri_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tngz_kri_kbn As Integer
        <Column(Name:="tngz_d1_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d1_ssn_shri_mei As String
        ''' <summary>
        ''' Like the kzs groups, each tngz group carries a non-nullable Date that is 0001-01-01
        ''' until assigned.
        ''' </summary>
        <Column(Name:="tngz_d1_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tngz_d1_ssn_shtk_date As Date
        <Column(Name:="tngz_d1_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d1_ssn_trhk_kngk As Decimal?
        <Column(Name:="tngz_d1_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d1_ssn_mei As String
        <Column(Name:="tngz_d1_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d1_ssn_shzi_mei As String
        <Column(Name:="tngz_d2_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d2_ssn_shri_mei As String
        <Column(Name:="tngz_d2_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tngz_d2_ssn_shtk_date As Date
        <Column(Name:="tngz_d2_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d2_ssn_trhk_kngk As Decimal?
        <Column(Name:="tngz_d2_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d2_ssn_mei As String
        <Column(Name:="tngz_d2_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d2_ssn_shzi_mei As String
        <Column(Name:="tngz_d3_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d3_ssn_shri_mei As String
        <Column(Name:="tngz_d3_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tngz_d3_ssn_shtk_date As Date
        <Column(Name:="tngz_d3_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d3_ssn_trhk_kngk As Decimal?
        <Column(Name:="tngz_d3_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d3_ssn_mei As String
        <Column(Name:="tngz_d3_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d3_ssn_shzi_mei As String
        <Column(Name:="tngz_d4_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d4_ssn_shri_mei As String
        <Column(Name:="tngz_d4_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tngz_d4_ssn_shtk_date As Date
        <Column(Name:="tngz_d4_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d4_ssn_trhk_kngk As Decimal?
        <Column(Name:="tngz_d4_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d4_ssn_mei As String
        <Column(Name:="tngz_d4_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d4_ssn_shzi_mei As String
        <Column(Name:="tngz_d5_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d5_ssn_shri_mei As String
        <Column(Name:="tngz_d5_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tngz_d5_ssn_shtk_date As Date
        <Column(Name:="tngz_d5_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d5_ssn_trhk_kngk As Decimal?
        <Column(Name:="tngz_d5_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d5_ssn_mei As String
        <Column(Name:="tngz_d5_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tngz_d5_ssn_shzi_mei As String
        ''' <summary>
        ''' Non-nullable Integer heading the d1 to d5 groups.
        ''' </summary>
        <Column(Name:="ktsn_kri_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Ktsn_kri_kbn As Integer
        <Column(Name:="d1_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D1_ssn_shri_mei As String
        <Column(Name:="d1_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D1_ssn_shtk_date As Date
        <Column(Name:="d1_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D1_ssn_trhk_kngk As Decimal?
        <Column(Name:="d1_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D1_ssn_mei As String
        <Column(Name:="d1_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D1_ssn_shzi_mei As String
        <Column(Name:="d2_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D2_ssn_shri_mei As String
        <Column(Name:="d2_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D2_ssn_shtk_date As Date
        <Column(Name:="d2_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D2_ssn_trhk_kngk As Decimal?
        <Column(Name:="d2_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D2_ssn_mei As String
        <Column(Name:="d2_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D2_ssn_shzi_mei As String
        <Column(Name:="d3_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D3_ssn_shri_mei As String
        <Column(Name:="d3_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D3_ssn_shtk_date As Date
        <Column(Name:="d3_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D3_ssn_trhk_kngk As Decimal?
        <Column(Name:="d3_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D3_ssn_mei As String
        <Column(Name:="d3_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D3_ssn_shzi_mei As String
        <Column(Name:="d4_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D4_ssn_shri_mei As String
        <Column(Name:="d4_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D4_ssn_shtk_date As Date
        <Column(Name:="d4_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D4_ssn_trhk_kngk As Decimal?
        <Column(Name:="d4_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D4_ssn_mei As String
        <Column(Name:="d4_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D4_ssn_shzi_mei As String
        <Column(Name:="d5_ssn_shri_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D5_ssn_shri_mei As String
        <Column(Name:="d5_ssn_shtk_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property D5_ssn_shtk_date As Date
        <Column(Name:="d5_ssn_trhk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property D5_ssn_trhk_kngk As Decimal?
        <Column(Name:="d5_ssn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D5_ssn_mei As String
        <Column(Name:="d5_ssn_shzi_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property D5_ssn_shzi_mei As String
        ''' <summary>
        ''' Integer despite the _date suffix.
        ''' </summary>
        <Column(Name:="tksh_jjo_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Tksh_jjo_date As Integer
        <Column(Name:="tksh_jjo_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tksh_jjo_mei As String
        ''' <summary>
        ''' Integer pair, as in T305_ipnsnk.
        ''' </summary>
        <Column(Name:="kzkkn_ji_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_ji_date As Integer
        <Column(Name:="kzkkn_itr_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_itr_date As Integer
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T308_ipnkshhead</summary>
    <Table(Name:="T308_ipnkshhead")>
    Partial Public Class T308_ipnkshhead

        ''' <summary>
        ''' Only the surrogate key is mapped.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T309_ipndatacheck</summary>
    <Table(Name:="T309_ipndatacheck")>
    Partial Public Class T309_ipndatacheck

        ''' <summary>
        ''' Only the surrogate key is mapped.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T310_ipnjytkih</summary>
    <Table(Name:="T310_ipnjytkih")>
    Partial Public Class T310_ipnjytkih

        ''' <summary>
        ''' Two-member key, Kaik_nen_date and Zeiritsu_kubun. Zeiritsu_kubun is Integer here but
        ''' Byte in T014_zeikubun_seigyo, so relating the two needs a conversion.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Integer
        ''' <summary>
        ''' Six Decimal? amounts syk_kmk1 to syk_kmk6, each Nothing when NULL.
        ''' </summary>
        <Column(Name:="syk_kmk1_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk1_kngk As Decimal?
        <Column(Name:="syk_kmk2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk2_kngk As Decimal?
        <Column(Name:="syk_kmk3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk3_kngk As Decimal?
        <Column(Name:="syk_kmk4_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk4_kngk As Decimal?
        <Column(Name:="syk_kmk5_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk5_kngk As Decimal?
        <Column(Name:="syk_kmk6_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk6_kngk As Decimal?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T311_ipnjytgki</summary>
    <Table(Name:="T311_ipnjytgki")>
    Partial Public Class T311_ipnjytgki

        ''' <summary>
        ''' Same six amounts as T310_ipnjytkih, but keyed by Kaik_nen_date alone, so one row per
        ''' value; the T311 bean classes carry these objects.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        <Column(Name:="syk_kmk1_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk1_kngk As Decimal?
        <Column(Name:="syk_kmk2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk2_kngk As Decimal?
        <Column(Name:="syk_kmk3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk3_kngk As Decimal?
        <Column(Name:="syk_kmk4_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk4_kngk As Decimal?
        <Column(Name:="syk_kmk5_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk5_kngk As Decimal?
        <Column(Name:="syk_kmk6_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Syk_kmk6_kngk As Decimal?
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T312_ipnkztrhkngksyk</summary>
    <Table(Name:="T312_ipnkztrhkngksyk")>
    Partial Public Class T312_ipnkztrhkngksyk

        ''' <summary>
        ''' The key members Kaik_nen_date and Jgynusi_mei are declared after the first three
        ''' columns.
        ''' </summary>
        <Column(Name:="kzssn_kz_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_kz_urag_kngk As Decimal?
        <Column(Name:="kzssn_menz_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_menz_urag_kngk As Decimal?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        ''' <summary>
        ''' Integer key member despite the _date suffix.
        ''' </summary>
        <Column(Name:="kaik_nen_date", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Kaik_nen_date As Integer
        <Column(Name:="jgynusi_mei", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jgynusi_mei As String
        ''' <summary>
        ''' Integer?, Nothing when NULL.
        ''' </summary>
        <Column(Name:="kzssn_kzuragwr_su", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_kzuragwr_su As Integer?
        ''' <summary>
        ''' The Name keeps its double underscore; LINQ to SQL sends it exactly as written.
        ''' </summary>
        <Column(Name:="kzuragwr_95pcm__kshs_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzuragwr_95pcm__kshs_kbn As Integer
        ''' <summary>
        ''' Non-nullable Date pair, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="kzkkn_str_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_str_date As Date
        <Column(Name:="kzkkn_end_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kzkkn_end_date As Date
        <Column(Name:="kzssn_jgy_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_jgy_urag_kngk As Decimal?
        <Column(Name:="kzssn_fdsn_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_fdsn_urag_kngk As Decimal?
        <Column(Name:="kzssn_nogy_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_nogy_urag_kngk As Decimal?
        <Column(Name:="kzssn_jot_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_jot_urag_kngk As Decimal?
        <Column(Name:="kzssn_urag_k_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_urag_k_kngk As Decimal?
        <Column(Name:="kzssn_hkzyushz_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_hkzyushz_urag_kngk As Decimal?
        <Column(Name:="kzssn_urag_hnknkjg_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_urag_hnknkjg_gk_kngk As Decimal?
        <Column(Name:="kzssn_hkz_urag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzssn_hkz_urag_kngk As Decimal?
        <Column(Name:="kzsir_jgysir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_jgysir_kngk As Decimal?
        <Column(Name:="kzsir_fdsnsir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_fdsnsir_kngk As Decimal?
        <Column(Name:="kzsir_nogysir_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_nogysir_kngk As Decimal?
        <Column(Name:="kzsir_jotkeh_gymssnshtk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_jotkeh_gymssnshtk_kngk As Decimal?
        <Column(Name:="kzsir_sir_k_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_sir_k_kngk As Decimal?
        <Column(Name:="kzsir_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_shohz_kngk As Decimal?
        <Column(Name:="kzsir_kzkmz_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_kzkmz_shohz_kngk As Decimal?
        <Column(Name:="kzsir_jgytnos_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_jgytnos_shohz_kngk As Decimal?
        <Column(Name:="kzsir_fdsntnos_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_fdsntnos_shohz_kngk As Decimal?
        <Column(Name:="kzsir_nogytnos_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_nogytnos_shohz_kngk As Decimal?
        <Column(Name:="kzsir_tnos_shohz_k_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_tnos_shohz_k_kngk As Decimal?
        <Column(Name:="kzsir_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzsir_gk_kngk As Decimal?
        <Column(Name:="kzwr_kzurtio_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzwr_kzurtio_gk_kngk As Decimal?
        <Column(Name:="kzwr_kzurtio_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzwr_kzurtio_shohz_kngk As Decimal?
        <Column(Name:="kzwr_kyoztio_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzwr_kyoztio_gk_kngk As Decimal?
        <Column(Name:="kzwr_kyzotio_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kzwr_kyzotio_shohz_kngk As Decimal?
        ''' <summary>
        ''' Decimal? amounts, each separate and each Nothing when NULL.
        ''' </summary>
        <Column(Name:="chse_kzwr_hend_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chse_kzwr_hend_kngk As Decimal?
        <Column(Name:="chosei_kazeiwari_hendo_5pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chosei_kazeiwari_hendo_5pc As Decimal?
        <Column(Name:="chosei_kazeiwari_hendo_8pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chosei_kazeiwari_hendo_8pc As Decimal?
        <Column(Name:="chse_gymteny_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chse_gymteny_kngk As Decimal?
        <Column(Name:="chosei_gyomutenyo_5pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chosei_gyomutenyo_5pc As Decimal?
        <Column(Name:="chosei_gyomutenyo_8pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chosei_gyomutenyo_8pc As Decimal?
        <Column(Name:="ksdr_kaish_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kaish_gk_kngk As Decimal?
        <Column(Name:="ksdr_kaish_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kaish_shohz_kngk As Decimal?
        <Column(Name:="urag_hnkn_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Urag_hnkn_gk_kngk As Decimal?
        <Column(Name:="urag_hnkn_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Urag_hnkn_shohz_kngk As Decimal?
        <Column(Name:="ksdr_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_gk_kngk As Decimal?
        <Column(Name:="ksdr_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_shohz_kngk As Decimal?
        <Column(Name:="kjkkn_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kjkkn_kzurag_kngk As Decimal?
        <Column(Name:="znnen_kzurag_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Znnen_kzurag_kngk As Decimal?
        <Column(Name:="chkn_nfz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfz_kngk As Decimal?
        <Column(Name:="chkn_nfjotwr_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chkn_nfjotwr_kngk As Decimal?
        ''' <summary>
        ''' The same five non-nullable kbn columns as in T302_knisnk.
        ''' </summary>
        <Column(Name:="gep_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gep_kjn_kbn As Integer
        <Column(Name:="nbh_kjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Nbh_kjn_kbn As Integer
        <Column(Name:="koj_snkkjn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Koj_snkkjn_kbn As Integer
        <Column(Name:="gnknshg_kaik_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gnknshg_kaik_kbn As Integer
        <Column(Name:="snkjkksk_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Snkjkksk_kbn As Integer
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="shnse_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shnse_date As Date
        <Column(Name:="zmshcho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zmshcho_mei As String
        <Column(Name:="nozch_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Nozch_mei As String
        <Column(Name:="tel_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tel_no As String
        <Column(Name:="meish_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_kana As String
        <Column(Name:="meish_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Meish_mei As String
        <Column(Name:="shme_kana", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_kana As String
        <Column(Name:="shme_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shme_mei As String
        <Column(Name:="knyu_kkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_mei As String
        <Column(Name:="knyu_kkn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_kbn As Integer
        <Column(Name:="knyu_kkn_stn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_stn_mei As String
        <Column(Name:="knyu_kkn_hstn_kbn", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Knyu_kkn_hstn_kbn As Integer
        <Column(Name:="knyu_kkn_ykn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ykn_mei As String
        <Column(Name:="knyu_kkn_koza_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_koza_no As String
        <Column(Name:="knyu_kkn_ybnkyk_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ybnkyk_mei As String
        <Column(Name:="knyu_kkn_ychkn_no", UpdateCheck:=UpdateCheck.Never)>
        Public Property Knyu_kkn_ychkn_no As String
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String
        ''' <summary>
        ''' Last column, a nullable String.
        ''' </summary>
        <Column(Name:="kri_tnto_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kri_tnto_mei As String

    End Class

    ''' <summary>T325_ksn1ipn_bsc</summary>
    <Table(Name:="T325_ksn1ipn_bsc")>
    Partial Public Class T325_ksn1ipn_bsc

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T326_ksn1ipn_syn</summary>
    <Table(Name:="T326_ksn1ipn_syn")>
    Partial Public Class T326_ksn1ipn_syn

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T327_ksn1fdsn_bsc</summary>
    <Table(Name:="T327_ksn1fdsn_bsc")>
    Partial Public Class T327_ksn1fdsn_bsc

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T328_ksn1fdsn_syn</summary>
    <Table(Name:="T328_ksn1fdsn_syn")>
    Partial Public Class T328_ksn1fdsn_syn

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T329_ksn1ngy_bsc</summary>
    <Table(Name:="T329_ksn1ngy_bsc")>
    Partial Public Class T329_ksn1ngy_bsc

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T330_ksn1ngy_syn</summary>
    <Table(Name:="T330_ksn1ngy_syn")>
    Partial Public Class T330_ksn1ngy_syn

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T331_swk_info</summary>
    <Table(Name:="T331_swk_info")>
    Partial Public Class T331_swk_info

        ''' <summary>
        ''' Only the Integer surrogate key is mapped; the matching bean returns these objects in a
        ''' List.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T022_etax_basic_info</summary>
    <Table(Name:="T022_etax_basic_info")>
    Partial Public Class T022_etax_basic_info

        ''' <summary>
        ''' String key: one row per User_no value.
        ''' </summary>
        <Column(Name:="user_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property User_no As String
        <Column(Name:="shinkoku_kai_cd", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shinkoku_kai_cd As String
        <Column(Name:="etax_nozeisha_id", UpdateCheck:=UpdateCheck.Never)>
        Public Property Etax_nozeisha_id As String
        ''' <summary>
        ''' Non-nullable Date, 0001-01-01 until assigned.
        ''' </summary>
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Saishukoshin_date As Date
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T112_ksn4fdsn</summary>
    <Table(Name:="T112_ksn4fdsn")>
    Partial Public Class T112_ksn4fdsn

        ''' <summary>
        ''' Surrogate key and one Decimal? amount; T104_ksn4ipn has the same two columns.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="aoir_shnkok_koj_mae_shotk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Aoir_shnkok_koj_mae_shotk_kngk As Decimal?

    End Class

    ''' <summary>T104_ksn4ipn</summary>
    <Table(Name:="T104_ksn4ipn")>
    Partial Public Class T104_ksn4ipn

        ''' <summary>
        ''' Same two columns as T112_ksn4fdsn, in another table.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="aoir_shnkok_koj_mae_shotk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Aoir_shnkok_koj_mae_shotk_kngk As Decimal?

    End Class

    ''' <summary>T108_ksn4ngy</summary>
    <Table(Name:="T108_ksn4ngy")>
    Partial Public Class T108_ksn4ngy

        ''' <summary>
        ''' Same shape, but the amount column has a different Name, aoirsnk_sytk_kngk.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="aoirsnk_sytk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Aoirsnk_sytk_kngk As Decimal?

    End Class

    ''' <summary>T021_keigen_seigyo</summary>
    <Table(Name:="T021_keigen_seigyo")>
    Partial Public Class T021_keigen_seigyo

        ''' <summary>
        ''' Boolean key like T009_nyryklock: at most two distinct rows.
        ''' </summary>
        <Column(Name:="taxrate_switch_flg", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Taxrate_switch_flg As Boolean
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Saishukoshin_date As Date
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T115_gnkknr</summary>
    <Table(Name:="T115_gnkknr")>
    Partial Public Class T115_gnkknr

        ''' <summary>
        ''' Shares the T115 prefix with T115_gnkskjsn but maps a different table.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        ''' <summary>
        ''' Two non-nullable Integer sort columns, 0 on a new object.
        ''' </summary>
        <Column(Name:="gnk_hds_sort", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gnk_hds_sort As Integer
        <Column(Name:="gnk_ngy_sort", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Gnk_ngy_sort As Integer

    End Class

    ''' <summary>T201_snkb2</summary>
    <Table(Name:="T201_snkb2")>
    Partial Public Class T201_snkb2

        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        ''' <summary>
        ''' Non-nullable Integer columns alternate with Decimal? amounts; the Integer ones are 0 on
        ''' a new object.
        ''' </summary>
        <Column(Name:="shkihkn2_shri_mei", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shkihkn2_shri_mei As Integer
        <Column(Name:="shkihkn2_shhri_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkihkn2_shhri_kngk As Decimal?
        <Column(Name:="shkihkn3_shri_mei", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Shkihkn3_shri_mei As Integer
        <Column(Name:="shkihkn3_shhri_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkihkn3_shhri_kngk As Decimal?
        ''' <summary>
        ''' Nullable String, Nothing when NULL.
        ''' </summary>
        <Column(Name:="kysi2_kkkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi2_kkkn_mei As String
        <Column(Name:="kysi2_shhri_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi2_shhri_kngk As Decimal?
        <Column(Name:="kysi3_kkkn_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi3_kkkn_mei As String
        <Column(Name:="kysi3_shhri_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi3_shhri_kngk As Decimal?

    End Class

    ''' <summary>T203_sytkj1</summary>
    <Table(Name:="T203_sytkj1")>
    Partial Public Class T203_sytkj1

        ''' <summary>
        ''' Surrogate key followed by String and Decimal? pairs, all nullable.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="shkihkn_shuri2_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkihkn_shuri2_kbn As String
        <Column(Name:="shkihkn_shri2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkihkn_shri2_kngk As Decimal?
        <Column(Name:="shkihkn_shuri3_kbn", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkihkn_shuri3_kbn As String
        <Column(Name:="shkihkn_shri3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shkihkn_shri3_kngk As Decimal?
        <Column(Name:="kysi_shuri2_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi_shuri2_mei As String
        <Column(Name:="kysi_shri2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi_shri2_kngk As Decimal?
        <Column(Name:="kysi_shuri3_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi_shuri3_mei As String
        <Column(Name:="kysi_shri3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kysi_shri3_kngk As Decimal?

    End Class

    ''' <summary>T206_snkb42</summary>
    <Table(Name:="T206_snkb42")>
    Partial Public Class T206_snkb42

        ''' <summary>
        ''' Surrogate key plus many Decimal? amounts and String year columns.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        ''' <summary>
        ''' Property names use capital A1, B2 and so on while Name values are lowercase; LINQ to SQL
        ''' sends Name to the database, so only Name has to match the column.
        ''' </summary>
        <Column(Name:="hsijsnst_aosr_a1_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hsijsnst_aosr_A1_kngk As Decimal?
        <Column(Name:="krks_zts_snshts_tkti_a1_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_zts_snshts_tkti_A1_kngk As Decimal?
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_a2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_A2_kngk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_a2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_A2_kngk As Decimal?
        <Column(Name:="krks_blu_jnsn_2dan_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_jnsn_2dan_yy As String
        ''' <summary>
        ''' Non-nullable Integer outside the key, 0 on a new object.
        ''' </summary>
        <Column(Name:="kaik_nend", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Kaik_nend As Integer
        <Column(Name:="krks_wht_tktijnsn_2dan_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_tktijnsn_2dan_yy As String
        <Column(Name:="krks_blu_jnsn_3dan_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_jnsn_3dan_yy As String
        <Column(Name:="krks_wht_tktijnsn_3dan_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_tktijnsn_3dan_yy As String
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_a3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_A3_kngk As Decimal?
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_b3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_B3_kngk As Decimal?
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_c3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_C3_kngk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_a3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_A3_kngk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_b3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_B3_kngk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_c3_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C3_kngk As Decimal?
        <Column(Name:="hsijsnst_aosr_4nen_a_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hsijsnst_aosr_4nen_A_kngk As Decimal?
        <Column(Name:="krks_zts_snshts_tkti_4nen_a_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_zts_snshts_tkti_4nen_A_kngk As Decimal?
        <Column(Name:="h23blu_yokengaito_junsonshitsu_sanrin_igai_a_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property H23blu_yokengaito_junsonshitsu_sanrin_igai_A_kngk As Decimal?
        <Column(Name:="h23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_a_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property H23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_A_kngk As Decimal?
        ''' <summary>
        ''' String column, like the other *_yy columns here.
        ''' </summary>
        <Column(Name:="krks_4nen_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_4nen_yy As String
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_b2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_B2_kngk As Decimal?
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_c2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_C2_kngk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_b2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_B2_kngk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_c2_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C2_kngk As Decimal?
        <Column(Name:="krks_5nen_yy", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_5nen_yy As String

    End Class

    ''' <summary>T219_ksn_syn</summary>
    <Table(Name:="T219_ksn_syn")>
    Partial Public Class T219_ksn_syn

        ''' <summary>
        ''' Surrogate key and one Decimal? amount; T100_asnkst maps the same two columns in another
        ''' table.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="sth_sgk_koj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sth_sgk_koj_kngk As Decimal?

    End Class

    ''' <summary>T100_asnkst</summary>
    <Table(Name:="T100_asnkst")>
    Partial Public Class T100_asnkst

        ''' <summary>
        ''' Same two columns as T219_ksn_syn.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="sth_sgk_koj_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sth_sgk_koj_kngk As Decimal?

    End Class

    ''' <summary>T221_snk_krks</summary>
    <Table(Name:="T221_snk_krks")>
    Partial Public Class T221_snk_krks

        ''' <summary>
        ''' Surrogate key followed by eight Decimal? amounts with a _bk suffix.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="hsijsnst_aosr_c2_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hsijsnst_aosr_C2_kngk_bk As Decimal?
        <Column(Name:="krks_zts_snshts_tkti_c2_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_zts_snshts_tkti_C2_kngk_bk As Decimal?
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_c3_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_C3_kngk_bk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_c3_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C3_kngk_bk As Decimal?
        <Column(Name:="hsijsnst_aosr_c1_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Hsijsnst_aosr_C1_kngk_bk As Decimal?
        <Column(Name:="krks_zts_snshts_tkti_c1_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_zts_snshts_tkti_C1_kngk_bk As Decimal?
        <Column(Name:="krks_blu_sanrinigi_ykngitu_jnsnshts_c2_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_blu_sanrinigi_ykngitu_jnsnshts_C2_kngk_bk As Decimal?
        <Column(Name:="krks_wht_sanrinigi_ykngitu_tktijnsnshts_c2_kngk_bk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C2_kngk_bk As Decimal?

    End Class

    ''' <summary>T020_sdfver</summary>
    <Table(Name:="T020_sdfver")>
    Partial Public Class T020_sdfver

        ''' <summary>
        ''' String key Sdf_ver; one row per value.
        ''' </summary>
        <Column(Name:="sdf_ver", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Sdf_ver As String
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property Sishksn_date As Date
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T115_gnkskjsn</summary>
    <Table(Name:="T115_gnkskjsn")>
    Partial Public Class T115_gnkskjsn

        ''' <summary>
        ''' Key is Ksc_no together with K2_dispnbr, declared third.
        ''' </summary>
        <Column(Name:="ksc_no", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Ksc_no As Integer
        ''' <summary>
        ''' The property is spelled KSKNSHsns_umu while the column is ksknshsns_umu; Name decides
        ''' the SQL.
        ''' </summary>
        <Column(Name:="ksknshsns_umu", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property KSKNSHsns_umu As Integer
        ''' <summary>
        ''' Second key member of this class.
        ''' </summary>
        <Column(Name:="k2_dispnbr", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property K2_dispnbr As Integer?
        <Column(Name:="ksc_value", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksc_value As String

    End Class

    ''' <summary>T332_shohizei_kani_fuhyo4</summary>
    <Table(Name:="T332_shohizei_kani_fuhyo4")>
    Partial Public Class T332_shohizei_kani_fuhyo4

        ''' <summary>
        ''' Surrogate key; from this table on, saishukoshin_date is Date? rather than a non-nullable
        ''' Date.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        ''' <summary>
        ''' Date? period bounds, each Nothing when NULL.
        ''' </summary>
        <Column(Name:="kazeikikan_start", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_start As Date?
        <Column(Name:="kazeikikan_end", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_end As Date?
        <Column(Name:="shimei_meisho", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shimei_meisho As String
        <Column(Name:="gokei_sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gokei_sashihiki_zei_gaku As Decimal?
        <Column(Name:="chiho_kazeihyojun_gokei_sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chiho_kazeihyojun_gokei_sashihiki_zei_gaku As Decimal?
        <Column(Name:="gokei_sashihiki_jotowari_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gokei_sashihiki_jotowari_gaku As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T333_shohizei_kani_fuhyo4_zeiritsubetsu</summary>
    <Table(Name:="T333_shohizei_kani_fuhyo4_zeiritsubetsu")>
    Partial Public Class T333_shohizei_kani_fuhyo4_zeiritsubetsu

        ''' <summary>
        ''' Two-member key, surrogate_key and a Byte Zeiritsu_kubun, so one surrogate_key value can
        ''' carry up to 256 rows, one per Zeiritsu_kubun.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="kazeihyojun_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeihyojun_gaku As Decimal?
        <Column(Name:="shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shohi_zei_gaku As Decimal?
        <Column(Name:="kashidaore_kaishu_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kashidaore_kaishu_shohi_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_kojo_taisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_kojo_taisho_shiire_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_henkan_taika_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_henkan_taika_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_kashidaore_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_kashidaore_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_kojo_zei_gaku_shokei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_kojo_zei_gaku_shokei As Decimal?
        <Column(Name:="kojofusoku_kampu_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojofusoku_kampu_zei_gaku As Decimal?
        <Column(Name:="sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sashihiki_zei_gaku As Decimal?
        <Column(Name:="chiho_kazeihyojun_kojofusoku_kampu_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chiho_kazeihyojun_kojofusoku_kampu_zei_gaku As Decimal?
        <Column(Name:="chiho_kazeihyojun_sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chiho_kazeihyojun_sashihiki_zei_gaku As Decimal?
        <Column(Name:="jotowari_gaku_kampu_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jotowari_gaku_kampu_gaku As Decimal?
        <Column(Name:="jotowari_gaku_nouzei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jotowari_gaku_nouzei_gaku As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T334_shohizei_kani_fuhyo5_2</summary>
    <Table(Name:="T334_shohizei_kani_fuhyo5_2")>
    Partial Public Class T334_shohizei_kani_fuhyo5_2

        ''' <summary>
        ''' Surrogate key; the five *_wariai columns are Decimal? and may each be Nothing.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="kazeikikan_start_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_start_date As Date?
        <Column(Name:="kazeikikan_end_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_end_date As Date?
        <Column(Name:="shimei_meisho_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shimei_meisho_mei As String
        <Column(Name:="jigyo_kubun_kazeiuriage_1_wariai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_1_wariai As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_2_wariai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_2_wariai As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_3_wariai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_3_wariai As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_4_wariai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_4_wariai As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_5_wariai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_5_wariai As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T335_shohizei_kani_fuhyo5_2_zeiritsubetsu</summary>
    <Table(Name:="T335_shohizei_kani_fuhyo5_2_zeiritsubetsu")>
    Partial Public Class T335_shohizei_kani_fuhyo5_2_zeiritsubetsu

        ''' <summary>
        ''' Two-member key like T333_shohizei_kani_fuhyo4_zeiritsubetsu: surrogate_key plus a Byte
        ''' Zeiritsu_kubun.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="kazeihyojun_gaku_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeihyojun_gaku_shohi_zei_gaku As Decimal?
        <Column(Name:="kashidaore_kaishu_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kashidaore_kaishu_shohi_zei_gaku As Decimal?
        <Column(Name:="uriagetaika_henkan_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uriagetaika_henkan_shohi_zei_gaku As Decimal?
        <Column(Name:="kiso_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kiso_shohi_zei_gaku As Decimal?
        <Column(Name:="sengyo_kojo_taisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sengyo_kojo_taisho_shiire_zei_gaku As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_gokei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_gokei As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_1", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_1 As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_2", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_2 As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_3", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_3 As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_4", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_4 As Decimal?
        <Column(Name:="jigyo_kubun_kazeiuriage_5", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_kazeiuriage_5 As Decimal?
        <Column(Name:="jigyo_kubun_shohi_zei_gaku_gokei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_shohi_zei_gaku_gokei As Decimal?
        <Column(Name:="jigyo_kubun_shohi_zei_gaku_1", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_shohi_zei_gaku_1 As Decimal?
        <Column(Name:="jigyo_kubun_shohi_zei_gaku_2", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_shohi_zei_gaku_2 As Decimal?
        <Column(Name:="jigyo_kubun_shohi_zei_gaku_3", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_shohi_zei_gaku_3 As Decimal?
        <Column(Name:="jigyo_kubun_shohi_zei_gaku_4", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_shohi_zei_gaku_4 As Decimal?
        <Column(Name:="jigyo_kubun_shohi_zei_gaku_5", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_kubun_shohi_zei_gaku_5 As Decimal?
        <Column(Name:="gensokukeisan_kojo_taisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gensokukeisan_kojo_taisho_shiire_zei_gaku As Decimal?
        ''' <summary>
        ''' Decimal? amounts from here to kojo_taisho_shiire_zei_gaku, each Nothing when NULL.
        ''' </summary>
        <Column(Name:="tokureikeisan_1jigyo_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_1jigyo_75pc As Decimal?
        <Column(Name:="tokureikeisan_1_2_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_1_2_75pc As Decimal?
        <Column(Name:="tokureikeisan_1_3_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_1_3_75pc As Decimal?
        <Column(Name:="tokureikeisan_1_4_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_1_4_75pc As Decimal?
        <Column(Name:="tokureikeisan_1_5_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_1_5_75pc As Decimal?
        <Column(Name:="tokureikeisan_2_3_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_2_3_75pc As Decimal?
        <Column(Name:="tokureikeisan_2_4_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_2_4_75pc As Decimal?
        <Column(Name:="tokureikeisan_2_5_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_2_5_75pc As Decimal?
        <Column(Name:="tokureikeisan_3_4_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_3_4_75pc As Decimal?
        <Column(Name:="tokureikeisan_3_5_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_3_5_75pc As Decimal?
        <Column(Name:="tokureikeisan_4_5_75pc", UpdateCheck:=UpdateCheck.Never)>
        Public Property Tokureikeisan_4_5_75pc As Decimal?
        <Column(Name:="kojo_taisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojo_taisho_shiire_zei_gaku As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu</summary>
    <Table(Name:="T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu")>
    Partial Public Class T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu

        ''' <summary>
        ''' Same two-member key as the other *_zeiritsubetsu tables.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="ksdr_kaish_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kaish_gk_kngk As Decimal?
        <Column(Name:="ksdr_kaish_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_kaish_shohz_kngk As Decimal?
        <Column(Name:="ksdr_gk_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_gk_kngk As Decimal?
        <Column(Name:="ksdr_shohz_kngk", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ksdr_shohz_kngk As Decimal?
        ''' <summary>
        ''' Date? here, unlike the non-nullable Sishksn_date of the earlier tables.
        ''' </summary>
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksn_date As Date?
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T341_shohizei_kani_uriageseirihyo_taioshinai</summary>
    <Table(Name:="T341_shohizei_kani_uriageseirihyo_taioshinai")>
    Partial Public Class T341_shohizei_kani_uriageseirihyo_taioshinai

        ''' <summary>
        ''' Surrogate key and one Decimal? amount.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="menzei_uriagedaka", UpdateCheck:=UpdateCheck.Never)>
        Public Property Menzei_uriagedaka As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu</summary>
    <Table(Name:="T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu")>
    Partial Public Class T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu

        ''' <summary>
        ''' Three-member key surrogate_key, Jigyo_kubun and Gyo_bango; the last two are Byte, each 0
        ''' to 255.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="jigyo_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jigyo_kubun As Byte
        <Column(Name:="gyo_bango", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Gyo_bango As Byte
        <Column(Name:="jigyo_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jigyo_mei As String
        <Column(Name:="kessan", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kessan As Decimal?
        <Column(Name:="kazei_igai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazei_igai As Decimal?
        <Column(Name:="kazei_uriagedaka", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazei_uriagedaka As Decimal?
        <Column(Name:="uchi_5pc_bun", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchi_5pc_bun As Decimal?
        <Column(Name:="uchi_8pc_bun", UpdateCheck:=UpdateCheck.Never)>
        Public Property Uchi_8pc_bun As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T344_shohizei_kani_uriageseirihyo_taiosuru</summary>
    <Table(Name:="T344_shohizei_kani_uriageseirihyo_taiosuru")>
    Partial Public Class T344_shohizei_kani_uriageseirihyo_taiosuru

        ''' <summary>
        ''' Two-member key surrogate_key and a Byte Gyo_bango.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="gyo_bango", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Gyo_bango As Byte
        <Column(Name:="menzei_uriagedaka", UpdateCheck:=UpdateCheck.Never)>
        Public Property Menzei_uriagedaka As Decimal?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksn_date As Date?
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun</summary>
    <Table(Name:="T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun")>
    Partial Public Class T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun

        ''' <summary>
        ''' Four-member key; each of the three Byte members runs 0 to 255.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="jigyo_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Jigyo_kubun As Byte
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="gyo_bango", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Gyo_bango As Byte
        <Column(Name:="kazei_uriage_kingaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazei_uriage_kingaku As Decimal?
        <Column(Name:="sonota_kazei_uriagedaka", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_kazei_uriagedaka As Decimal?
        <Column(Name:="chosei_kasan", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chosei_kasan As Decimal?
        <Column(Name:="chosei_gensan", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chosei_gensan As Decimal?
        <Column(Name:="kazei_uriagedaka", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazei_uriagedaka As Decimal?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksn_date As Date?
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T346_shohizei_kani_uriageseirihyo_taiosuru_sonota</summary>
    <Table(Name:="T346_shohizei_kani_uriageseirihyo_taiosuru_sonota")>
    Partial Public Class T346_shohizei_kani_uriageseirihyo_taiosuru_sonota

        ''' <summary>
        ''' Three-member key surrogate_key, Zeiritsu_kubun and Gyo_bango.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="gyo_bango", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Gyo_bango As Byte
        <Column(Name:="sonota_torihiki", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki As Decimal?
        <Column(Name:="sonota_torihiki1", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki1 As Decimal?
        <Column(Name:="sonota_torihiki2", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki2 As Decimal?
        <Column(Name:="sonota_torihiki3", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki3 As Decimal?
        <Column(Name:="sonota_torihiki4", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki4 As Decimal?
        <Column(Name:="sonota_torihiki5", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki5 As Decimal?
        <Column(Name:="sonota_torihiki_kazeiigai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sonota_torihiki_kazeiigai As Decimal?
        <Column(Name:="sishksn_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksn_date As Date?
        <Column(Name:="sishksnusr_mei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sishksnusr_mei As String

    End Class

    ''' <summary>T336_shohizei_ippan_fuhyo1</summary>
    <Table(Name:="T336_shohizei_ippan_fuhyo1")>
    Partial Public Class T336_shohizei_ippan_fuhyo1

        ''' <summary>
        ''' Surrogate key with the same column shape as T332_shohizei_kani_fuhyo4, apart from one
        ''' Name order.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="kazeikikan_start", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_start As Date?
        <Column(Name:="kazeikikan_end", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_end As Date?
        <Column(Name:="shimei_meisho", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shimei_meisho As String
        <Column(Name:="gokei_sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gokei_sashihiki_zei_gaku As Decimal?
        <Column(Name:="gokei_sashihiki_chiho_kazeihyojun_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gokei_sashihiki_chiho_kazeihyojun_zei_gaku As Decimal?
        <Column(Name:="gokei_sashihiki_jotowari_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Gokei_sashihiki_jotowari_gaku As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T337_shohizei_ippan_fuhyo1_zeiritsubetsu</summary>
    <Table(Name:="T337_shohizei_ippan_fuhyo1_zeiritsubetsu")>
    Partial Public Class T337_shohizei_ippan_fuhyo1_zeiritsubetsu

        ''' <summary>
        ''' Same two-member key as the other *_zeiritsubetsu tables.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="kazeihyojun_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeihyojun_gaku As Decimal?
        <Column(Name:="shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shohi_zei_gaku As Decimal?
        <Column(Name:="kojokadai_chosei_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojokadai_chosei_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_kojo_taisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_kojo_taisho_shiire_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_henkan_taika_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_henkan_taika_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_kashidaore_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_kashidaore_zei_gaku As Decimal?
        <Column(Name:="kojozeigaku_kojo_zei_gaku_shokei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigaku_kojo_zei_gaku_shokei As Decimal?
        <Column(Name:="kojofusoku_kampu_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojofusoku_kampu_zei_gaku As Decimal?
        <Column(Name:="sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Sashihiki_zei_gaku As Decimal?
        <Column(Name:="chiho_kazeihyojun_kojofusoku_kampu_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chiho_kazeihyojun_kojofusoku_kampu_zei_gaku As Decimal?
        <Column(Name:="chiho_kazeihyojun_sashihiki_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Chiho_kazeihyojun_sashihiki_zei_gaku As Decimal?
        <Column(Name:="jotowari_gaku_kampu_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jotowari_gaku_kampu_gaku As Decimal?
        <Column(Name:="jotowari_gaku_nouzei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Jotowari_gaku_nouzei_gaku As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T338_shohizei_ippan_fuhyo2_2</summary>
    <Table(Name:="T338_shohizei_ippan_fuhyo2_2")>
    Partial Public Class T338_shohizei_ippan_fuhyo2_2

        ''' <summary>
        ''' Surrogate key followed by Decimal? amounts and a Decimal? ratio.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="kazeikikan_start", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_start As Date?
        <Column(Name:="kazeikikan_end", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeikikan_end As Date?
        <Column(Name:="shimei_meisho", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shimei_meisho As String
        <Column(Name:="kazeishisan_menzeiuriage_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishisan_menzeiuriage_gaku As Decimal?
        <Column(Name:="kazeishisan_hikazeishisan_yushutsu_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishisan_hikazeishisan_yushutsu_gaku As Decimal?
        <Column(Name:="kazeishisan_jototaika", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishisan_jototaika As Decimal?
        <Column(Name:="shisan_kazeishisan_jototaika", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shisan_kazeishisan_jototaika As Decimal?
        <Column(Name:="shisan_hikazeiuriage_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shisan_hikazeiuriage_gaku As Decimal?
        <Column(Name:="shisan_jototaika", UpdateCheck:=UpdateCheck.Never)>
        Public Property Shisan_jototaika As Decimal?
        ''' <summary>
        ''' Decimal? ratio column, Nothing when NULL.
        ''' </summary>
        <Column(Name:="kazeiuriage_wariai", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeiuriage_wariai As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu</summary>
    <Table(Name:="T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu")>
    Partial Public Class T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu

        ''' <summary>
        ''' Same two-member key as the other *_zeiritsubetsu tables.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer
        <Column(Name:="zeiritsu_kubun", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Zeiritsu_kubun As Byte
        <Column(Name:="kazeishisan_kazeiuriage_gaku_zeinuki", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishisan_kazeiuriage_gaku_zeinuki As Decimal?
        <Column(Name:="kazeishiire_kazeishiire_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishiire_kazeishiire_gaku As Decimal?
        <Column(Name:="kazeishiire_kazeishiire_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishiire_kazeishiire_shohi_zei_gaku As Decimal?
        <Column(Name:="kazeishiire_kazeikamotsu_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishiire_kazeikamotsu_shohi_zei_gaku As Decimal?
        <Column(Name:="kazeishiire_nouzeimenjo_chosei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishiire_nouzeimenjo_chosei_gaku As Decimal?
        <Column(Name:="kazeishiire_shiire_zei_gaku_gokei", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kazeishiire_shiire_zei_gaku_gokei As Decimal?
        <Column(Name:="zengakukojotaisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Zengakukojotaisho_shiire_zei_gaku As Decimal?
        <Column(Name:="kobetsutaio_kazeiuriagetaio_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kobetsutaio_kazeiuriagetaio_shohi_zei_gaku As Decimal?
        <Column(Name:="kobetsutaio_kyotsutaio_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kobetsutaio_kyotsutaio_shohi_zei_gaku As Decimal?
        <Column(Name:="kobetsutaio_kojo_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kobetsutaio_kojo_shohi_zei_gaku As Decimal?
        <Column(Name:="ikkatsuhireihaibun_kojo_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Ikkatsuhireihaibun_kojo_shohi_zei_gaku As Decimal?
        <Column(Name:="kojozeigakuchosei_kazeiwariai_hendo", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigakuchosei_kazeiwariai_hendo As Decimal?
        <Column(Name:="kojozeigakuchosei_gyomutenyo", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojozeigakuchosei_gyomutenyo As Decimal?
        <Column(Name:="kojo_taisho_shiire_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojo_taisho_shiire_zei_gaku As Decimal?
        <Column(Name:="kojokadai_chosei_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kojokadai_chosei_zei_gaku As Decimal?
        <Column(Name:="kashidaore_kaishu_shohi_zei_gaku", UpdateCheck:=UpdateCheck.Never)>
        Public Property Kashidaore_kaishu_shohi_zei_gaku As Decimal?
        <Column(Name:="saishukoshin_date", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_date As Date?
        <Column(Name:="saishukoshin_user", UpdateCheck:=UpdateCheck.Never)>
        Public Property Saishukoshin_user As String

    End Class

    ''' <summary>T116_gnksrtknr</summary>
    <Table(Name:="T116_gnksrtknr")>
    Partial Public Class T116_gnksrtknr

        ''' <summary>
        ''' Only the surrogate key is mapped.
        ''' </summary>
        <Column(Name:="surrogate_key", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property Surrogate_key As Integer

    End Class

    ''' <summary>T114_gnkskanj</summary>
    <Table(Name:="T114_gnkskanj")>
    Partial Public Class T114_gnkskanj

        ''' <summary>
        ''' Enum-typed column; with no DbType given, LINQ to SQL stores the enum as its underlying
        ''' integer value.
        ''' </summary>
        <Column(Name:="ksknshor_idx01", UpdateCheck:=UpdateCheck.Never, CanBeNull:=False)>
        Public Property KSKNSHor_IDX01 As Global.Cylelix.BRA.BRKSCommon.[Enum].StructKani
        ''' <summary>
        ''' Only key member; T115_gnkskjsn has a column with the same Name in another table.
        ''' </summary>
        <Column(Name:="k2_dispnbr", IsPrimaryKey:=True, CanBeNull:=False)>
        Public Property K2_dispnbr As Integer?

#Region "付加情報（列ではない）"
        ''' <summary>
        ''' Unmapped Integer, 0 on each instance; the only extra in this class.
        ''' </summary>
        Public Property Cflg As Integer
#End Region

    End Class

End Namespace
