' Holds one branch record in private fields behind public read/write properties. XmlSerializer
' turns it into the XML text that ClassBranchFn.Insertdata sends to the server, and
' ClassBranchFn.GetBrmas fills it from br_* columns. XmlSerializer writes public read/write
' properties and uses each property name as the element name. Renaming or retyping a property
' therefore changes the XML the server receives. Cbrexist reports whether the last GetBrmas call
' found a row.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

''' <summary>
''' This attribute is for runtime serialization; XmlSerializer does not require it.
''' </summary>
<Serializable()> _
Public Class ClassBranch
    ''' <summary>
    ''' GetBrmas fills the code, name, address and phone fields through RnullS from br_cod, br_nm,
    ''' br_ad1 to br_ad4 and br_ph.
    ''' </summary>
    Private Cbr_CODE As String
    Private Cbr_NAME As String
    Private Cbr_landmark As String
    Private Cbr_add1 As String
    Private Cbr_add2 As String
    Private Cbr_add3 As String
    Private Cbr_add4 As String
    Private Cbr_phone As String
    ''' <summary>
    ''' GetBrmas fills these Double fields through rnull from the br_cash to br_dummy columns of the
    ''' same name.
    ''' </summary>
    Private Cbr_cash As Double
    Private Cbr_cr As Double
    Private Cbr_ins As Double
    Private Cbr_per As Double
    Private Cbr_comno As Double
    Private Cbr_grn As Double
    Private Cbr_dbnt As Double
    Private Cbr_crnt As Double
    Private Cbr_dummy As Double
    ''' <summary>
    ''' The prefix, prv, adjno and dl fields are also loaded by GetBrmas, from br_prefix, br_prv,
    ''' br_adjno and br_dl1 to br_dl3.
    ''' </summary>
    Private Cbr_prefix As String
    Private Cbr_prv As Double
    Private Cbr_adjno As Double
    Private Cbr_dl1 As String
    Private Cbr_dl2 As String
    Private Cbr_dl3 As String
    ''' <summary>
    ''' GetBrmas never sets this, so its value is whatever the creator of the object assigned, or 0.
    ''' </summary>
    Private cbr_editdata As Integer
    ''' <summary>
    ''' GetBrmas sets this True only when a row came back, and False when none did or when the
    ''' lookup threw.
    ''' </summary>
    Private cbr_exist As Boolean
    ''' <summary>
    ''' XML element names are case-sensitive, so this one is written exactly as CbrCODE, unlike the
    ''' mixed-case names of the other properties.
    ''' </summary>
    Public Property CbrCODE() As String
        Get
            Return Cbr_CODE
        End Get
        Set(ByVal Value As String)
            Cbr_CODE = Value
        End Set
    End Property

    Public Property Cbrprefix() As String
        Get
            Return Cbr_prefix
        End Get
        Set(ByVal Value As String)
            Cbr_prefix = Value
        End Set
    End Property
   
    Public Property Cbrname() As String
        Get
            Return Cbr_NAME
        End Get
        Set(ByVal Value As String)
            Cbr_NAME = Value
        End Set
    End Property
    Public Property Cbradd1() As String
        Get
            Return Cbr_add1
        End Get
        Set(ByVal Value As String)
            Cbr_add1 = Value
        End Set
    End Property
    Public Property Cbradd2() As String
        Get
            Return Cbr_add2
        End Get
        Set(ByVal Value As String)
            Cbr_add2 = Value
        End Set
    End Property
   
    Public Property Cbradd3() As String
        Get
            Return Cbr_add3
        End Get
        Set(ByVal Value As String)
            Cbr_add3 = Value
        End Set
    End Property
  
    Public Property Cbradd4() As String
        Get
            Return Cbr_add4
        End Get
        Set(ByVal Value As String)
            Cbr_add4 = Value
        End Set
    End Property
    Public Property Cbrphone() As String
        Get
            Return Cbr_phone
        End Get
        Set(ByVal Value As String)
            Cbr_phone = Value
        End Set
    End Property
    Public Property Cbrcash() As Double
        Get
            Return Cbr_cash
        End Get
        Set(ByVal Value As Double)
            Cbr_cash = Value
        End Set
    End Property
    Public Property Cbrcr() As Double
        Get
            Return Cbr_cr
        End Get
        Set(ByVal Value As Double)
            Cbr_cr = Value
        End Set
    End Property
    Public Property Cbrins() As Double
        Get
            Return Cbr_ins
        End Get
        Set(ByVal Value As Double)
            Cbr_ins = Value
        End Set
    End Property
    Public Property Cbrper() As Double
        Get
            Return Cbr_per
        End Get
        Set(ByVal Value As Double)
            Cbr_per = Value
        End Set
    End Property

    Public Property Cbrcomno() As Double
        Get
            Return Cbr_comno
        End Get
        Set(ByVal Value As Double)
            Cbr_comno = Value
        End Set
    End Property
 
    Public Property Cbrgrn() As Double
        Get
            Return Cbr_grn
        End Get
        Set(ByVal Value As Double)
            Cbr_grn = Value
        End Set
    End Property
    Public Property Cbrdbnt() As Double
        Get
            Return Cbr_dbnt
        End Get
        Set(ByVal Value As Double)
            Cbr_dbnt = Value
        End Set
    End Property
    Public Property Cbrcrnt() As Double
        Get
            Return Cbr_crnt
        End Get
        Set(ByVal Value As Double)
            Cbr_crnt = Value
        End Set
    End Property
    Public Property Cbrdummy() As Double
        Get
            Return Cbr_dummy
        End Get
        Set(ByVal Value As Double)
            Cbr_dummy = Value
        End Set
    End Property

    Public Property Cbrprv() As Double
        Get
            Return Cbr_prv
        End Get
        Set(ByVal Value As Double)
            Cbr_prv = Value
        End Set
    End Property
    Public Property Cbradjno() As Double
        Get
            Return Cbr_adjno
        End Get
        Set(ByVal Value As Double)
            Cbr_adjno = Value
        End Set
    End Property
    Public Property Cbrdl1() As String
        Get
            Return Cbr_dl1
        End Get
        Set(ByVal Value As String)
            Cbr_dl1 = Value
        End Set
    End Property
    Public Property Cbrdl2() As String
        Get
            Return Cbr_dl2
        End Get
        Set(ByVal Value As String)
            Cbr_dl2 = Value
        End Set
    End Property
    Public Property Cbrdl3() As String
        Get
            Return Cbr_dl3
        End Get
        Set(ByVal Value As String)
            Cbr_dl3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared Integer, while the similar Breditdata in ClassBrmas is Short.
    ''' </summary>
    Public Property Cbreditdata() As Integer
        Get
            Return cbr_editdata
        End Get
        Set(ByVal Value As Integer)
            cbr_editdata = Value
        End Set
    End Property

    Public Property Cbrexist() As Boolean
        Get
            Return cbr_exist
        End Get
        Set(ByVal Value As Boolean)
            cbr_exist = Value
        End Set
    End Property

End Class
