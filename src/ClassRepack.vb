' Stores one repack voucher header and the service calls around it. The Repack form fills
' ClassRepack: the source product code and name, the quantity, the stock id of the chosen batch,
' the batch's net rate, selling rate and MRP, the product's ST%, and Tdet, which holds the grid
' lines as XML. ClassRepackFn serializes the whole object with XmlSerializer for both insert and
' update. Insertdata writes the server's returned number back into Trhvn, and the form's update
' button checks that number. GetTRct fills only part of the header from the server's first row and
' returns the lines in Dt. GetStockshow lists stock rows for a product code.
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassRepack
    Private M_Trhvn As Double
    Private M_Trhpmcod As String
    Private M_Trhbc As String
    ''' <summary>
    ''' Holds the grid lines written by Repack.Setdata as XML of a table named "Table", so a whole
    ''' line list travels inside this one string property.
    ''' </summary>
    Private M_Tdet As String
    Private M_TrhExists As Boolean
    ''' <summary>
    ''' Copied from the form's quantity box on save and restored from Trh_tqty on load.
    ''' </summary>
    Private M_TrhQty As Double
    ''' <summary>
    ''' The stock id of the chosen batch. The form sets it to 0 when the batch holds less than the
    ''' quantity asked for.
    ''' </summary>
    Private M_TrhStid As Double
    Private M_Pmnm As String
    Private M_Brnm As String
    ''' <summary>
    ''' The net rate of the chosen batch. Calc_Total multiplies each line's factor by it to fill
    ''' that line's net rate.
    ''' </summary>
    Private M_TrhNrt As Double
    ''' <summary>
    ''' The selling rate of the chosen batch. A line's selling rate is derived from it only while
    ''' that cell is zero.
    ''' </summary>
    Private M_TrhSrt As Double
    ''' <summary>
    ''' The MRP of the chosen batch, scaled by each line's factor and rounded to a whole number when
    ''' a line's MRP cell is zero.
    ''' </summary>
    Private M_TrhMrp As Double
    ''' <summary>
    ''' The ST% taken from the source product's master record. It is copied into any line whose ST%
    ''' cell is zero.
    ''' </summary>
    Private M_trhTps As Double

    Public Property TrhTps() As Double
        Get
            Return M_trhTps
        End Get
        Set(ByVal value As Double)
            M_trhTps = value
        End Set
    End Property
    Public Property TrhMrp() As Double
        Get
            Return M_TrhMrp
        End Get
        Set(ByVal value As Double)
            M_TrhMrp = value
        End Set
    End Property
    Public Property TrhSrt() As Double
        Get
            Return M_TrhSrt
        End Get
        Set(ByVal value As Double)
            M_TrhSrt = value
        End Set
    End Property
    Public Property TrhNrt() As Double
        Get
            Return M_TrhNrt
        End Get
        Set(ByVal value As Double)
            M_TrhNrt = value
        End Set
    End Property
    Public Property TrhQty() As Double
        Get
            Return M_TrhQty
        End Get
        Set(ByVal value As Double)
            M_TrhQty = value
        End Set
    End Property
    Public Property TrhStid() As Double
        Get
            Return M_TrhStid
        End Get
        Set(ByVal value As Double)
            M_TrhStid = value
        End Set
    End Property
    Public Property TrhBrnm() As String
        Get
            Return M_Brnm
        End Get
        Set(ByVal value As String)
            M_Brnm = value
        End Set
    End Property

    Public Property TrhPmnm() As String
        Get
            Return M_Pmnm
        End Get
        Set(ByVal value As String)
            M_Pmnm = value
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
    Public Property Trhvn() As Double
        Get
            Return M_Trhvn
        End Get
        Set(ByVal value As Double)
            M_Trhvn = value
        End Set
    End Property


    Public Property TrhPmcod() As String
        Get
            Return M_Trhpmcod
        End Get
        Set(ByVal value As String)
            M_Trhpmcod = value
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


End Class
Public Class ClassRepackFn
    Private Srv As ClassServer
    ''' <summary>
    ''' Each ClassRepackFn owns one ClassServer, so all of its calls go through the same server
    ''' object.
    ''' </summary>
    Public Sub New()
        Srv = New ClassServer
    End Sub


    Public Sub Insertdata(ByVal SpRctObj As ClassRepack)
        Dim Vn As Double


        Dim serializer As New XmlSerializer(GetType(ClassRepack))
        Dim stringWriter = New StringWriter()

        serializer.Serialize(stringWriter, SpRctObj)
        stringWriter.Close()
        ' The returned number doubles as the success flag: zero means nothing was added.
        Vn = Srv.fbAddRepack(stringWriter.ToString, m_Constring)
        If Vn = 0 Then
            MessageBox.Show("not added")
        End If
        ' Written even when the insert fails. The form's update path relies on this value and
        ' skips the update when it is zero.
        SpRctObj.Trhvn = Vn

    End Sub
    Public Sub UpdateRepack(ByVal SpRctObj As ClassRepack)
        Dim Mesg As String


        Dim serializer As New XmlSerializer(GetType(ClassRepack))
        Dim stringWriter = New StringWriter()

        serializer.Serialize(stringWriter, SpRctObj)
        stringWriter.Close()

        ' Sends the logged-in user, the decimal places setting and the working date as yyyy-MM-dd
        ' text together with the XML. Whatever message the server returns is shown as is, success
        ' or not.
        Mesg = Srv.fsUpdateRepack(stringWriter.ToString, m_Constring, m_LogedinUser, m_IDecpos, Format(m_Date, "yyyy-MM-dd").ToString)
        MessageBox.Show(Mesg)

    End Sub
    Public Function GetVouno() As Double
        Dim Vno As Integer
        ' The server's number passes through the Integer Vno before it is returned as a Double.
        Vno = Srv.fDGetTRepackVou(m_Constring)
        Return Vno
    End Function
    Public Sub GetStockshow(ByRef Code As String, ByVal Opt As Integer, ByRef Dt As DataTable, ByVal id As Double)
        Dim Ds As DataSet
        Ds = New DataSet
        Try

            ' Opt and id are passed straight through to the server. Dt receives the first result
            ' table, or is left unchanged if the call throws.
            Ds = Srv.fvGetStockforREPACK(m_Constring, Code, Opt, id)
            Dt = Ds.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
    Public Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassRepack, ByRef Dt As DataTable)
        Dim Ds As DataSet, Ds2 As DataSet
        Ds = New DataSet
        Ds2 = New DataSet


        Try
            ' The server puts the line rows into Ds2 and returns the header rows.
            Ds = Srv.fvGetTREPACK(m_Constring, Vn, Ds2)


            ' Only row 0 is used. The selling rate, MRP and ST% are not restored here, so after a
            ' load they keep the values the object already had.
            If Ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(Ds.Tables(0).Rows(0)("Trh_brcod"))
                Rctdata.TrhPmcod = RnullS(Ds.Tables(0).Rows(0)("Trh_pmcod"))
                Rctdata.TrhQty = rnull(Ds.Tables(0).Rows(0)("Trh_tqty"))
                Rctdata.TrhNrt = rnull(Ds.Tables(0).Rows(0)("Trh_nrt"))
                Rctdata.TrhStid = rnull(Ds.Tables(0).Rows(0)("Trh_stid"))
                Rctdata.TrhBrnm = ""
                Rctdata.TrhPmnm = RnullS(Ds.Tables(0).Rows(0)("pm_nm"))
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            ' Assigned even when no header row exists, so a new voucher can still show lines that
            ' came back in Ds2.
            Dt = Ds2.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub


End Class
