' Adds, reads and deletes ClassPrmas records through a caller-supplied ClassServer using
' m_AcConstring. Add_Profit sends the object as XML text, Get_Profit copies the first returned row
' back, and Del_profit turns the server's integer result into a Boolean.
Imports System.IO
Imports System.Xml.Serialization
Public Class ClassPrmasFn

    Public Sub Add_Profit(ByVal tblDataObj As ClassPrmas, ByVal Srv As ClassServer)
        Dim Retval As Boolean
        Dim StringWriter_Renamed As System.IO.StringWriter
        Dim XmlOutST As New System.Xml.Serialization.XmlSerializer(GetType(ClassPrmas))
        StringWriter_Renamed = New System.IO.StringWriter
        XmlOutST.Serialize(StringWriter_Renamed, tblDataObj)
        StringWriter_Renamed.Close()
        Retval = Srv.fbAdd_PROFIT(StringWriter_Renamed.ToString, m_AcConstring)
        If Not Retval Then
            MessageBox.Show("not added")
        End If
    End Sub


    Public Sub Get_Profit(ByRef Prcod As String, ByVal prdata As ClassPrmas, ByVal Srv As ClassServer)

        Dim ds11 As New DataSet
        Try
            ds11 = Srv.fvGet_PROFIT(m_AcConstring, Prcod)
            If ds11.Tables(0).Rows.Count > 0 Then
                ' Code and name are trimmed, so values padded in storage come back without
                ' surrounding spaces.
                prdata.Prcod = Trim(RnullS(ds11.Tables(0).Rows(0).Item("pr_cod")))
                prdata.Prnm = Trim(RnullS(ds11.Tables(0).Rows(0).Item("pr_nm")))
                prdata.Prsn = rnull(ds11.Tables(0).Rows(0).Item("pr_sn"))
                prdata.PrExists = True
            Else
                prdata.PrExists = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try

    End Sub

    Public Function Del_profit(ByVal Cod As String, ByVal Srv As ClassServer) As Boolean
        Dim Retval As Integer
        Retval = Srv.fiDel_PROFIT(m_AcConstring, Cod)
        ' Only a result of exactly 1 counts as success; 0, 2 or any other number gives False.
        If Retval = 1 Then
            Del_profit = True
        Else
            Del_profit = False
        End If

    End Function

End Class
