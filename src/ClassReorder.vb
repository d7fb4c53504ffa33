' Carries one header for the ClassReorder voucher type and the service calls that save and load
' it. ClassReorder is a plain property bag. XmlSerializer writes it in full, every public property
' included, into the XML that ClassReorderFn.Insertdata posts together with m_Constring and
' m_LogedinUser. The server's returned number is written back into Trhvn. GetTRct reads the first
' header row into a ClassReorder, sets TrhExists and hands the line table back through Dt.
' ClassReorderFn creates its own ClassServer in its constructor and uses m_Constring, whereas the
' receipt and purchase helpers take a server per call and use m_AcConstring.
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Has no constructor, so the implicit parameterless one lets XmlSerializer build and write it. The
''' private fields are not serialized; only the public properties are.
''' </summary>
Public Class ClassReorder
    Private M_Trhtyp As Integer
    Private M_Trhbilldt As Date
    ''' <summary>
    ''' Set from the server's return value after an insert, and from oh_Vn when a voucher is loaded.
    ''' </summary>
    Private M_Trhvn As Double
    ''' <summary>
    ''' Loaded from oh_cucod by GetTRct.
    ''' </summary>
    Private M_Trhsucod As String
    Private M_Trhbc As String
    Private M_Trhbillno As String
    ''' <summary>
    ''' A free-form string property that travels inside the serialized XML like any other.
    ''' </summary>
    Private M_Tdet As String
    ''' <summary>
    ''' Set by GetTRct: True when a header row was found, False when the header table was empty.
    ''' </summary>
    Private M_TrhExists As Boolean
    Private M_TrhAdd As Double
    Private M_TrhLess As Double
    Private M_TrhTot As Double
    Private M_TrhCrp As Integer
    ''' <summary>
    ''' A Boolean, so it serializes as true or false.
    ''' </summary>
    Private M_TrhRtyp As Boolean
    Private M_TrhOrdno As String
    ''' <summary>
    ''' Loaded from cu_name when a voucher is read back. It is also serialized on save.
    ''' </summary>
    Private M_Supnm As String
    Private M_Brnm As String
    Private M_TrhDisamt As Double
    Private M_TrhTaxamt As Double
    Private M_TrhFri As Double
    Private M_TrhExp As Double
    Private M_odisper As Double
    Private M_Coi As Double
    Private M_Adjdet As String
    Public Property Adjdet() As String
        Get
            Return M_Adjdet
        End Get
        Set(ByVal value As String)
            M_Adjdet = value
        End Set
    End Property

    Public Property Coi() As Double
        Get
            Return M_Coi
        End Get
        Set(ByVal value As Double)
            M_Coi = value
        End Set
    End Property
    Public Property Odisper() As Double
        Get
            Return M_odisper
        End Get
        Set(ByVal value As Double)
            M_odisper = value
        End Set

    End Property
    Public Property TrhExp() As Double
        Get
            Return M_TrhExp
        End Get
        Set(ByVal value As Double)
            M_TrhExp = value
        End Set
    End Property
    Public Property TrhFri() As Double
        Get
            Return M_TrhFri
        End Get
        Set(ByVal value As Double)
            M_TrhFri = value
        End Set
    End Property
    Public Property TrhTaxamt() As Double
        Get
            Return M_TrhTaxamt
        End Get
        Set(ByVal value As Double)
            M_TrhTaxamt = value
        End Set
    End Property
    Public Property TrhDisamt() As Double
        Get
            Return M_TrhDisamt
        End Get
        Set(ByVal value As Double)
            M_TrhDisamt = value
        End Set
    End Property
    ''' <summary>
    ''' The property name differs from its field M_Brnm. XmlSerializer uses the property name
    ''' TrhBrnm for the element.
    ''' </summary>
    Public Property TrhBrnm() As String
        Get
            Return M_Brnm
        End Get
        Set(ByVal value As String)
            M_Brnm = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as TrhSupnm, the property name, not as the field name.
    ''' </summary>
    Public Property TrhSupnm() As String
        Get
            Return M_Supnm
        End Get
        Set(ByVal value As String)
            M_Supnm = value
        End Set
    End Property

    Public Property TrhOrdNo() As String
        Get
            Return M_TrhOrdno
        End Get
        Set(ByVal value As String)
            M_TrhOrdno = value
        End Set
    End Property
    Public Property TrhRtyp() As Boolean
        Get
            Return M_TrhRtyp
        End Get
        Set(ByVal value As Boolean)
            M_TrhRtyp = value
        End Set
    End Property
    Public Property Tdet() As String
        Get
            Return M_Tdet
        End Get
        Set(ByVal value As String)
            M_Tdet = value
        End Set
    End Property
    Public Property TrhExists() As Boolean
        Get
            Return M_TrhExists
        End Get
        Set(ByVal value As Boolean)
            M_TrhExists = value
        End Set
    End Property

    Public Property Trhtyp() As Integer
        Get
            Return M_Trhtyp
        End Get
        Set(ByVal value As Integer)
            M_Trhtyp = value
        End Set
    End Property

    Public Property Trhbilldt() As Date
        Get
            Return M_Trhbilldt
        End Get
        Set(ByVal value As Date)
            M_Trhbilldt = value
        End Set
    End Property
    Public Property TrhCrp() As Integer
        Get
            Return M_TrhCrp
        End Get
        Set(ByVal value As Integer)
            M_TrhCrp = value
        End Set
    End Property

    Public Property TrhTot() As Double
        Get
            Return M_TrhTot
        End Get
        Set(ByVal value As Double)
            M_TrhTot = value
        End Set
    End Property


    Public Property TrhAdd() As Double
        Get
            Return M_TrhAdd
        End Get
        Set(ByVal value As Double)
            M_TrhAdd = value
        End Set
    End Property

    Public Property Trhless() As Double
        Get
            Return M_TrhLess
        End Get
        Set(ByVal value As Double)
            M_TrhLess = value
        End Set
    End Property

    Public Property Trhvn() As Double
        Get
            Return M_Trhvn
        End Get
        Set(ByVal value As Double)
            M_Trhvn = value
        End Set
    End Property


    Public Property Trhsucod() As String
        Get
            Return M_Trhsucod
        End Get
        Set(ByVal value As String)
            M_Trhsucod = value
        End Set
    End Property

    Public Property Trhbc() As String
        Get
            Return M_Trhbc
        End Get
        Set(ByVal value As String)
            M_Trhbc = value
        End Set
    End Property

    Public Property Trhbillno() As String
        Get
            Return M_Trhbillno
        End Get
        Set(ByVal value As String)
            M_Trhbillno = value
        End Set
    End Property

End Class
Public Class ClassReorderFn
    ''' <summary>
    ''' Created once per ClassReorderFn, so every call on one instance shares the same server
    ''' object.
    ''' </summary>
    Private Srv As ClassServer
    Public Sub New()
        Srv = New ClassServer
    End Sub


    ''' <summary>
    ''' Serializes the whole header and posts it. The server's reply is used both as the success
    ''' test and as the new voucher number.
    ''' </summary>
    Public Sub Insertdata(ByVal SpRctObj As ClassReorder)
        Dim Vn As Double


        Dim serializer As New XmlSerializer(GetType(ClassReorder))
        Dim stringWriter = New StringWriter()

        serializer.Serialize(stringWriter, SpRctObj)
        stringWriter.Close()
        Vn = Srv.fbAddREORDER(stringWriter.ToString, m_Constring, m_LogedinUser)
        ' A zero reply means the insert failed. Trhvn is still set below, so after a failure the
        ' caller sees 0 in Trhvn.
        If Vn = 0 Then
            MessageBox.Show("not added")
        End If
        SpRctObj.Trhvn = Vn

    End Sub
    ''' <summary>
    ''' Returns the first table of the report result. Any exception, including a result with no
    ''' tables, returns Nothing, so callers must test for Nothing.
    ''' </summary>
    Public Function RPT_BILL(ByVal Billno As String, ByVal Brcod As String) As DataTable
        Dim RDs As New DataSet
        Dim Ds As DataSet
        Ds = New DataSet
        Try

            RDs = Srv.fvRptTransfer(m_Constring, Billno, Brcod)
            Return RDs.Tables(0)

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function GetVouno() As Double
        Dim Vno As Integer
        ' The server's number passes through the Integer Vno before it is returned as a Double.
        Vno = Srv.fDGetVEGORDVou(m_Constring)
        Return Vno
    End Function
    ''' <summary>
    ''' Code is ByRef but is not changed here. Dt receives the first table, or keeps its old value
    ''' when the call throws.
    ''' </summary>
    Public Sub GetStockshow(ByRef Code As String, ByVal Sup As String, ByRef Dt As DataTable)
        Dim Ds As DataSet
        Ds = New DataSet
        Try

            Ds = Srv.fvGetStockforPret(m_Constring, Code, Sup)
            Dt = Ds.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
    Public Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassReorder, ByRef Dt As DataTable)
        Dim Ds As DataSet, Ds2 As DataSet
        Ds = New DataSet
        Ds2 = New DataSet


        Try
            ' Header rows come back in the returned set; the line rows are placed in Ds2.
            Ds = Srv.fvGetREORD(m_Constring, Vn, Ds2)


            ' Only row 0 is read, and only the branch, customer code, voucher number and customer
            ' name are copied. Every other property keeps whatever the caller's object already
            ' held.
            If Ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(Ds.Tables(0).Rows(0)("oh_brcod"))
                Rctdata.Trhsucod = RnullS(Ds.Tables(0).Rows(0)("oh_cucod"))

                Rctdata.Trhvn = rnull(Ds.Tables(0).Rows(0)("oh_Vn"))
                Rctdata.TrhSupnm = RnullS(Ds.Tables(0).Rows(0)("cu_name"))
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            ' Assigned even when no header exists, so Dt can hold lines for a voucher marked as
            ' not existing.
            Dt = Ds2.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
End Class
