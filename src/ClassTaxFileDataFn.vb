' Moves tax-file records between ClassTaxfile objects and the server through ClassServer, using
' the shared m_Constring on each call. Inserts go as one XML string made by XmlSerializer. Reads
' copy the first returned row into the caller's ClassTaxfile and report the result through its
' CExist flag. Delete and validate turn the server's integer reply into a Boolean.
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassTaxFileDataFn
  Dim Srv As New ClassServer
  Sub Insertdata(ByVal AilDataObj As ClassTaxfile)
    Dim objStreamWriter As StringWriter
    Dim x As XmlSerializer
    Dim Bval As Boolean
    x = New XmlSerializer(GetType(ClassTaxfile))
    objStreamWriter = New StringWriter()
    x.Serialize(objStreamWriter, AilDataObj)
    ' Closing a StringWriter keeps its text, so ToString on the next line still returns the full
    ' XML.
    objStreamWriter.Close()
    Bval = Srv.fbADD_TXFILE(objStreamWriter.ToString, m_Constring)
    If Bval = False Then MessageBox.Show("not added")
  End Sub

  ''' <summary>
  ''' Fills taxdata from the first returned row only, and CExist reports whether any row came back.
  ''' If an exception occurs, CExist is set to False.
  ''' </summary>
  Sub Gettaxdata(ByRef Cucod As String, ByVal taxdata As ClassTaxfile)
    Dim Ds As New DataSet
    Try
      Ds = Srv.fvGetTaxMaS(m_Constring, Cucod)
      If Ds.Tables(0).Rows.Count > 0 Then
        taxdata.CPTCODE = RnullS(Ds.Tables(0).Rows(0).Item("pt_cod"))
        taxdata.CPT_DESC = RnullS(Ds.Tables(0).Rows(0).Item("pt_des"))
        taxdata.CPTTXPER = rnull(Ds.Tables(0).Rows(0).Item("pt_per"))
        taxdata.CExist = True
      Else
        taxdata.CExist = False
      End If

    Catch ex As Exception
      taxdata.CExist = False
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try


  End Sub
  Sub Gettaxper(ByRef per As Double, ByVal taxdata As ClassTaxfile)
    Dim Ds As New DataSet
    Try
      ' The value passed in as per is sent as the lookup key. On a match, the returned tx_per
      ' replaces taxdata.CPTTXPER, and CExist follows the same rules as Gettaxdata.
      Ds = Srv.fvGetTxper(m_Constring, per)
      If Ds.Tables(0).Rows.Count > 0 Then
        taxdata.CPTTXPER = rnull(Ds.Tables(0).Rows(0).Item("tx_per"))
        taxdata.CExist = True
      Else
        taxdata.CExist = False
      End If

    Catch ex As Exception
      taxdata.CExist = False
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try

  End Sub
  Function DeleteData(ByVal Cucod As String) As Boolean
    Dim delP As Integer = Srv.fiDeleteTaxmas(m_Constring, Cucod)
    ' Only a reply of exactly 1 counts as success; 0, 2 or any other value gives False.
    If delP = 1 Then Return True
    Return False
  End Function

  Function ValidateData(ByVal Cucod As String) As Boolean
    Dim vData As Integer = Srv.fiVALIDATETaxmas(m_Constring, Cucod)
    ' Same exactly-1 rule as DeleteData: a reply of 2 is not treated as valid.
    If vData = 1 Then Return True
    Return False
  End Function

End Class
