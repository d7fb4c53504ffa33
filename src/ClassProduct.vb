''' <summary>
''' Plain data holder for one product. ClassProductFn hands it to XmlSerializer, which writes each
''' public read/write property as an element named after the property. Renaming a property therefore
''' changes the XML the server receives.
''' </summary>
<Serializable()> Public Class ClassProduct
    ''' <summary>
    ''' Private, so XmlSerializer leaves it out of the product XML.
    ''' </summary>
    Private Srv As New ClassServer
    ''' <summary>
    ''' The Srv initializer runs inside the class's implicit public parameterless constructor, so
    ''' every ClassProduct builds a new ClassServer, including each instance XmlSerializer creates
    ''' while reading XML. Because the class is Serializable, runtime serialization also writes
    ''' every private field, Srv included, and that works only if ClassServer is itself
    ''' serializable. Adding a constructor that takes parameters without keeping a parameterless one
    ''' would stop XmlSerializer from handling the class.
    ''' </summary>
    Private PD_NM As String
    ''' <summary>
    ''' The PD_ fields are separate from their PM_ counterparts. CPD_COD and CPM_COD, CPD_EXIST and
    ''' CPM_EXIST, CEDIT and CPM_EDIT, and CPD_NM and CPM_NM each read and write only their own
    ''' field, so setting one leaves its partner unchanged, and the XML carries both.
    ''' </summary>
    Private PD_exist As Boolean
    Private PD_COD As String
    Private PD_EDIT As Integer
    Private PM_exist As Boolean
    Private PM_COD As String
    Private PM_NM As String
    Private PM_SRT As Double
    Private PM_CC As String
    Private PM_UN As Double
    Private PM_UNP As String
    ''' <summary>
    ''' Unset Date fields hold Date.MinValue, and that value is what gets serialized.
    ''' </summary>
    Private PM_LRD As Date
    Private PM_LID As Date
    Private PM_STL As Double
    ''' <summary>
    ''' Prices, rates and quantities here are Double, so decimal fractions are approximate: 0.1 +
    ''' 0.2 is 0.30000000000000004. XmlSerializer writes a Double with enough digits to read back
    ''' the same value, so that long form is what the XML carries unless the value is rounded first.
    ''' </summary>
    Private PM_PRT As Double
    Private PM_SCH As String
    Private PM_RCK As String
    Private PM_MAXL As Double
    Private PM_IG As String
    Private PM_MRP As Double
    Private PM_P1 As String
    Private PM_Q1 As Double
    Private PM_P2 As String
    Private PM_Q2 As Double
    Private PM_LBN As String
    Private PM_LEXP As String
    Private PM_LMAR As Double
    Private PM_FQ As Integer
    Private PM_LSRT As Double
    ''' <summary>
    ''' A Char is written by XmlSerializer as its numeric code, not as a letter; an unset value is
    ''' written as 0.
    ''' </summary>
    Private PM_active As Char
    Private PM_SUP As String
    Private PM_BARCODE As String
    Private PM_CAT As String
    ''' <summary>
    ''' The Short fields here and just below (PM_NOBCODE, PM_LSRTYN, PM_incl, PM_INSSTATUS,
    ''' PM_RETURNABLEGOODS) are written to XML as numbers, for example
    ''' &lt;CPM_INCL&gt;1&lt;/CPM_INCL&gt;, rather than as true or false. An unset one is written as
    ''' 0.
    ''' </summary>
    Private PM_NOBCODE As Short
    Private PM_MINL As Double
    Private PM_LSRTYN As Short
    Private PM_incl As Short
    Private PM_INSSTATUS As Short
    Private PM_RETURNABLEGOODS As Short
    Private PM_EDIT As Integer
    Private PM_LPRT As Double
    Private PM_LRQ As Double
    Private PM_NRT As Double
    Private PM_UPDT As Date
    Private PM_R1 As Double
    Private PM_R2 As Double
    ''' <summary>
    ''' PM_LBNO is a different field from PM_LBN above, exposed as CPM_LBNO and CPM_LBN. Nothing
    ''' here keeps the two in step.
    ''' </summary>
    Private PM_LBNO As String
    Private PM_ID As Double
    Private PM_GRCOD As String
    Private PM_DDCODE As String
    Private PM_EXPDAYS As Double
    Private PM_STORAGECONDITION As String
    Private PM_DISPCATEGORY As String
    Private PM_WEIGHT As Double
    ''' <summary>
    ''' Pm_Inv through Pm_Hsn, and their properties named Cpm_... or CPm_Inv, use mixed case. XML
    ''' element names are case-sensitive, so the element written for Cpm_Hsn is &lt;Cpm_Hsn&gt;,
    ''' which a reader looking for CPM_HSN does not match.
    ''' </summary>
    Private Pm_Inv As Integer
    Private Pm_Oqty As Double
    Private Pm_Tfrl As Double
    Private Pm_tfrq As Double
    Private Pm_Ptax As Double
    Private Pm_Tps As Double
    Private Pm_Rm As Double

    Private PM_DEPT As String
    Private Pm_Pac As String
    Private Pm_Qtyprompt As Integer
    Private Pm_Wrt As Double
    Private Pm_Crt As Double
    Private Pm_Hsn As String
    ''' <summary>
    ''' Cess and Cess2 are the only properties without a C-prefixed name, so their XML elements are
    ''' &lt;Cess&gt; and &lt;Cess2&gt;. Their fields follow the mvar naming of ClassPRVou rather
    ''' than the PM_ pattern.
    ''' </summary>
    Private mvarCess As Double
    Private mvarCess2 As Double


    ''' <summary>
    ''' GetProMas fills this from column pm_cess2, and Cess from pm_cess.
    ''' </summary>
    Public Property Cess2() As Double

        Get

            Return mvarCess2

        End Get
        Set(ByVal Value As Double)
            mvarCess2 = Value
        End Set
    End Property
    Public Property Cess() As Double

        Get

            Return mvarCess

        End Get
        Set(ByVal Value As Double)
            mvarCess = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as text rather than a number, so a value such as "0401" keeps its leading zero. An
    ''' unset value is Nothing, and XmlSerializer leaves out the element for a Nothing string
    ''' instead of writing an empty one.
    ''' </summary>
    Public Property Cpm_Hsn() As String

        Get

            Return Pm_Hsn

        End Get
        Set(ByVal Value As String)
            Pm_Hsn = Value
        End Set
    End Property
    Public Property Cpm_Crt() As Double

        Get

            Return Pm_Crt

        End Get
        Set(ByVal Value As Double)
            Pm_Crt = Value
        End Set
    End Property
    Public Property Cpm_Wrt() As Double

        Get

            Return Pm_Wrt

        End Get
        Set(ByVal Value As Double)
            Pm_Wrt = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer, like CPm_Inv, CPM_FQ, CPM_EDIT and CEDIT, so no fraction is stored. It is written
    ''' to XML as a whole number, or 0 when unset.
    ''' </summary>
    Public Property Cpm_qtyprompt() As Integer

        Get

            Return Pm_Qtyprompt

        End Get
        Set(ByVal Value As Integer)
            Pm_Qtyprompt = Value
        End Set
    End Property

    Public Property Cpm_Pac() As String

        Get

            Return Pm_Pac

        End Get
        Set(ByVal Value As String)
            Pm_Pac = Value
        End Set
    End Property
    Public Property Cpm_Dept() As String

        Get

            Return PM_DEPT

        End Get
        Set(ByVal Value As String)
            PM_DEPT = Value
        End Set
    End Property
    Public Property Cpm_Rm() As Double

        Get

            Return Pm_Rm

        End Get
        Set(ByVal Value As Double)
            Pm_Rm = Value
        End Set
    End Property

    Public Property Cpm_Tps() As Double

        Get

            Return Pm_Tps

        End Get
        Set(ByVal Value As Double)
            Pm_Tps = Value
        End Set
    End Property

    Public Property Cpm_Ptax() As Double

        Get

            Return Pm_Ptax

        End Get
        Set(ByVal Value As Double)
            Pm_Ptax = Value
        End Set
    End Property

    Public Property Cpm_Tfrq() As Double

        Get

            ' Cpm_Tfrq and Cpm_Tfrl are both Double, on separate fields (Pm_tfrq, Pm_Tfrl). The
            ' lowercase t in Pm_tfrq is only the field's spelling and does not reach the XML,
            ' which uses the property name.
            Return Pm_tfrq

        End Get
        Set(ByVal Value As Double)
            Pm_tfrq = Value
        End Set
    End Property
    Public Property Cpm_Tfrl() As Double

        Get

            Return Pm_Tfrl

        End Get
        Set(ByVal Value As Double)
            Pm_Tfrl = Value
        End Set
    End Property
    Public Property Cpm_Oqty() As Double

        Get

            Return Pm_Oqty

        End Get
        Set(ByVal Value As Double)
            Pm_Oqty = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas converts the column with CInt, so a fractional stored value is rounded to even:
    ''' 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public Property CPm_Inv() As Integer

        Get

            Return Pm_Inv

        End Get
        Set(ByVal Value As Integer)
            Pm_Inv = Value
        End Set
    End Property

    ''' <summary>
    ''' GetProMas fills this from column pm_KGS, not from a column named after the property.
    ''' </summary>
    Public Property CPM_WEIGHT() As Double

        Get

            Return PM_WEIGHT

        End Get
        Set(ByVal Value As Double)
            PM_WEIGHT = Value
        End Set
    End Property

    Public Property CPM_DISPCATEGORY() As String

        Get

            Return PM_DISPCATEGORY

        End Get
        Set(ByVal Value As String)
            PM_DISPCATEGORY = Value
        End Set
    End Property

    Public Property CPM_STORAGECONDITION() As String

        Get

            Return PM_STORAGECONDITION

        End Get
        Set(ByVal Value As String)
            PM_STORAGECONDITION = Value
        End Set
    End Property

    Public Property CPM_EXPDAYS() As Double

        Get

            Return PM_EXPDAYS

        End Get
        Set(ByVal Value As Double)
            PM_EXPDAYS = Value
        End Set
    End Property

    Public Property CPM_DDCODE() As String

        Get

            Return PM_DDCODE

        End Get
        Set(ByVal Value As String)
            PM_DDCODE = Value
        End Set
    End Property


    ''' <summary>
    ''' GetProMas does not fill this; after a read it keeps its previous value.
    ''' </summary>
    Public Property CPM_GRCODE() As String

        Get

            ' Backed by PM_GRCOD, whose spelling differs from the property's. XML output uses the
            ' property spelling, so the element is <CPM_GRCODE>.
            Return PM_GRCOD

        End Get
        Set(ByVal Value As String)
            PM_GRCOD = Value
        End Set
    End Property
    ''' <summary>
    ''' Held as Double even though it is an id; GetProMas reads it from pm_id and also passes it to
    ''' EditStomas as a Double.
    ''' </summary>
    Public Property CPM_ID() As Double

        Get

            Return PM_ID

        End Get
        Set(ByVal Value As Double)
            PM_ID = Value
        End Set
    End Property

    Public Property CPM_LBNO() As String

        Get

            Return PM_LBNO

        End Get
        Set(ByVal Value As String)
            PM_LBNO = Value
        End Set
    End Property

    Public Property CPM_R2() As Double

        Get

            Return PM_R2

        End Get
        Set(ByVal Value As Double)
            PM_R2 = Value
        End Set
    End Property

    Public Property CPM_R1() As Double

        Get

            ' CPM_R1 and CPM_R2 are independent Doubles, and nothing here keeps either in step
            ' with the other or with CPM_NRT.
            Return PM_R1

        End Get
        Set(ByVal Value As Double)
            PM_R1 = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas does not set this, so after a read it is still Date.MinValue unless set elsewhere.
    ''' </summary>
    Public Property CPM_UPDT() As Date

        Get

            Return PM_UPDT

        End Get
        Set(ByVal Value As Date)
            PM_UPDT = Value
        End Set
    End Property
    Public Property CPM_NRT() As Double

        Get

            Return PM_NRT

        End Get
        Set(ByVal Value As Double)
            PM_NRT = Value
        End Set
    End Property
    Public Property CPM_LRQ() As Double

        Get

            Return PM_LRQ

        End Get
        Set(ByVal Value As Double)
            PM_LRQ = Value
        End Set
    End Property
    Public Property CPM_LPRT() As Double

        Get

            Return PM_LPRT

        End Get
        Set(ByVal Value As Double)
            PM_LPRT = Value
        End Set
    End Property

    Public Property CPM_RETURNABLEGOODS() As Short

        Get

            Return PM_RETURNABLEGOODS

        End Get
        Set(ByVal Value As Short)
            PM_RETURNABLEGOODS = Value
        End Set
    End Property
    Public Property CPM_INSSTATUS() As Short

        Get

            Return PM_INSSTATUS

        End Get
        Set(ByVal Value As Short)
            PM_INSSTATUS = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas fills this from column pm_SG.
    ''' </summary>
    Public Property CPM_CAT() As String

        Get

            Return PM_CAT

        End Get
        Set(ByVal Value As String)

            PM_CAT = Value
        End Set
    End Property
    ''' <summary>
    ''' Setter and getter pass the Char through as is; no set of allowed letters is enforced here.
    ''' </summary>
    Public Property CPM_ACTIVE() As Char
        Get

            Return PM_active

        End Get
        Set(ByVal Value As Char)

            PM_active = Value
        End Set
    End Property
    ''' <summary>
    ''' Integer, filled through CInt in GetProMas, so fractional stored values are rounded.
    ''' </summary>
    Public Property CPM_FQ() As Integer

        Get

            Return PM_FQ

        End Get
        Set(ByVal Value As Integer)
            PM_FQ = Value
        End Set
    End Property
    Public Property CPM_EDIT() As Integer

        Get

            Return PM_EDIT

        End Get
        Set(ByVal Value As Integer)
            PM_EDIT = Value
        End Set
    End Property


    Public Property CPM_IG() As String
        Get

            Return PM_IG

        End Get
        Set(ByVal Value As String)
            PM_IG = Value
        End Set
    End Property

    Public Property CPM_INCL() As Short
        Get

            Return PM_incl

        End Get
        Set(ByVal Value As Short)
            PM_incl = Value
        End Set
    End Property
    Public Property CPM_LBN() As String
        Get

            Return PM_LBN

        End Get
        Set(ByVal Value As String)
            PM_LBN = Value
        End Set
    End Property
    Public Property CPM_SUP() As String
        Get

            Return PM_SUP

        End Get
        Set(ByVal Value As String)
            PM_SUP = Value
        End Set
    End Property
    Public Property CPM_LEXP() As String
        Get

            Return PM_LEXP

        End Get
        Set(ByVal Value As String)
            PM_LEXP = Value
        End Set
    End Property
    Public Property CPM_P1() As String
        Get

            Return PM_P1

        End Get
        Set(ByVal Value As String)
            PM_P1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Held as text, so a value such as "00123" keeps its leading zeros and a long run of digits
    ''' keeps every digit. A numeric type would preserve neither.
    ''' </summary>
    Public Property CPM_BARCODE() As String
        Get

            Return PM_BARCODE

        End Get
        Set(ByVal Value As String)
            PM_BARCODE = Value
        End Set
    End Property
    Public Property CPM_P2() As String
        Get

            Return PM_P2

        End Get
        Set(ByVal Value As String)
            PM_P2 = Value
        End Set
    End Property
    Public Property CPM_CC() As String
        Get

            Return PM_CC

        End Get
        Set(ByVal Value As String)
            PM_CC = Value
        End Set
    End Property
    Public Property CPM_RCK() As String
        Get

            Return PM_RCK

        End Get
        Set(ByVal Value As String)
            PM_RCK = Value
        End Set
    End Property
    Public Property CPM_SCH() As String
        Get

            Return PM_SCH

        End Get
        Set(ByVal Value As String)
            PM_SCH = Value
        End Set
    End Property
    Public Property CPM_LID() As Date
        Get

            ' As a value type this Date is never Nothing. A VB test of the form value = Nothing
            ' compares against Date.MinValue, which is true both for an unset field and for one
            ' set to that value.
            Return PM_LID

        End Get
        Set(ByVal Value As Date)
            PM_LID = Value
        End Set
    End Property
    Public Property CPM_PRT() As Double
        Get

            Return PM_PRT

        End Get
        Set(ByVal Value As Double)
            PM_PRT = Value
        End Set
    End Property
    ''' <summary>
    ''' No check relates CPM_MINL to CPM_MAXL here, so any pair of Double values is accepted, in
    ''' either order.
    ''' </summary>
    Public Property CPM_MINL() As Double
        Get

            Return PM_MINL

        End Get
        Set(ByVal Value As Double)
            PM_MINL = Value
        End Set
    End Property
    Public Property CPM_LSRT() As Double
        Get

            Return PM_LSRT

        End Get
        Set(ByVal Value As Double)
            PM_LSRT = Value
        End Set
    End Property

    Public Property CPM_LMAR() As Double
        Get

            Return PM_LMAR

        End Get
        Set(ByVal Value As Double)
            PM_LMAR = Value
        End Set
    End Property

    Public Property CPM_Q1() As Double
        Get

            Return PM_Q1

        End Get
        Set(ByVal Value As Double)
            PM_Q1 = Value
        End Set
    End Property

    Public Property CPM_Q2() As Double
        Get

            Return PM_Q2

        End Get
        Set(ByVal Value As Double)
            PM_Q2 = Value
        End Set
    End Property


    Public Property CPM_MRP() As Double
        Get

            ' No relation to CPM_SRT, CPM_PRT or CPM_LSRT is enforced. Each Double property
            ' accepts any value, including negatives, NaN and infinities, and XmlSerializer writes
            ' NaN as NaN and infinities as INF and -INF.
            Return PM_MRP

        End Get
        Set(ByVal Value As Double)
            PM_MRP = Value
        End Set
    End Property
    Public Property CPM_MAXL() As Double
        Get

            Return PM_MAXL

        End Get
        Set(ByVal Value As Double)
            PM_MAXL = Value
        End Set
    End Property

    ''' <summary>
    ''' Short flag; this class sets no allowed range, so any Short value is stored and serialized.
    ''' </summary>
    Public Property CPM_NOBCODE() As Short
        Get

            Return PM_NOBCODE

        End Get
        Set(ByVal Value As Short)
            PM_NOBCODE = Value
        End Set
    End Property
    Public Property CPM_LSRTYN() As Short
        Get

            Return PM_LSRTYN

        End Get
        Set(ByVal Value As Short)
            PM_LSRTYN = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas fills this and CPM_LID through rNullD from pm_lrd and pm_lid.
    ''' </summary>
    Public Property CPM_LRD() As Date
        Get

            Return PM_LRD

        End Get
        Set(ByVal Value As Date)
            PM_LRD = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas fills this from column pm_UOM.
    ''' </summary>
    Public Property CPM_UNP() As String
        Get

            Return PM_UNP

        End Get
        Set(ByVal Value As String)
            PM_UNP = Value
        End Set
    End Property
    Public Property CPM_UN() As Double
        Get

            Return PM_UN

        End Get
        Set(ByVal Value As Double)
            PM_UN = Value
        End Set
    End Property

    Public Property CPM_STL() As Double
        Get

            Return PM_STL

        End Get
        Set(ByVal Value As Double)
            PM_STL = Value
        End Set
    End Property

    Public Property CPM_COD() As String
        Get

            ' The code is kept exactly as set, with no trimming or case change, so "A1" and "a1 "
            ' stay distinct values.
            Return PM_COD

        End Get
        Set(ByVal Value As String)
            PM_COD = Value
        End Set
    End Property

    Public Property CPD_NM() As String
        Get

            ' Names are free text kept exactly as set. XmlSerializer escapes markup characters, so
            ' a name containing & is written as &amp; and reads back unchanged.
            Return PD_NM

        End Get
        Set(ByVal Value As String)
            PD_NM = Value
        End Set
    End Property
    Public Property CPM_NM() As String
        Get

            Return PM_NM

        End Get
        Set(ByVal Value As String)
            PM_NM = Value
        End Set
    End Property
    Public Property CPD_COD() As String
        Get

            Return PD_COD

        End Get
        Set(ByVal Value As String)
            PD_COD = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas never sets this; it reports through CPM_EXIST only.
    ''' </summary>
    Public Property CPD_EXIST() As Boolean
        Get

            Return PD_exist

        End Get
        Set(ByVal Value As Boolean)
            ' XmlSerializer writes the Boolean properties as the lowercase words true and false,
            ' unlike the Short properties, which appear as numbers.
            PD_exist = Value
        End Set
    End Property
    ''' <summary>
    ''' GetProMas sets this to True when a row is found and False when none is or an exception
    ''' occurs.
    ''' </summary>
    Public Property CPM_EXIST() As Boolean
        Get

            Return PM_exist

        End Get
        Set(ByVal Value As Boolean)
            PM_exist = Value
        End Set
    End Property
    ''' <summary>
    ''' Named without PD or PM, yet backed by PD_EDIT. Its XML element is &lt;CEDIT&gt;, while
    ''' PM_EDIT travels separately as &lt;CPM_EDIT&gt;.
    ''' </summary>
    Public Property CEDIT() As Integer
        Get

            Return PD_EDIT

        End Get
        Set(ByVal Value As Integer)
            PD_EDIT = Value
        End Set
    End Property
    ''' <summary>
    ''' Like every value-type property here, CPM_SRT is always written to the XML, as 0 when unset,
    ''' so a receiver cannot tell an unset rate from a real zero.
    ''' </summary>
    Public Property CPM_SRT() As Double
        Get

            Return PM_SRT

        End Get
        Set(ByVal Value As Double)
            PM_SRT = Value
        End Set
    End Property

End Class
