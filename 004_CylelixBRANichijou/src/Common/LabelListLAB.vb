Namespace Common
''' <summary>
''' Every member is a String, date parts and counts included. Nothing here parses, checks or pads a
''' value: it reads back exactly as it was set, and it is Nothing until then.
''' </summary>
Public Class LAB03Data
    ''' <summary>
    ''' The date is held as three separate strings. DenpDateY, DenpDateM and DenpDateD are never
    ''' checked against each other, so any combination is stored as given.
    ''' </summary>
    Public Property DenpDateY As String
        Get
            ' Returns the stored reference as it is. Before any assignment that reference is
            ' Nothing, so a caller that calls a method on the result, such as Length or Trim, must
            ' handle that case first.
            Return _denpDateY
        End Get
        Set(ByVal value As String)
            ' Stores the value exactly as given, with no trimming or padding. A year set as " 24"
            ' keeps its leading space, so comparing it with "24" using = returns False.
            _denpDateY = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is declared after its property, which VB allows. Only the property reads
    ''' or writes it inside this class, so there is no other path that could change the value.
    ''' </summary>
    Private _denpDateY As String
    ''' <summary>
    ''' DenpDateM has its own field. Assigning it never touches DenpDateY or DenpDateD, so setting
    ''' the three parts can happen in any order or be left partly undone.
    ''' </summary>
    Public Property DenpDateM As String
        Get
            Return _denpDateM
        End Get
        Set(ByVal value As String)
            ' Widths are kept as set. Joining a month "5" and a day "5" with "/" yields "5/5", not
            ' "05/05", so any fixed-width output must pad the parts itself.
            _denpDateM = value
        End Set
    End Property
    Private _denpDateM As String
    Public Property DenpDateD As String
        Get
            Return _denpDateD
        End Get
        Set(ByVal value As String)
            ' No range check runs here. A day of "31" alongside a month of "2" is stored without
            ' complaint, and so is an empty string or non-numeric text.
            _denpDateD = value
        End Set
    End Property
    Private _denpDateD As String
    ''' <summary>
    ''' The SysskjDate parts follow the same rule as the DenpDate parts. They are three unrelated
    ''' strings with no validation.
    ''' </summary>
    Public Property SysskjDateY As String
        Get
            ' These fields are separate from the DenpDate fields. Filling one date never fills the
            ' other, so the two can differ, or one can stay Nothing while the other is set.
            Return _sysskjDateY
        End Get
        Set(ByVal value As String)
            _sysskjDateY = value
        End Set
    End Property
    Private _sysskjDateY As String
    Public Property SysskjDateM As String
        Get
            Return _sysskjDateM
        End Get
        Set(ByVal value As String)
            _sysskjDateM = value
        End Set
    End Property
    Private _sysskjDateM As String
    Public Property SysskjDateD As String
        Get
            Return _sysskjDateD
        End Get
        Set(ByVal value As String)
            _sysskjDateD = value
        End Set
    End Property
    Private _sysskjDateD As String
    ''' <summary>
    ''' ShseCnt and SkjoKisu are text too. A sort on them compares characters, so "10" comes before
    ''' "9" unless the values are padded first.
    ''' </summary>
    Public Property ShseCnt As String
        Get
            ' A caller that needs a number must convert the returned text. CInt("abc") throws
            ' InvalidCastException, so text that is not numeric has to be caught at the
            ' conversion, not here.
            Return _shseCnt
        End Get
        Set(ByVal value As String)
            _shseCnt = value
        End Set
    End Property
    Private _shseCnt As String
    Public Property SkjoKisu As String
        Get
            Return _skjoKisu
        End Get
        Set(value As String)
            ' This setter omits ByVal, which changes nothing. VB passes parameters ByVal by
            ' default, so it behaves the same as the setters that spell it out.
            _skjoKisu = value
        End Set
    End Property
    Private _skjoKisu As String
    ''' <summary>
    ''' Kept as text, so a leading zero such as "0012" survives. It would be lost if the value were
    ''' held in a numeric type.
    ''' </summary>
    Public Property DenpyoNo As String
        Get
            Return _denpyoNo
        End Get
        Set(value As String)
            _denpyoNo = value
        End Set
    End Property
    Private _denpyoNo As String
    ''' <summary>
    ''' Kssn is a standalone string. No member in this class reads it or is derived from it.
    ''' </summary>
    Public Property Kssn As String
        Get
            Return _kssn
        End Get
        Set(value As String)
            _kssn = value
        End Set
    End Property
    Private _kssn As String
    ''' <summary>
    ''' The Krkt and Kskt members form two parallel sets with matching suffixes: KmkKngk, CodeMei,
    ''' KmkCd, HjKmkCd, KmkMei and HjKmkMei. Add or rename them in pairs so the two sides keep the
    ''' same shape.
    ''' </summary>
    Public Property KrktKmkKngk As String
        Get
            ' The amount comes back as the exact characters set, including any sign or separator
            ' such as "-50" or "1,200". Parsing and formatting are left to the caller.
            Return _krktKmkKngk
        End Get
        Set(value As String)
            _krktKmkKngk = value
        End Set
    End Property
    Private _krktKmkKngk As String
    ''' <summary>
    ''' This name is independent of KrktKmkCd. Setting a code does not fill this name and setting
    ''' the name does not change the code, so the two can disagree unless the caller keeps them in
    ''' step.
    ''' </summary>
    Public Property KrktCodeMei As String
        Get
            Return _krktCodeMei
        End Get
        Set(ByVal value As String)
            _krktCodeMei = value
        End Set
    End Property
    Private _krktCodeMei As String
    Public Property KrktKmkCd As String
        Get
            Return _krktKmkCd
        End Get
        Set(value As String)
            _krktKmkCd = value
        End Set
    End Property
    Private _krktKmkCd As String
    ''' <summary>
    ''' KrktHjKmkCd is stored apart from KrktKmkCd. Either may be set while the other stays Nothing,
    ''' and nothing checks that the pair makes sense together.
    ''' </summary>
    Public Property KrktHjKmkCd As String
        Get
            Return _krktHjKmkCd
        End Get
        Set(value As String)
            _krktHjKmkCd = value
        End Set
    End Property
    Private _krktHjKmkCd As String
    Public Property KrktKmkMei As String
        Get
            Return _krktKmkMei
        End Get
        Set(value As String)
            _krktKmkMei = value
        End Set
    End Property
    Private _krktKmkMei As String
    Public Property KrktHjKmkMei As String
        Get
            Return _krktHjKmkMei
        End Get
        Set(value As String)
            _krktHjKmkMei = value
        End Set
    End Property
    Private _krktHjKmkMei As String
    ''' <summary>
    ''' TkyMei belongs to neither side. The record holds a single string here, not one per side.
    ''' </summary>
    Public Property TkyMei As String
        Get
            Return _tkyMei
        End Get
        Set(value As String)
            _tkyMei = value
        End Set
    End Property
    Private _tkyMei As String
    ''' <summary>
    ''' The Kskt members start here. They use their own backing fields, so a value written to a Krkt
    ''' member never appears on the Kskt side.
    ''' </summary>
    Public Property KsktKmkCd As String
        Get
            Return _ksktKmkCd
        End Get
        Set(value As String)
            _ksktKmkCd = value
        End Set
    End Property
    Private _ksktKmkCd As String
    Public Property KsktHjKmkCd As String
        Get
            Return _ksktHjKmkCd
        End Get
        Set(value As String)
            _ksktHjKmkCd = value
        End Set
    End Property
    Private _ksktHjKmkCd As String
    Public Property KsktKmkMei As String
        Get
            Return _ksktKmkMei
        End Get
        Set(value As String)
            _ksktKmkMei = value
        End Set
    End Property
    Private _ksktKmkMei As String
    Public Property KsktHjKmkMei As String
        Get
            Return _ksktHjKmkMei
        End Get
        Set(value As String)
            _ksktHjKmkMei = value
        End Set
    End Property
    Private _ksktHjKmkMei As String
    ''' <summary>
    ''' KsktKmkKngk is a String like KrktKmkKngk. This class does no arithmetic, so the two sides
    ''' agree only if whoever fills them makes it so.
    ''' </summary>
    Public Property KsktKmkKngk As String
        Get
            Return _ksktKmkKngk
        End Get
        Set(value As String)
            _ksktKmkKngk = value
        End Set
    End Property
    Private _ksktKmkKngk As String
    Public Property KsktCodeMei As String
        Get
            Return _ksktCodeMei
        End Get
        Set(ByVal value As String)
            _ksktCodeMei = value
        End Set
    End Property
    Private _ksktCodeMei As String

    ''' <summary>
    ''' This member is spelled FkguKbn here and FkgKbn in LAB05Data. Code that moves data between
    ''' the two classes has to map the names by hand, since nothing links them.
    ''' </summary>
    Public Property FkguKbn As String
        Get
            Return _fkguKbn
        End Get
        Set(ByVal value As String)
            _fkguKbn = value
        End Set
    End Property
    Private _fkguKbn As String
End Class
''' <summary>
''' This class follows the same String-only rule as LAB03Data. It has no date members, but both
''' sides gain ZKbn and ZKbnMei members.
''' </summary>
Public Class LAB05Data
    ''' <summary>
    ''' KwdMei appears only in this class. It is read and written like every other member, with no
    ''' effect on any of them.
    ''' </summary>
    Public Property KwdMei As String
        Get
            Return _kwdMei
        End Get
        Set(ByVal value As String)
            _kwdMei = value
        End Set
    End Property
    Private _kwdMei As String
    ''' <summary>
    ''' KrktZKbn and KrktZKbnMei are independent strings. Setting one never updates the other.
    ''' </summary>
    Public Property KrktZKbn As String
        Get
            Return _krktZKbn
        End Get
        Set(ByVal value As String)
            _krktZKbn = value
        End Set
    End Property
    Private _krktZKbn As String
    Public Property KrktZKbnMei As String
        Get
            Return _krktZKbnMei
        End Get
        Set(ByVal value As String)
            _krktZKbnMei = value
        End Set
    End Property
    Private _krktZKbnMei As String
    ''' <summary>
    ''' The name matches LAB03Data, but none of the classes shown declares Inherits or Implements,
    ''' so a LAB03Data cannot be passed where a LAB05Data is expected. Values have to be copied
    ''' across member by member.
    ''' </summary>
    Public Property KrktKmkCd As String
        Get
            Return _krktKmkCd
        End Get
        Set(value As String)
            _krktKmkCd = value
        End Set
    End Property
    Private _krktKmkCd As String
    Public Property KrktHjKmkCd As String
        Get
            Return _krktHjKmkCd
        End Get
        Set(value As String)
            _krktHjKmkCd = value
        End Set
    End Property
    Private _krktHjKmkCd As String
    Public Property KrktKmkMei As String
        Get
            Return _krktKmkMei
        End Get
        Set(value As String)
            _krktKmkMei = value
        End Set
    End Property
    Private _krktKmkMei As String
    Public Property KrktHjKmkMei As String
        Get
            Return _krktHjKmkMei
        End Get
        Set(value As String)
            _krktHjKmkMei = value
        End Set
    End Property
    Private _krktHjKmkMei As String
    ''' <summary>
    ''' TkyMei is one string for the record, not split by side, as in LAB03Data.
    ''' </summary>
    Public Property TkyMei As String
        Get
            Return _tkyMei
        End Get
        Set(value As String)
            _tkyMei = value
        End Set
    End Property
    Private _tkyMei As String
    Public Property KsktKmkCd As String
        Get
            Return _ksktKmkCd
        End Get
        Set(value As String)
            _ksktKmkCd = value
        End Set
    End Property
    Private _ksktKmkCd As String
    Public Property KsktHjKmkCd As String
        Get
            Return _ksktHjKmkCd
        End Get
        Set(value As String)
            _ksktHjKmkCd = value
        End Set
    End Property
    Private _ksktHjKmkCd As String
    Public Property KsktKmkMei As String
        Get
            Return _ksktKmkMei
        End Get
        Set(value As String)
            _ksktKmkMei = value
        End Set
    End Property
    Private _ksktKmkMei As String
    Public Property KsktHjKmkMei As String
        Get
            Return _ksktHjKmkMei
        End Get
        Set(value As String)
            _ksktHjKmkMei = value
        End Set
    End Property
    Private _ksktHjKmkMei As String
    ''' <summary>
    ''' The Kskt tax pair mirrors KrktZKbn and KrktZKbnMei. These fields are separate, so copying
    ''' one side onto the other takes two explicit assignments.
    ''' </summary>
    Public Property KsktZKbn As String
        Get
            Return _ksktZKbn
        End Get
        Set(ByVal value As String)
            _ksktZKbn = value
        End Set
    End Property
    Private _ksktZKbn As String
    Public Property KsktZKbnMei As String
        Get
            Return _ksktZKbnMei
        End Get
        Set(ByVal value As String)
            _ksktZKbnMei = value
        End Set
    End Property
    Private _ksktZKbnMei As String
    ''' <summary>
    ''' FkgKbn is a free-form string. Any set of allowed values is enforced, if at all, by whoever
    ''' assigns it.
    ''' </summary>
    Public Property FkgKbn As String
        Get
            Return _fkgKbn
        End Get
        Set(ByVal value As String)
            _fkgKbn = value
        End Set
    End Property
    Private _fkgKbn As String
    ''' <summary>
    ''' No is text, so "10" orders before "2" unless whoever fills it pads the value.
    ''' </summary>
    Public Property No As String
        Get
            ' Returns the string unchanged. Sorting a list of these objects by No compares text,
            ' unless the caller converts No to a number in the sort key.
            Return _no
        End Get
        Set(ByVal value As String)
            _no = value
        End Set
    End Property
    Private _no As String
End Class
''' <summary>
''' This class holds only No, TkyMei and the code and name members for each side. It has no amounts,
''' dates or ZKbn members.
''' </summary>
Public Class LAB06Data
    ''' <summary>
    ''' LAB06Data has its own No field. Its value is unrelated to No in LAB05Data or LAB07Data, even
    ''' when one record is built from another.
    ''' </summary>
    Public Property No As String
        Get
            Return _no
        End Get
        Set(value As String)
            _no = value
        End Set
    End Property
    Private _no As String
    Public Property TkyMei As String
        Get
            Return _tkyMei
        End Get
        Set(value As String)
            _tkyMei = value
        End Set
    End Property
    Private _tkyMei As String
    ''' <summary>
    ''' The code members of each side have the same names as in LAB03Data and LAB05Data, but they
    ''' are separate declarations. A rename in one class is not carried into the others.
    ''' </summary>
    Public Property KrktKmkCd As String
        Get
            Return _krktKmkCd
        End Get
        Set(value As String)
            _krktKmkCd = value
        End Set
    End Property
    Private _krktKmkCd As String
    Public Property KrktHjKmkCd As String
        Get
            Return _krktHjKmkCd
        End Get
        Set(value As String)
            _krktHjKmkCd = value
        End Set
    End Property
    Private _krktHjKmkCd As String
    Public Property KrktKmkMei As String
        Get
            Return _krktKmkMei
        End Get
        Set(value As String)
            _krktKmkMei = value
        End Set
    End Property
    Private _krktKmkMei As String
    Public Property KrktHjKmkMei As String
        Get
            Return _krktHjKmkMei
        End Get
        Set(value As String)
            _krktHjKmkMei = value
        End Set
    End Property
    Private _krktHjKmkMei As String
    ''' <summary>
    ''' Each Kskt member is set independently of its Krkt twin. An object with only the Krkt side
    ''' filled is still a valid instance, with the Kskt members left as Nothing.
    ''' </summary>
    Public Property KsktKmkCd As String
        Get
            Return _ksktKmkCd
        End Get
        Set(value As String)
            _ksktKmkCd = value
        End Set
    End Property
    Private _ksktKmkCd As String
    Public Property KsktHjKmkCd As String
        Get
            Return _ksktHjKmkCd
        End Get
        Set(value As String)
            _ksktHjKmkCd = value
        End Set
    End Property
    Private _ksktHjKmkCd As String
    Public Property KsktKmkMei As String
        Get
            Return _ksktKmkMei
        End Get
        Set(value As String)
            _ksktKmkMei = value
        End Set
    End Property
    Private _ksktKmkMei As String
    Public Property KsktHjKmkMei As String
        Get
            Return _ksktHjKmkMei
        End Get
        Set(value As String)
            _ksktHjKmkMei = value
        End Set
    End Property
    Private _ksktHjKmkMei As String
End Class
''' <summary>
''' Unlike the other classes, each side here is a single code and name, with no HjKmkCd or HjKmkMei
''' members.
''' </summary>
Public Class LAB07Data
    ''' <summary>
    ''' Instances of these classes are reference types. Assigning one to a second variable shares a
    ''' single object, so a setter called through either variable is seen through both.
    ''' </summary>
    Public Property No As String
        Get
            Return _no
        End Get
        Set(ByVal value As String)
            _no = value
        End Set
    End Property
    Private _no As String
    ''' <summary>
    ''' TrhkBrMei, TrhkNyMei and TrhkDtlMei are three separate strings. None is built from or
    ''' checked against the others.
    ''' </summary>
    Public Property TrhkBrMei As String
        Get
            Return _trhkBrMei
        End Get
        Set(ByVal value As String)
            _trhkBrMei = value
        End Set
    End Property
    Private _trhkBrMei As String
    Public Property TrhkNyMei As String
        Get
            Return _trhkNyMei
        End Get
        Set(ByVal value As String)
            _trhkNyMei = value
        End Set
    End Property
    Private _trhkNyMei As String
    Public Property TrhkDtlMei As String
        Get
            Return _trhkDtlMei
        End Get
        Set(ByVal value As String)
            _trhkDtlMei = value
        End Set
    End Property
    Private _trhkDtlMei As String
    ''' <summary>
    ''' The code and name for the Krkt side are the only two members for that side in this class.
    ''' Code that expects HjKmkCd must not look for it on a LAB07Data.
    ''' </summary>
    Public Property KrktKmkCd As String
        Get
            Return _krktKmkCd
        End Get
        Set(ByVal value As String)
            _krktKmkCd = value
        End Set
    End Property
    Private _krktKmkCd As String
    Public Property KrktKmkMei As String
        Get
            Return _krktKmkMei
        End Get
        Set(ByVal value As String)
            _krktKmkMei = value
        End Set
    End Property
    Private _krktKmkMei As String
    ''' <summary>
    ''' This side mirrors the Krkt side: one code and one name, each settable alone.
    ''' </summary>
    Public Property KsktKmkCd As String
        Get
            Return _ksktKmkCd
        End Get
        Set(ByVal value As String)
            _ksktKmkCd = value
        End Set
    End Property
    Private _ksktKmkCd As String
    Public Property KsktKmkMei As String
        Get
            Return _ksktKmkMei
        End Get
        Set(ByVal value As String)
            _ksktKmkMei = value
        End Set
    End Property
    Private _ksktKmkMei As String
End Class
''' <summary>
''' This class has one set of KmkCd, HjKmkCd, KmkMei and HjoKmkMei rather than paired Krkt and Kskt
''' sides. The name member is HjoKmkMei, not HjKmkMei as elsewhere.
''' </summary>
Public Class LAB08Data

    ''' <summary>
    ''' KjanbknrNo is text, so a value such as "007" keeps its leading zeros. An equality test
    ''' against "7" returns False.
    ''' </summary>
    Public Property KjanbknrNo As String
        Get
            Return _kjanbknrNo
        End Get
        Set(ByVal value As String)
            _kjanbknrNo = value
        End Set
    End Property
    Private _kjanbknrNo As String

    ''' <summary>
    ''' KmkCd and HjKmkCd are separate fields. An instance with HjKmkCd set and KmkCd left as
    ''' Nothing is stored without complaint.
    ''' </summary>
    Public Property KmkCd As String
        Get
            Return _kmkCd
        End Get
        Set(ByVal value As String)
            _kmkCd = value
        End Set
    End Property
    Private _kmkCd As String

    Public Property HjKmkCd As String
        Get
            Return _hjKmkCd
        End Get
        Set(ByVal value As String)
            _hjKmkCd = value
        End Set
    End Property
    Private _hjKmkCd As String

    Public Property KmkMei As String
        Get
            Return _kmkMei
        End Get
        Set(ByVal value As String)
            _kmkMei = value
        End Set
    End Property
    Private _kmkMei As String

    Public Property HjoKmkMei As String
        Get
            Return _hjoKmkMei
        End Get
        Set(ByVal value As String)
            _hjoKmkMei = value
        End Set
    End Property
    Private _hjoKmkMei As String

    ''' <summary>
    ''' AnbnKbn is not used by any other member here. Selecting the split fields by this value, if
    ''' needed, happens outside the class.
    ''' </summary>
    Public Property AnbnKbn As String
        Get
            Return _anbnKbn
        End Get
        Set(ByVal value As String)
            _anbnKbn = value
        End Set
    End Property
    Private _anbnKbn As String

    ''' <summary>
    ''' KjbnPsSu, Kngk, KjFrkEgk and JgyuFrkEgk are all strings. Nothing here relates them to each
    ''' other, so any split or total among them holds only if the caller sets matching values.
    ''' </summary>
    Public Property KjbnPsSu As String
        Get
            Return _kjbnPsSu
        End Get
        Set(ByVal value As String)
            _kjbnPsSu = value
        End Set
    End Property
    Private _kjbnPsSu As String

    ''' <summary>
    ''' Adding KjFrkEgk "600" and JgyuFrkEgk "400" with + gives "600400", because + on two Strings
    ''' concatenates. Convert each value to a number before comparing the sum with Kngk.
    ''' </summary>
    Public Property Kngk As String
        Get
            Return _kngk
        End Get
        Set(ByVal value As String)
            _kngk = value
        End Set
    End Property
    Private _kngk As String

    Public Property KjFrkEgk As String
        Get
            Return _kjFrkEgk
        End Get
        Set(ByVal value As String)
            _kjFrkEgk = value
        End Set
    End Property
    Private _kjFrkEgk As String

    Public Property JgyuFrkEgk As String
        Get
            Return _jgyuFrkEgk
        End Get
        Set(ByVal value As String)
            _jgyuFrkEgk = value
        End Set
    End Property
    Private _jgyuFrkEgk As String

End Class
''' <summary>
''' This is the only class that mixes String members with Integer auto-properties.
''' </summary>
Public Class LAB10Data
    ''' <summary>
    ''' KnskJoukn is stored as given, with no parsing of its content.
    ''' </summary>
    Public Property KnskJoukn As String
        Get
            Return _knskJoukn
        End Get
        Set(ByVal value As String)
            _knskJoukn = value
        End Set
    End Property
    Private _knskJoukn As String

    ''' <summary>
    ''' As in LAB03Data, the date arrives as three unchecked strings, DenpYear, DenpMonth and
    ''' DenpDay.
    ''' </summary>
    Public Property DenpYear As String
        Get
            Return _denpYear
        End Get
        Set(ByVal value As String)
            _denpYear = value
        End Set
    End Property
    Private _denpYear As String
    Public Property DenpMonth As String
        Get
            Return _denpMonth
        End Get
        Set(ByVal value As String)
            _denpMonth = value
        End Set
    End Property
    Private _denpMonth As String
    Public Property DenpDay As String
        Get
            Return _denpDay
        End Get
        Set(ByVal value As String)
            _denpDay = value
        End Set
    End Property
    Private _denpDay As String

    ''' <summary>
    ''' DnpyuNo corresponds by position, not by name, to DenpyoNo in LAB03Data. Copying between the
    ''' two classes has to name both members explicitly.
    ''' </summary>
    Public Property DnpyuNo As String
        Get
            Return _dnpyuNo
        End Get
        Set(ByVal value As String)
            _dnpyuNo = value
        End Set
    End Property
    Private _dnpyuNo As String

    ''' <summary>
    ''' As in LAB03Data, this amount is text. Two amounts compared with &lt; are ordered by their
    ''' characters, not by their numeric value.
    ''' </summary>
    Public Property KrktKmkKngk As String
        Get
            Return _krktKmkKngk
        End Get
        Set(ByVal value As String)
            _krktKmkKngk = value
        End Set
    End Property
    Private _krktKmkKngk As String
    ''' <summary>
    ''' The spelling here is ZikbnMi, while LAB05Data uses ZKbnMei. The members are unrelated
    ''' declarations, and code that reads one name will not find the other.
    ''' </summary>
    Public Property KrktZikbnMi As String
        Get
            Return _krktZikbnMi
        End Get
        Set(ByVal value As String)
            _krktZikbnMi = value
        End Set
    End Property
    Private _krktZikbnMi As String

    ''' <summary>
    ''' CodeIn and CodeOut are plain strings. This class has no KrktKmkCd or KsktKmkCd member, and
    ''' nothing ties CodeIn to KrktHjKmkCd.
    ''' </summary>
    Public Property CodeIn As String
        Get
            Return _codeIn
        End Get
        Set(ByVal value As String)
            _codeIn = value
        End Set
    End Property
    Private _codeIn As String
    Public Property KrktHjKmkCd As String
        Get
            Return _krktHjKmkCd
        End Get
        Set(ByVal value As String)
            _krktHjKmkCd = value
        End Set
    End Property
    Private _krktHjKmkCd As String
    ''' <summary>
    ''' KnjouKmkmiShu and HjoKmkMiShu hold separate text. Neither is looked up from a code field in
    ''' this class.
    ''' </summary>
    Public Property KnjouKmkmiShu As String
        Get
            Return _knjouKmkmiShu
        End Get
        Set(ByVal value As String)
            _knjouKmkmiShu = value
        End Set
    End Property
    Private _knjouKmkmiShu As String
    Public Property HjoKmkMiShu As String
        Get
            Return _hjoKmkMiShu
        End Get
        Set(ByVal value As String)
            _hjoKmkMiShu = value
        End Set
    End Property
    Private _hjoKmkMiShu As String
    Public Property TkyMei As String
        Get
            Return _tkyMei
        End Get
        Set(ByVal value As String)
            _tkyMei = value
        End Set
    End Property
    Private _tkyMei As String
    Public Property CodeOut As String
        Get
            Return _codeOut
        End Get
        Set(ByVal value As String)
            _codeOut = value
        End Set
    End Property
    Private _codeOut As String
    Public Property KsktHjKmkCd As String
        Get
            Return _ksktHjKmkCd
        End Get
        Set(ByVal value As String)
            _ksktHjKmkCd = value
        End Set
    End Property
    Private _ksktHjKmkCd As String
    ''' <summary>
    ''' The Kskt name members use the shortened KnjKmkmSh and HjKmkmSh spellings, unlike the Krkt
    ''' members above. Each name must be matched exactly when reading.
    ''' </summary>
    Public Property KsktKnjKmkmSh As String
        Get
            Return _ksktKnjKmkmSh
        End Get
        Set(ByVal value As String)
            _ksktKnjKmkmSh = value
        End Set
    End Property
    Private _ksktKnjKmkmSh As String
    Public Property KsktHjKmkmSh As String
        Get
            Return _ksktHjKmkmSh
        End Get
        Set(ByVal value As String)
            _ksktHjKmkmSh = value
        End Set
    End Property
    Private _ksktHjKmkmSh As String
    Public Property KsktKmkKngk As String
        Get
            Return _ksktKmkKngk
        End Get
        Set(ByVal value As String)
            _ksktKmkKngk = value
        End Set
    End Property
    Private _ksktKmkKngk As String
    Public Property KsktZikbnMi As String
        Get
            Return _ksktZikbnMi
        End Get
        Set(ByVal value As String)
            _ksktZikbnMi = value
        End Set
    End Property
    Private _ksktZikbnMi As String
    ''' <summary>
    ''' DnpyuMisu is independent of DnpyuNo. Setting one leaves the other as it was.
    ''' </summary>
    Public Property DnpyuMisu As String
        Get
            Return _dnpyuMisu
        End Get
        Set(ByVal value As String)
            _dnpyuMisu = value
        End Set
    End Property
    Private _dnpyuMisu As String
    ''' <summary>
    ''' This is a second amount string for the side, alongside KrktKmkKngk. The class neither sums
    ''' nor compares them, so any total must be computed and stored by the caller.
    ''' </summary>
    Public Property KrktKngkGuki As String
        Get
            Return _krktKngkGuki
        End Get
        Set(ByVal value As String)
            _krktKngkGuki = value
        End Set
    End Property
    Private _krktKngkGuki As String
    Public Property KsktKngkGuki As String
        Get
            Return _ksktKngkGuki
        End Get
        Set(ByVal value As String)
            _ksktKngkGuki = value
        End Set
    End Property
    Private _ksktKngkGuki As String
    ''' <summary>
    ''' These Integer auto-properties start at 0. An object that was never assigned reads 0 and
    ''' cannot be told apart from one set to 0 on purpose.
    ''' </summary>
    Public Property RowTag As Integer
    ''' <summary>
    ''' These are Integer members, so each holds a value from Integer.MinValue to Integer.MaxValue.
    ''' Assigning a Long or Double outside that range raises OverflowException in the conversion.
    ''' </summary>
    Public Property FkguGyuTbn As Integer
    ''' <summary>
    ''' ChuhyuKbn takes any Integer, negatives included. No setter logic limits it to a set of
    ''' values.
    ''' </summary>
    Public Property ChuhyuKbn As Integer
    ''' <summary>
    ''' LastLowTag is unrelated to RowTag in this code. Updating one never updates the other.
    ''' </summary>
    Public Property LastLowTag As Integer
    ''' <summary>
    ''' YearCheckTag is a plain Integer, not linked to DenpYear. Changing the year text leaves this
    ''' value untouched.
    ''' </summary>
    Public Property YearCheckTag As Integer

    ''' <summary>
    ''' Keigen is an auto-property, unlike the String members above, but it still starts as Nothing.
    ''' </summary>
    Public Property Keigen As String
End Class
End Namespace
