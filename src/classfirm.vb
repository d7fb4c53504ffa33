''' <summary>
''' Holds the firm's record: its code and name, address lines, phone and prefix, a set of Double
''' fields, three text fields Cbrdl1 to Cbrdl3, Cbreditdata and the Cbrexist flag. ClassfirmFn
''' serializes it to XML when saving. When reading, ClassfirmFn fills it from the stored firm row,
''' putting f_stn into Cbrdl1 and f_cstn into Cbrdl2, and sets Cbrexist to show whether a row was
''' found. Every property stores and returns its private field with no checks. In the grouped
''' declarations, each name takes the type given at the end of its line, so all five names on the
''' first line are String.
''' </summary>
<Serializable()> _
Public Class Classfirm
    Private Cbr_CODE, Cbr_NAME, Cbr_landmark, Cbr_add1, Cbr_add2 As String
    Private Cbr_add3, Cbr_add4, Cbr_phone As String
    Private Cbr_cash, Cbr_cr, Cbr_ins, Cbr_per, Cbr_comno, Cbr_grn As Double
    Private Cbr_dbnt, Cbr_crnt, Cbr_dummy, Cbr_prv, Cbr_adjno As Double
    Private Cbr_prefix As String
    Private Cbr_dl1, Cbr_dl2, Cbr_dl3 As String
    Private cbr_editdata As Integer
    Private cbr_exist As Boolean
    Property CbrCODE() As String
        Get
            Return Cbr_CODE
        End Get
        Set(ByVal value As String)
            Cbr_CODE = value

        End Set
    End Property
    Property Cbrprefix() As String
        Get
            Return Cbr_prefix
        End Get
        Set(ByVal value As String)
            Cbr_prefix = value

        End Set
    End Property
    Property Cbrname() As String
        Get
            Return Cbr_NAME
        End Get
        Set(ByVal value As String)
            Cbr_NAME = value

        End Set
    End Property
    Property Cbradd1() As String
        Get
            Return Cbr_add1
        End Get
        Set(ByVal value As String)
            Cbr_add1 = value
        End Set
    End Property
    Property Cbradd2() As String
        Get
            Return Cbr_add2
        End Get
        Set(ByVal value As String)
            Cbr_add2 = value
        End Set
    End Property
    Property Cbradd3() As String
        Get
            Return Cbr_add3
        End Get
        Set(ByVal value As String)
            Cbr_add3 = value
        End Set
    End Property
    Property Cbradd4() As String
        Get
            Return Cbr_add4
        End Get
        Set(ByVal value As String)
            Cbr_add4 = value
        End Set
    End Property
    Property Cbrphone() As String
        Get
            Return Cbr_phone
        End Get
        Set(ByVal value As String)
            Cbr_phone = value
        End Set
    End Property
    Property Cbrcash() As Double
        Get
            Return Cbr_cash
        End Get
        Set(ByVal value As Double)
            Cbr_cash = value
        End Set
    End Property
    Property Cbrcr() As Double
        Get
            Return Cbr_cr
        End Get
        Set(ByVal value As Double)
            Cbr_cr = value
        End Set
    End Property
    Property Cbrins() As Double
        Get
            Return Cbr_ins
        End Get
        Set(ByVal value As Double)
            Cbr_ins = value
        End Set
    End Property
    Property Cbrper() As Double
        Get
            Return Cbr_per
        End Get
        Set(ByVal value As Double)
            Cbr_per = value
        End Set
    End Property
    Property Cbrcomno() As Double
        Get
            Return Cbr_comno
        End Get
        Set(ByVal value As Double)
            Cbr_comno = value
        End Set
    End Property
    Property Cbrgrn() As Double
        Get
            Return Cbr_grn
        End Get
        Set(ByVal value As Double)
            Cbr_grn = value
        End Set
    End Property
    Property Cbrdbnt() As Double
        Get
            Return Cbr_dbnt
        End Get
        Set(ByVal value As Double)
            Cbr_dbnt = value
        End Set
    End Property
    Property Cbrcrnt() As Double
        Get
            Return Cbr_crnt
        End Get
        Set(ByVal value As Double)
            Cbr_crnt = value
        End Set
    End Property
    Property Cbrdummy() As Double
        Get
            Return Cbr_dummy
        End Get
        Set(ByVal value As Double)
            Cbr_dummy = value
        End Set
    End Property
    Property Cbrprv() As Double
        Get
            Return Cbr_prv
        End Get
        Set(ByVal value As Double)
            Cbr_prv = value
        End Set
    End Property
    Property Cbradjno() As Double
        Get
            Return Cbr_adjno
        End Get
        Set(ByVal value As Double)
            Cbr_adjno = value
        End Set
    End Property
    Property Cbrdl1() As String
        Get
            Return Cbr_dl1
        End Get
        Set(ByVal value As String)
            Cbr_dl1 = value
        End Set
    End Property
    Property Cbrdl2() As String
        Get
            Return Cbr_dl2
        End Get
        Set(ByVal value As String)
            Cbr_dl2 = value
        End Set
    End Property
    Property Cbrdl3() As String
        Get
            Return Cbr_dl3
        End Get
        Set(ByVal value As String)
            Cbr_dl3 = value
        End Set
    End Property
    Property Cbreditdata() As Integer
        Get
            Return cbr_editdata
        End Get
        Set(ByVal value As Integer)
            cbr_editdata = value
        End Set
    End Property
    Property Cbrexist() As Boolean
        Get
            Return cbr_exist
        End Get
        Set(ByVal value As Boolean)
            cbr_exist = value
        End Set
    End Property
End Class
