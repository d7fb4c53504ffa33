' Defines ClassTransfer, a set of transfer header values, and ClassTransferFn, which moves them to
' and from the server through ClassServer with the shared m_Constring. Saving serializes the whole
' object to XML and writes the server's returned number back into Trhvn. Loading fills a
' caller-supplied ClassTransfer from the first header row and returns line data through a ByRef
' DataTable. Report and lookup calls return or assign the first table of the server's DataSet.
' Where a call is wrapped in Try, an exception is either shown in a message box or turned into a
' Nothing result, instead of being raised.
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' XmlSerializer writes each public read/write property as an element named after the property, so
''' renaming a property here changes the XML sent to the server.
''' </summary>
Public Class ClassTransfer
  Public Property Trhtyp() As Integer
    Get
      Return M_Trhtyp
    End Get
    Set(ByVal value As Integer)
      M_Trhtyp = value
    End Set
  End Property
  Private M_Trhtyp As Integer

  Public Property Trhbilldt() As Date
    Get
      Return M_Trhbilldt
    End Get
    Set(ByVal value As Date)
      M_Trhbilldt = value
    End Set
  End Property
  Private M_Trhbilldt As Date

  ''' <summary>
  ''' Filled from the server in two places: Insertdata stores the add call's reply here, and GetTRct
  ''' copies the Trh_Vn column into it.
  ''' </summary>
  Public Property Trhvn() As Double
    Get
      Return M_Trhvn
    End Get
    Set(ByVal value As Double)
      M_Trhvn = value
    End Set
  End Property
  Private M_Trhvn As Double

  Public Property Trhsucod() As String
    Get
      Return M_Trhsucod
    End Get
    Set(ByVal value As String)
      M_Trhsucod = value
    End Set
  End Property
  Private M_Trhsucod As String

  Public Property Trhbc() As String
    Get
      Return M_Trhbc
    End Get
    Set(ByVal value As String)
      M_Trhbc = value
    End Set
  End Property
  Private M_Trhbc As String

  Public Property Trhbillno() As String
    Get
      Return M_Trhbillno
    End Get
    Set(ByVal value As String)
      M_Trhbillno = value
    End Set
  End Property
  Private M_Trhbillno As String

  Public Property Tdet() As String
    Get
      Return M_Tdet
    End Get
    Set(ByVal value As String)
      M_Tdet = value
    End Set
  End Property
  Private M_Tdet As String


  ''' <summary>
  ''' GetTRct sets this to say whether a header row was found. It is left unchanged when that call
  ''' throws.
  ''' </summary>
  Public Property TrhExists() As Boolean
    Get
      Return M_TrhExists
    End Get
    Set(ByVal value As Boolean)
      M_TrhExists = value
    End Set
  End Property
  Private M_TrhExists As Boolean

  Public Property TrhAdd() As Double
    Get
      Return M_TrhAdd
    End Get
    Set(ByVal value As Double)
      M_TrhAdd = value
    End Set
  End Property
  Private M_TrhAdd As Double

  Public Property Trhless() As Double
    Get
      Return M_TrhLess
    End Get
    Set(ByVal value As Double)
      M_TrhLess = value
    End Set
  End Property
  Private M_TrhLess As Double


  Public Property TrhTot() As Double
    Get
      Return M_TrhTot
    End Get
    Set(ByVal value As Double)
      M_TrhTot = value
    End Set
  End Property
  Private M_TrhTot As Double

  Public Property TrhCrp() As Integer
    Get
      Return M_TrhCrp
    End Get
    Set(ByVal value As Integer)
      M_TrhCrp = value
    End Set
  End Property
  Private M_TrhCrp As Integer

  Public Property TrhRtyp() As Boolean
    Get
      Return M_TrhRtyp
    End Get
    Set(ByVal value As Boolean)
      M_TrhRtyp = value
    End Set
  End Property
  Private M_TrhRtyp As Boolean
  Public Property TrhOrdNo() As String
    Get
      Return M_TrhOrdno
    End Get
    Set(ByVal value As String)
      M_TrhOrdno = value
    End Set
  End Property
  Private M_TrhOrdno As String


  ''' <summary>
  ''' Backed by M_Supnm rather than an M_Trh field. GetTRct loads it from the cu_name column.
  ''' </summary>
  Public Property TrhSupnm() As String
    Get
      Return M_Supnm
    End Get
    Set(ByVal value As String)
      M_Supnm = value
    End Set
  End Property
  Private M_Supnm As String
  Public Property TrhBrnm() As String
    Get
      Return M_Brnm
    End Get
    Set(ByVal value As String)
      M_Brnm = value
    End Set
  End Property
  Private M_Brnm As String
  Public Property TrhDisamt() As Double
    Get
      Return M_TrhDisamt
    End Get
    Set(ByVal value As Double)
      M_TrhDisamt = value
    End Set
  End Property
  Private M_TrhDisamt As Double

  Public Property TrhTaxamt() As Double
    Get
      Return M_TrhTaxamt
    End Get
    Set(ByVal value As Double)
      M_TrhTaxamt = value
    End Set
  End Property
  Private M_TrhTaxamt As Double

  Public Property TrhFri() As Double
    Get
      Return M_TrhFri
    End Get
    Set(ByVal value As Double)
      M_TrhFri = value
    End Set
  End Property
  Private M_TrhFri As Double
  Public Property TrhExp() As Double
    Get
      Return M_TrhExp
    End Get
    Set(ByVal value As Double)
      M_TrhExp = value
    End Set
  End Property
  Private M_TrhExp As Double
  Public Property Odisper() As Double
    Get
      Return M_odisper
    End Get
    Set(ByVal value As Double)
      M_odisper = value
    End Set
  End Property
  Private M_odisper As Double
  Public Property Coi() As Double
    Get
      Return M_Coi
    End Get
    Set(ByVal value As Double)
      M_Coi = value
    End Set
  End Property
  Private M_Coi As Double

  Public Property Adjdet() As String
    Get
      Return M_Adjdet
    End Get
    Set(ByVal value As String)
      M_Adjdet = value
    End Set
  End Property
  Private M_Adjdet As String
End Class

Public Class ClassTransferFn
  ''' <summary>
  ''' One ClassServer instance per ClassTransferFn, shared by every method below.
  ''' </summary>
  Dim Srv As New ClassServer
  Sub Insertdata(ByVal SpRctObj As ClassTransfer)
    Dim objStreamWriter As StringWriter
    Dim x As XmlSerializer
    Dim Vno As Double
    x = New XmlSerializer(GetType(ClassTransfer))
    objStreamWriter = New StringWriter()
    x.Serialize(objStreamWriter, SpRctObj)
    objStreamWriter.Close()
    Vno = Srv.fbAddtfr(objStreamWriter.ToString, m_Constring)
    ' A reply of 0 means the add failed, but the reply is still written to Trhvn. So after a
    ' failure Trhvn is 0, and after a reply of 125 it is 125.
    If Vno = 0 Then MessageBox.Show("not added")
    SpRctObj.Trhvn = Vno
  End Sub

  Public Function RPT_BILL(ByVal Billno As String, ByVal Brcod As String) As DataTable
    Dim Ds As New DataSet
    Dim rDs As New DataSet
    Try
      ' Any exception, including a DataSet with no Tables(0), returns Nothing without a message,
      ' so callers must check for Nothing.
      Ds = Srv.fvRptTransfer(m_Constring, Billno, Brcod)
      Return Ds.Tables(0)
    Catch ex As Exception
      Return Nothing
    End Try
  End Function
  Public Function RPT_PERFORMA(ByVal Billno As Double) As DataTable
    Dim Ds As New DataSet
    Dim rDs As New DataSet
    Try
      ' Same handling as RPT_BILL, except that the bill number is a Double and no branch code is
      ' passed.
      Ds = Srv.fvRptPERFORMA(m_Constring, Billno)
      Return Ds.Tables(0)
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  Function UpdatetFR(ByVal SpRctObj As ClassTransfer) As String
    Dim objStreamWriter As StringWriter
    Dim x As XmlSerializer
    x = New XmlSerializer(GetType(ClassTransfer))
    objStreamWriter = New StringWriter()
    x.Serialize(objStreamWriter, SpRctObj)
    objStreamWriter.Close()

  End Function

  Function checkduptfr(ByVal Vn As Double, ByVal Cod As String) As Double
    Dim Numvno As Double
    ' Arguments go to the server as Cod and then Vn, the reverse of this function's parameter
    ' order. There is no Try, so server errors reach the caller.
    Numvno = Srv.fsgetduptfr(m_Constring, Cod, Vn)
    Return Numvno
  End Function

  Public Function GetVouno() As Double
    Dim Numvno As Integer
    ' The reply is stored in an Integer before it is returned as a Double, so the caller always
    ' gets a whole number.
    Numvno = Srv.fDGetTfrVou(m_Constring)
    Return Numvno
  End Function


  Sub GetStockshow(ByRef Code As String, ByVal Sup As String, ByRef Dt As DataTable)
    Dim Ds As New DataSet
    Try
      Ds = Srv.fvGetStockforPret(m_Constring, Code, Sup)
      ' On an exception, Dt keeps whatever table the caller passed in.
      Dt = Ds.Tables(0)
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try
  End Sub
  Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassTransfer, ByRef Dt As DataTable)
    Dim Ds As New DataSet
    Dim Dit As New DataSet
    Try
      ' Header fields come from the returned Ds, but Dt comes from Dit, which is handed into the
      ' server call. If Dit ends up with no table, reading Dit.Tables(0) throws and is reported
      ' like any other error.
      Ds = Srv.fvGetTtfr(m_Constring, Vn, Dit)
      ' Only row 0 is read, and any further header rows are ignored. On an exception TrhExists is
      ' not touched, so it keeps its previous value.
      If Ds.Tables(0).Rows.Count > 0 Then
        Rctdata.Trhbc = RnullS(Ds.Tables(0).Rows(0).Item("Trh_brcod"))
        Rctdata.Trhsucod = RnullS(Ds.Tables(0).Rows(0).Item("Trh_cucod"))
        Rctdata.Trhvn = rnull(Ds.Tables(0).Rows(0).Item("Trh_Vn"))
        Rctdata.TrhSupnm = RnullS(Ds.Tables(0).Rows(0).Item("cu_name"))
        Rctdata.Trhbilldt = rNullD(Ds.Tables(0).Rows(0).Item("trh_dt"))
        Rctdata.TrhExists = True
      Else
        Rctdata.TrhExists = False
      End If
      Dt = Dit.Tables(0)
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try
  End Sub
  Sub GetTLPO(ByRef Cod As String, ByVal Dat As String, ByRef Dt As DataTable)
    Dim Ds As New DataSet
    Dim Dit As New DataSet
    Try
      ' The date string goes to the server before the code, the reverse of this method's parameter
      ' order.
      Ds = Srv.fvGetVEGLPO(m_Constring, Dat, Cod)
      Dt = Ds.Tables(0)
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try
  End Sub

End Class
