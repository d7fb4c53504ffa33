' Defines ClassUser, which holds one user record's values, and ClassUserFn, which reads and writes
' them through ClassServer with the shared m_Constring. Adding a user sends the whole object as
' one XML string from XmlSerializer. The two lookups copy the first returned row into a
' caller-supplied ClassUser, trimming each text column, and set UsrExists. Rights are added,
' queried and deleted by separate server calls, and both delete calls treat any nonzero reply as
' success.
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' XmlSerializer, used by Insertdata below, ignores this attribute and writes every public
''' read/write property, including UsrPwd and CardPwd.
''' </summary>
<Serializable()> _
Public Class ClassUser
  Public Property UsrName() As String
    Get
      Return mvarUsrName
    End Get
    Set(ByVal value As String)
      mvarUsrName = value

    End Set
  End Property
  Private mvarUsrName As String
  Public Property UsrPwd() As String
    Get
      Return mvarUsrPwd
    End Get
    Set(ByVal value As String)
      mvarUsrPwd = value

    End Set
  End Property
  Private mvarUsrPwd As String
  Public Property UsrMenurights() As String
    Get
      Return mvarUsrMenurights
    End Get
    Set(ByVal value As String)
      mvarUsrMenurights = value

    End Set
  End Property
  Private mvarUsrMenurights As String
  Public Property UsrEditrights() As String
    Get
      Return mvarUsrEditrights
    End Get
    Set(ByVal value As String)
      mvarUsrEditrights = value

    End Set
  End Property
  Private mvarUsrEditrights As String
  Public Property UsrBranch() As String
    Get
      Return mvarUsrBranch
    End Get
    Set(ByVal value As String)
      mvarUsrBranch = value

    End Set
  End Property
  Private mvarUsrBranch As String
  Public Property Usrcancelrights() As String
    Get
      Return mvarUsrcancelrights
    End Get
    Set(ByVal value As String)
      mvarUsrcancelrights = value

    End Set
  End Property
  Private mvarUsrcancelrights As String
  Public Property UsrCopyrights() As String
    Get
      Return mvarUsrCopyrights
    End Get
    Set(ByVal value As String)
      mvarUsrCopyrights = value

    End Set
  End Property
  Private mvarUsrCopyrights As String
  ''' <summary>
  ''' A Short, unlike the String rights fields above. Neither lookup method fills it, so it stays 0
  ''' unless a caller sets it.
  ''' </summary>
  Public Property Usreditdata() As Short
    Get
      Return mvarUsreditdata
    End Get
    Set(ByVal value As Short)
      mvarUsreditdata = value

    End Set
  End Property
  Private mvarUsreditdata As Short
  Public Property UsrExists() As Boolean
    Get
      Return mvarUsrExists
    End Get
    Set(ByVal value As Boolean)
      mvarUsrExists = value

    End Set
  End Property
  Private mvarUsrExists As Boolean
  ''' <summary>
  ''' Both lookup methods set this to True for every user they find, whatever the row contains.
  ''' </summary>
  Public Property ResstrictPerformaBilling() As Boolean
    Get
      Return mvarResstrictPerformaBilling
    End Get
    Set(ByVal value As Boolean)
      mvarResstrictPerformaBilling = value

    End Set
  End Property
  Private mvarResstrictPerformaBilling As Boolean
  Public Property UsrTyp() As Integer
    Get
      Return mvarUsrTyp
    End Get
    Set(ByVal value As Integer)
      mvarUsrTyp = value
    End Set
  End Property
  Private mvarUsrTyp As Integer
  ''' <summary>
  ''' Set only by GetUserRights, and kept separate from UsrExists, which the user lookups set.
  ''' </summary>
  Public Property UsrRightsExists() As Boolean
    Get
      Return mvarUsrRightsexist
    End Get
    Set(ByVal value As Boolean)
      mvarUsrRightsexist = value

    End Set
  End Property
  Private mvarUsrRightsexist As Boolean
  Public Property Cardno() As String
    Get
      Return mvarCardno
    End Get
    Set(ByVal value As String)
      mvarCardno = value
    End Set
  End Property
  Private mvarCardno As String
  Public Property Cardname() As String
    Get
      Return mvarCardname
    End Get
    Set(value As String)
      mvarCardname = value
    End Set
  End Property
  Private mvarCardname As String
  Public Property CardPwd() As String
    Get
      Return mvarCardPwd
    End Get
    Set(value As String)
      mvarCardPwd = value
    End Set
  End Property
  Private mvarCardPwd As String
End Class

Public Class ClassUserFn
  ''' <summary>
  ''' One ClassServer instance per ClassUserFn, shared by every method below.
  ''' </summary>
  Dim Srv As New ClassServer
  Sub Insertdata(ByVal UserDataObj As ClassUser)
    Dim objStreamWriter As StringWriter
    Dim x As XmlSerializer
    Dim Bval As Boolean
    x = New XmlSerializer(GetType(ClassUser))
    objStreamWriter = New StringWriter()
    x.Serialize(objStreamWriter, UserDataObj)
    objStreamWriter.Close()
    Bval = Srv.fbAddUser(objStreamWriter.ToString, m_Constring)
    If Bval = False Then MessageBox.Show("not added")
  End Sub

  Public Function GetUserRights(ByRef UserName As String, ByVal Ucod As String, ByVal Umenu As String, ByVal Userdata As ClassUser) As DataTable
    Dim Ds As New DataSet
    Try
      ' Umenu is passed before Ucod, the reverse of this function's parameter order.
      ' UsrRightsExists is True when at least one row comes back. On an exception the flag is left
      ' unchanged and Nothing is returned.
      Ds = Srv.fvGetUserRights(m_Constring, UserName, Umenu, Ucod)
      If Ds.Tables(0).Rows.Count > 0 Then
        Userdata.UsrRightsExists = True
      Else
        Userdata.UsrRightsExists = False
      End If
      Return Ds.Tables(0)
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
      Return Nothing
    End Try
  End Function

  Public Function GetVEGPRODUCTS() As DataTable
    Dim Ds As New DataSet
    Try
      Ds = Srv.fvGetVEGFILECREATE(m_Constring)
      Return Ds.Tables(0)
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
      Return Nothing
    End Try
  End Function
  Sub GetUser(ByRef UserName As String, ByVal Userdata As ClassUser)
    Dim Ds As New DataSet
    Try
      Ds = Srv.fvGetUser(m_Constring, UserName)
      ' Only row 0 is used. Text columns pass through RnullS and then Trim, so surrounding spaces
      ' are removed before the values are stored.
      If Ds.Tables(0).Rows.Count > 0 Then
        Userdata.UsrName = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sUsername")))
        Userdata.UsrBranch = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sBrCode")))
        Userdata.Usrcancelrights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cCancelRights")))
        Userdata.UsrCopyrights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cCopyRights")))
        Userdata.UsrEditrights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cEditRights")))
        Userdata.UsrMenurights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sMenuRights")))
        Userdata.UsrPwd = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sPassword")))
        Userdata.UsrTyp = rnull(Ds.Tables(0).Rows(0).Item("usr_typ"))
        Userdata.ResstrictPerformaBilling = True
        Userdata.CardPwd = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cardpwd")))
        Userdata.Cardname = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cardname")))
        Userdata.Cardno = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cardno")))
        Userdata.UsrExists = True
        ' Copies the row's dt column into the module-level m_Date. This runs after UsrExists is
        ' set to True, so if this assignment throws, the user still counts as found and the error
        ' is shown in a message box.
        m_Date = Ds.Tables(0).Rows(0).Item("dt")
      Else
        Userdata.UsrExists = False
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try
  End Sub
  Sub GetCARDUser(ByRef UserName As String, ByVal CARDNO As String, ByVal PWD As String, ByVal Userdata As ClassUser)
    Dim Ds As New DataSet
    Try
      ' Same column mapping as GetUser, but the card number and password are also sent to the
      ' server, and m_Date is not updated.
      Ds = Srv.fvGetCARDUser(m_Constring, UserName, CARDNO, PWD)
      If Ds.Tables(0).Rows.Count > 0 Then
        Userdata.UsrName = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sUsername")))
        Userdata.UsrBranch = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sBrCode")))
        Userdata.Usrcancelrights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cCancelRights")))
        Userdata.UsrCopyrights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cCopyRights")))
        Userdata.UsrEditrights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cEditRights")))
        Userdata.UsrMenurights = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sMenuRights")))
        Userdata.UsrPwd = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_sPassword")))
        Userdata.UsrTyp = rnull(Ds.Tables(0).Rows(0).Item("usr_typ"))
        Userdata.ResstrictPerformaBilling = True
        Userdata.CardPwd = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cardpwd")))
        Userdata.Cardname = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cardname")))
        Userdata.Cardno = Trim(RnullS(Ds.Tables(0).Rows(0).Item("usr_cardno")))
        Userdata.UsrExists = True
      Else
        Userdata.UsrExists = False
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message + Environment.NewLine)
    End Try
  End Sub
  Function DeleteData(ByVal UserName As String) As Boolean
    Dim delP As Integer = Srv.fbDeleteUser(m_Constring, UserName)
    ' Any nonzero reply counts as deleted: 1 or 3 give True, and 0 gives False. This differs from
    ' the tax-file DeleteData, which needs exactly 1.
    If delP <> 0 Then Return True
    Return False
  End Function
  Sub InsertUserrights(ByVal Unm As String, ByVal Ucod As String, ByVal Umenu As String)
    Dim Bval As Boolean
    ' Name, code and menu are sent as separate arguments, not as XML. A False reply only shows a
    ' message, and nothing is returned to the caller.
    Bval = Srv.fbAddUserRights(Unm, Ucod, Umenu, m_Constring)
    If Bval = False Then MessageBox.Show("not added")
  End Sub

  Function Deleterights(ByVal UserName As String) As Boolean
    Dim delP As Integer = Srv.fbDeleteUserRights(m_Constring, UserName)
    ' Same nonzero rule as DeleteData, applied to the user's rights rows.
    If delP <> 0 Then Return True
    Return False
  End Function

End Class
