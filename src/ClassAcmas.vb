''' <summary>
''' Holds one account record as private fields paired with public properties, with no logic of its
''' own. ClassAcmasFn.GetAcmas fills most of the properties from a database row and sets Acexists.
''' AddAcmas turns an instance into XML with XmlSerializer, which writes only public read/write
''' properties and ignores the Serializable attribute. Runtime serialization, which Serializable
''' enables, works on the private fields instead, so the two paths see different member sets.
''' </summary>
<System.Serializable()> _
Public Class ClassAcmas


    ''' <summary>
    ''' Every string field starts as Nothing; GetAcmas replaces the ones it reads with column text
    ''' passed through RnullS and then Trim.
    ''' </summary>
    Private mvarAccod As String 'local copy
    Private mvarAcnm As String 'local copy
    Private mvarAcpl As String 'local copy
    Private mvarActyp As String 'local copy
    Private mvarAcGc As String 'local copy
    Private mvarAcuntyp As String 'local copy
    ''' <summary>
    ''' Double, like Acbal and Adcrllimit, so GetAcmas assigns rnull's result directly, without the
    ''' CShort conversion it applies to Adcrp.
    ''' </summary>
    Private mvarAcseq As Double 'local copy
    Private mvarAcinv As String 'local copy
    ''' <summary>
    ''' GetAcmas never sets Acvatcod, AcVat, Acvatpri, Adstno, Adcstno, Adrc, Adnob, AdPhone,
    ''' Aceditdata or Acbal, so after a lookup they keep their defaults (Nothing or 0) or whatever
    ''' the caller set earlier.
    ''' </summary>
    Private mvarAcvatcod As String 'local copy
    Private mvarAcsf As String 'local copy
    Private mvarAcVat As Short 'local copy
    Private mvarAcvatpri As Short 'local copy
    Private mvarAdcod As String 'local copy
    ''' <summary>
    ''' The three address lines are kept as separate fields, each filled from its own column, ad_ad1
    ''' to ad_ad3.
    ''' </summary>
    Private mvarAdad1 As String 'local copy
    Private mvarAdad2 As String 'local copy
    Private mvarAdad3 As String 'local copy
    Private mvarAdBank As String 'local copy
    Private mvarAdBranch As String 'local copy
    Private mvarAdstno As String 'local copy
    Private mvarAdcstno As String 'local copy
    Private mvarAdrc As String 'local copy
    ''' <summary>
    ''' The property name differs from its source column: GetAcmas reads ad_crlimit into Adcrllimit.
    ''' </summary>
    Private mvarAdcrllimit As Double 'local copy
    ''' <summary>
    ''' Short, so only values from -32768 to 32767 fit; CShort also rounds halves to even, so 2.5
    ''' from the row becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private mvarAdcrp As Short 'local copy
    Private mvarAdnob As Short 'local copy
    Private mvarAdrem As String 'local copy
    Private mvarAdPhone As String 'local copy
    Private mvarAceditdata As Short 'local copy
    ''' <summary>
    ''' GetAcmas sets Acexists to True when a row came back for the code and False when none did or
    ''' the call threw.
    ''' </summary>
    Private mvarAcexists As Boolean 'local copy
    Private mvarAcbal As Double 'local copy
    Public Property Acbal() As Double
        Get
            ' Assigning to the property name inside Get sets its return value, the pattern every
            ' getter here follows.
            Acbal = mvarAcbal
        End Get
        Set(ByVal value As Double)
            mvarAcbal = value
        End Set
    End Property
    ''' <summary>
    ''' Check this before trusting the other properties: when GetAcmas finds no row it changes only
    ''' this flag, leaving values from any earlier lookup in place.
    ''' </summary>
    Public Property Acexists() As Boolean
        Get
            Acexists = mvarAcexists
        End Get
        Set(ByVal value As Boolean)
            mvarAcexists = value
        End Set
    End Property

    Public Property Aceditdata() As Short
        Get
            Aceditdata = mvarAceditdata
        End Get
        Set(ByVal value As Short)
            mvarAceditdata = value
        End Set
    End Property

    Public Property Adrem() As String
        Get
            Adrem = mvarAdrem
        End Get
        Set(ByVal value As String)
            mvarAdrem = value
        End Set
    End Property
    Public Property AdPhone() As String
        Get
            AdPhone = mvarAdPhone
        End Get
        Set(ByVal value As String)
            mvarAdPhone = value
        End Set
    End Property

    Public Property Adnob() As Short
        Get
            Adnob = mvarAdnob
        End Get
        Set(ByVal value As Short)
            mvarAdnob = value
        End Set
    End Property

    Public Property Adcrp() As Short
        Get
            Adcrp = mvarAdcrp
        End Get
        Set(ByVal value As Short)
            mvarAdcrp = value
        End Set
    End Property

    Public Property Adcrllimit() As Double
        Get
            Adcrllimit = mvarAdcrllimit
        End Get
        Set(ByVal value As Double)
            mvarAdcrllimit = value
        End Set
    End Property

    Public Property Adrc() As String
        Get
            Adrc = mvarAdrc
        End Get
        Set(ByVal value As String)
            mvarAdrc = value
        End Set
    End Property

    Public Property Adcstno() As String
        Get
            Adcstno = mvarAdcstno
        End Get
        Set(ByVal value As String)
            mvarAdcstno = value
        End Set
    End Property

    Public Property Adstno() As String
        Get
            Adstno = mvarAdstno
        End Get
        Set(ByVal value As String)
            mvarAdstno = value
        End Set
    End Property

    Public Property AdBranch() As String
        Get
            AdBranch = mvarAdBranch
        End Get
        Set(ByVal value As String)
            mvarAdBranch = value
        End Set
    End Property

    Public Property AdBank() As String
        Get
            AdBank = mvarAdBank
        End Get
        Set(ByVal value As String)
            mvarAdBank = value
        End Set
    End Property

    Public Property Adad3() As String
        Get
            Adad3 = mvarAdad3
        End Get
        Set(ByVal value As String)
            mvarAdad3 = value
        End Set
    End Property

    Public Property Adad2() As String
        Get
            Adad2 = mvarAdad2
        End Get
        Set(ByVal value As String)
            mvarAdad2 = value
        End Set
    End Property

    Public Property Adad1() As String
        Get
            Adad1 = mvarAdad1
        End Get
        Set(ByVal value As String)
            mvarAdad1 = value
        End Set
    End Property

    Public Property Adcod() As String
        Get
            Adcod = mvarAdcod
        End Get
        Set(ByVal value As String)
            mvarAdcod = value
        End Set
    End Property

    Public Property Acvatpri() As Short
        Get
            Acvatpri = mvarAcvatpri
        End Get
        Set(ByVal value As Short)
            mvarAcvatpri = value
        End Set
    End Property

    Public Property AcVat() As Short
        Get
            AcVat = mvarAcVat
        End Get
        Set(ByVal value As Short)
            mvarAcVat = value
        End Set
    End Property

    Public Property Acsf() As String
        Get
            Acsf = mvarAcsf
        End Get
        Set(ByVal value As String)
            mvarAcsf = value
        End Set
    End Property

    Public Property Acvatcod() As String
        Get
            Acvatcod = mvarAcvatcod
        End Get
        Set(ByVal value As String)
            mvarAcvatcod = value
        End Set
    End Property

    ''' <summary>
    ''' Friend, not Public, so XmlSerializer skips it and the XML built by AddAcmas carries no Acinv
    ''' value, while GetAcmas, in the same assembly, can still set it.
    ''' </summary>
    Friend Property Acinv() As String
        Get
            Acinv = mvarAcinv
        End Get
        Set(ByVal value As String)
            mvarAcinv = value
        End Set
    End Property

    Public Property Acseq() As Double
        Get
            Acseq = mvarAcseq
        End Get
        Set(ByVal value As Double)
            mvarAcseq = value
        End Set
    End Property

    Public Property Acuntyp() As String
        Get
            Acuntyp = mvarAcuntyp
        End Get
        Set(ByVal value As String)
            mvarAcuntyp = value
        End Set
    End Property


    Public Property AcGc() As String
        Get
            AcGc = mvarAcGc
        End Get
        Set(ByVal value As String)
            mvarAcGc = value
        End Set
    End Property
    Public Property Actyp() As String
        Get
            Actyp = mvarActyp
        End Get
        Set(ByVal value As String)
            mvarActyp = value
        End Set
    End Property

    Public Property Acpl() As String
        Get
            Acpl = mvarAcpl
        End Get
        Set(ByVal value As String)
            mvarAcpl = value
        End Set
    End Property

    Public Property Acnm() As String
        Get
            Acnm = mvarAcnm
        End Get
        Set(ByVal value As String)
            mvarAcnm = value
        End Set
    End Property

    ''' <summary>
    ''' GetAcmas stores ac_cod trimmed of leading and trailing spaces, so this can differ from an
    ''' untrimmed code the caller looked up.
    ''' </summary>
    Public Property Accod() As String
        Get
            Accod = mvarAccod
        End Get
        Set(ByVal value As String)
            mvarAccod = value
        End Set
    End Property

End Class
