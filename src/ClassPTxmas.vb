' Holds one tax master record as String, Double, Short and Boolean properties over private fields,
' with no logic beyond get and set. ClassPTxMasFn.GetPTxMas fills it from a database row and sets
' Txexists. ClassPTxMasFn.Insertdata turns it into XML with XmlSerializer, so the public property
' names become the element names the server receives, and renaming a property changes that XML.
' Most properties are account codes, each read from its own tax table column.
Imports System.Xml.Serialization

Imports System.Data.SqlClient


''' <summary>
''' Serializable matters for binary serialization; XmlSerializer does not need it and relies instead
''' on the implicit public parameterless constructor and the public read/write properties.
''' </summary>
<Serializable()> _
Public Class ClassPTxmas
    ''' <summary>
    ''' TxCod is a String here, although ClassPTxMasFn passes tax codes as Double; GetPTxMas does
    ''' not set it, so it keeps whatever the caller assigned.
    ''' </summary>
    Private mvarTxCod As String
    Private mvarTxnm As String
    Private mvarTxper As Double
    Private mvarTxast1des As String
    Private mvarTxast2des As String
    Private mvarTxast1per As Double
    Private mvarTxAst2per As Double
    ''' <summary>
    ''' Set by GetPTxMas to record whether a row was found; as a public property it is also written
    ''' into the XML that Insertdata sends.
    ''' </summary>
    Private mvarTxexists As Boolean
    ''' <summary>
    ''' GetPTxMas does not touch Txeditdata, but it still goes into the serialized XML as a Short.
    ''' </summary>
    Private mvarTxeditdata As Short
    Private mvarTxsacod As String
    Private mvarTxSrcod As String
    Private mvarTxPucod As String
    Private mvarTxPrcod As String
    ''' <summary>
    ''' Both names in this declaration are String.
    ''' </summary>
    Private mvarSgstAc, mvarCgstAc As String
    Private mvarSGstPuAc As String
    ''' <summary>
    ''' With no As clause this field is typed Object; it receives values only through the String
    ''' property CgstPUac, whose getter converts it back to String.
    ''' </summary>
    Private mvarCgstPuac
    Private mvarSgstSrac As String
    Private mvarCgstSrAc As String
    Private mvarSgstPrac As String
    Private mvarCgstPrAc As String

    Private mvarIgstAc As String
    Private mvarIGstPuac As String
    ''' <summary>
    ''' Also Object for lack of an As clause; IgstPrAC converts it to String on read.
    ''' </summary>
    Private mvarIgstPrAc
    Private mvarIGstsaAc As String
    Private mvarIgstPuStac As String
    Private mvarIgstSrac As String
    Private mvarIgstSrStAc As String
    Private mvarIgstPrStAc As String

    ''' <summary>
    ''' Filled from tx_prigstac, while IgstPrAC is filled from tx_igstprac; the two property names
    ''' differ only by St.
    ''' </summary>
    Property IgstPrStac() As String
        Get
            IgstPrStac = mvarIgstPrStAc
        End Get
        Set(ByVal Value As String)
            mvarIgstPrStAc = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from tx_srigstac, with the prefix before igst, unlike Igstsrac, which is filled from
    ''' tx_igstsrac.
    ''' </summary>
    Property IgstSrstac() As String
        Get
            IgstSrstac = mvarIgstSrStAc
        End Get
        Set(ByVal Value As String)
            mvarIgstSrStAc = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from tx_puigstac, whereas IgstPUac comes from tx_igstpuac.
    ''' </summary>
    Property IgstPUStac() As String
        Get
            IgstPUStac = mvarIgstPuStac
        End Get
        Set(ByVal Value As String)
            mvarIgstPuStac = Value
        End Set
    End Property
    Property IgstSaAc() As String
        Get
            IgstSaAc = mvarIGstsaAc
        End Get
        Set(ByVal Value As String)
            mvarIGstsaAc = Value
        End Set
    End Property

    Property IgstPrAC() As String
        Get
            IgstPrAC = mvarIgstPrAc
        End Get
        Set(ByVal Value As String)
            mvarIgstPrAc = Value
        End Set
    End Property

    Property CgstPrac() As String
        Get
            CgstPrac = mvarCgstPrAc
        End Get
        Set(ByVal Value As String)
            mvarCgstPrAc = Value
        End Set
    End Property

    Property SgstPrac() As String
        Get
            SgstPrac = mvarSgstPrac
        End Get
        Set(ByVal Value As String)
            mvarSgstPrac = Value
        End Set
    End Property

    Property Igstsrac() As String
        Get
            Igstsrac = mvarIgstSrac
        End Get
        Set(ByVal Value As String)
            mvarIgstSrac = Value
        End Set
    End Property


    Property CgstSrac() As String
        Get
            CgstSrac = mvarCgstSrAc
        End Get
        Set(ByVal Value As String)
            mvarCgstSrAc = Value
        End Set
    End Property
    Property SgstSrac() As String
        Get
            SgstSrac = mvarSgstSrac
        End Get
        Set(ByVal Value As String)
            mvarSgstSrac = Value
        End Set
    End Property
    Property IgstPUac() As String
        Get
            IgstPUac = mvarIGstPuac
        End Get
        Set(ByVal Value As String)
            mvarIGstPuac = Value
        End Set
    End Property
    Property CgstPUac() As String
        Get
            CgstPUac = mvarCgstPuac
        End Get
        Set(ByVal Value As String)
            mvarCgstPuac = Value
        End Set
    End Property
    Property SgstPuac() As String
        Get
            SgstPuac = mvarSGstPuAc
        End Get
        Set(ByVal Value As String)
            mvarSGstPuAc = Value
        End Set
    End Property
    Property Igstac() As String
        Get
            Igstac = mvarIgstAc
        End Get
        Set(ByVal Value As String)
            mvarIgstAc = Value
        End Set
    End Property
    ''' <summary>
    ''' Cgstac and Sgstac are stored in fields from a single declaration line, and GetPTxMas reads
    ''' them from tx_cgstac and tx_sgstac after trimming.
    ''' </summary>
    Property Cgstac() As String
        Get
            Cgstac = mvarCgstAc

        End Get
        Set(ByVal Value As String)
            mvarCgstAc = Value

        End Set
    End Property
    Property Sgstac() As String
        Get
            Sgstac = mvarSgstAc

        End Get
        Set(ByVal Value As String)
            mvarSgstAc = Value

        End Set
    End Property

    ''' <summary>
    ''' TxPrcod, TxPucod, TxSrcod and Txsacod are the four account codes GetPTxMas copies without
    ''' trimming.
    ''' </summary>
    Property TxPrcod() As String
        Get
            TxPrcod = mvarTxPrcod
        End Get
        Set(ByVal Value As String)
            mvarTxPrcod = Value
        End Set
    End Property
    Property TxPucod() As String
        Get
            TxPucod = mvarTxPucod
        End Get
        Set(ByVal Value As String)
            mvarTxPucod = Value
        End Set
    End Property
    Property Txeditdata() As Short
        Get
            Txeditdata = mvarTxeditdata
        End Get
        Set(ByVal Value As Short)
            mvarTxeditdata = Value
        End Set
    End Property
    Property Txexists() As Boolean
        Get
            Txexists = mvarTxexists
        End Get
        Set(ByVal Value As Boolean)
            mvarTxexists = Value
        End Set
    End Property
    ''' <summary>
    ''' GetPTxMas does not fill Txast1des, Txast1per, Txast2des or TxAst2per; they reach the server
    ''' only through the XML that Insertdata builds.
    ''' </summary>
    Property TxAst2per() As Double
        Get
            TxAst2per = mvarTxAst2per
        End Get
        Set(ByVal Value As Double)
            mvarTxAst2per = Value
        End Set
    End Property

    Property Txast1per() As Double
        Get
            Txast1per = mvarTxast1per
        End Get
        Set(ByVal Value As Double)
            mvarTxast1per = Value
        End Set
    End Property

    Property Txast2des() As String
        Get
            Txast2des = mvarTxast2des
        End Get
        Set(ByVal Value As String)
            mvarTxast2des = Value
        End Set
    End Property

    Property Txast1des() As String
        Get
            Txast1des = mvarTxast1des
        End Get
        Set(ByVal Value As String)
            mvarTxast1des = Value
        End Set
    End Property
    Property TxSrcod() As String
        Get
            TxSrcod = mvarTxSrcod
        End Get
        Set(ByVal Value As String)
            mvarTxSrcod = Value

        End Set
    End Property

    Property Txsacod() As String
        Get
            Txsacod = mvarTxsacod
        End Get
        Set(ByVal Value As String)
            mvarTxsacod = Value
        End Set
    End Property
    ''' <summary>
    ''' Txper is the only numeric field GetPTxMas fills, through rnull, while the account codes go
    ''' through RnullS.
    ''' </summary>
    Property Txper() As Double
        Get
            Txper = mvarTxper
        End Get
        Set(ByVal Value As Double)
            mvarTxper = Value

        End Set
    End Property
    Property Txnm() As String
        Get
            Txnm = mvarTxnm
        End Get
        Set(ByVal Value As String)
            mvarTxnm = Value

        End Set
    End Property
    ''' <summary>
    ''' Like every getter here, this one returns by assigning to the property's own name, which VB
    ''' treats as the return value.
    ''' </summary>
    Property TxCod() As String
        Get
            TxCod = mvarTxCod
        End Get
        Set(ByVal Value As String)
            mvarTxCod = Value
        End Set
    End Property
End Class
