' Carries one adjustment entry as plain properties with no checks. ClassSpAdjFn serializes a whole
' instance to XML for its batch and detail calls, so every public property travels with it. Header
' values Sbhvn, Sbdt, Sbhbc and SbhExists are filled by GetSpAdjDet, Sbhvn is also overwritten
' with the number Insertdata gets back, and UpdateSpAdj writes Billno.
Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports System.Xml.Serialization

Public Class ClassSpAdj

    ''' <summary>
    ''' Assigned straight from the ah_dt column in GetSpAdjDet, without a null helper.
    ''' </summary>
    Private M_Sbdt As Date
    ''' <summary>
    ''' Holds 0 after Insertdata when the server reports failure, since the returned number is
    ''' stored unconditionally.
    ''' </summary>
    Private M_Sbhvn As Double
    Private M_Sbhbc As String
    ''' <summary>
    ''' Sent twice by Insertdata: inside the XML and again as a separate argument.
    ''' </summary>
    Private M_Spdet As String
    ''' <summary>
    ''' True only when GetSpAdjDet found a header row for the requested number.
    ''' </summary>
    Private M_SbhExists As Boolean

    Private M_Stockqty As Double

    ''' <summary>
    ''' Cleared to an empty string when UpdateSpAdj gets "0" back; otherwise holds the returned text
    ''' with leading spaces removed.
    ''' </summary>
    Private M_Billno As String
    Private M_Sbhstatus As Integer
    Private M_Sbhflg As String
    Dim m_Batch As String
    ''' <summary>
    ''' Stored as String, unlike Sbdt, so the value is not parsed or checked as a date.
    ''' </summary>
    Dim m_Expdt As String
    Dim m_Mrp As Double
    Dim m_Cost As Double
    Dim m_Qty As Double
    Dim m_Pmcod As String


    Dim m_refno As String
    Dim m_Un As Double
    ''' <summary>
    ''' Separate from M_Sbhbc, which GetSpAdjDet fills from ah_brcod; the shown code never copies
    ''' one into the other.
    ''' </summary>
    Dim m_Brcod As String

    Public Property Brcod() As String
        Get
            Return m_Brcod
        End Get
        Set(ByVal Value As String)
            m_Brcod = Value
        End Set
    End Property
    Public Property Un() As Double
        Get
            Return m_Un
        End Get
        Set(ByVal Value As Double)
            m_Un = Value
        End Set
    End Property

    Public Property Refno() As String
        Get
            Return m_refno
        End Get
        Set(ByVal Value As String)
            m_refno = Value
        End Set
    End Property
    Public Property Pmcod() As String
        Get
            Return m_Pmcod
        End Get
        Set(ByVal Value As String)
            m_Pmcod = Value
        End Set
    End Property

    Public Property Qty() As Double
        Get
            Return m_Qty
        End Get
        Set(ByVal Value As Double)
            m_Qty = Value
        End Set
    End Property

    Public Property Cost() As Double
        Get
            Return m_Cost
        End Get
        Set(ByVal Value As Double)
            m_Cost = Value
        End Set
    End Property
    Public Property Mrp() As Double
        Get
            Return m_Mrp
        End Get
        Set(ByVal Value As Double)
            m_Mrp = Value
        End Set
    End Property
    Public Property ExpDt() As String
        Get

            Return m_Expdt
        End Get
        Set(ByVal Value As String)
            m_Expdt = Value
        End Set
    End Property
    Public Property Batch() As String
        Get
            Return m_Batch
        End Get
        Set(ByVal Value As String)
            m_Batch = Value
        End Set
    End Property
    Public Property Sbhflg() As String
        Get
            Return M_Sbhflg
        End Get
        Set(ByVal Value As String)
            M_Sbhflg = Value
        End Set
    End Property
    Public Property Sbhstatus() As Integer
        Get
            Return M_Sbhstatus
        End Get
        Set(ByVal Value As Integer)
            M_Sbhstatus = Value
        End Set
    End Property
    Public Property Billno() As String
        Get
            Return M_Billno
        End Get
        Set(ByVal Value As String)
            M_Billno = Value
        End Set
    End Property
    Public Property Spdet() As String
        Get
            Return M_Spdet
        End Get
        Set(ByVal Value As String)
            M_Spdet = Value
        End Set
    End Property
    Public Property SbhExists() As Boolean
        Get
            Return M_SbhExists
        End Get
        Set(ByVal Value As Boolean)
            M_SbhExists = Value
        End Set
    End Property
    Public Property Sbdt() As Date
        Get
            Return M_Sbdt
        End Get
        Set(ByVal Value As Date)
            M_Sbdt = Value
        End Set
    End Property
    Public Property StockQty() As Double
        Get
            Return M_Stockqty
        End Get
        Set(ByVal Value As Double)
            M_Stockqty = Value
        End Set
    End Property
    Public Property Sbhvn() As Double
        Get
            Return M_Sbhvn
        End Get
        Set(ByVal Value As Double)
            M_Sbhvn = Value
        End Set
    End Property
    Public Property Sbhbc() As String
        Get
            Return M_Sbhbc
        End Get
        Set(ByVal Value As String)
            M_Sbhbc = Value
        End Set
    End Property

End Class
