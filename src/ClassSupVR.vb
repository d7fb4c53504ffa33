' Moves ClassSV records between the screen and ClassServer, always using m_AcConstring. AddSv
' sends the record as XML together with a separate Det string and ComputerName(). GetSv fills the
' record from the first returned row and returns the whole table. Get_Vou fetches a number from
' fvGetLastSV. ClassSVFn keeps no server of its own, so each method needs a ClassServer from the
' caller.
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Xml.Serialization
Imports System.IO
<Serializable()> Public Class ClassSV

	Private mvarBrCod, mvarNar As String
	Private mvarVouno As Double
	Private mvarDet As String
	Private mvareditdata As Integer
	Private mvarVouExists As Boolean
	Private mvarLeDt As Date
	Private mvarBrnm, mvarColdet, mvarLern As String

	Public Property Lern() As String
		Get
			Lern = mvarLern
		End Get
		Set(ByVal Value As String)
			mvarLern = Value
		End Set
	End Property
	Public Property Ledt() As Date
		Get
			Ledt = mvarLeDt
		End Get
		Set(ByVal Value As Date)
			mvarLeDt = Value
		End Set
	End Property

	Public Property Coldet() As String
		Get
			Coldet = mvarColdet
		End Get
		Set(ByVal Value As String)
			mvarColdet = Value
		End Set
	End Property

	Public Property Brnm() As String
		Get
			Brnm = mvarBrnm
		End Get
		Set(ByVal Value As String)
			mvarBrnm = Value
		End Set
	End Property

	''' <summary>
	''' Exposed as Short but stored in an Integer; because only this property writes the field, the
	''' getter's conversion back to Short stays in range.
	''' </summary>
	Public Property editdata() As Short
		Get
			editdata = mvareditdata
		End Get
		Set(ByVal Value As Short)
			mvareditdata = Value
		End Set
	End Property

	Public Property Det() As String
		Get
			Det = mvarDet
		End Get
		Set(ByVal Value As String)
			mvarDet = Value
		End Set
	End Property
	Public Property Nar() As String
		Get
			Nar = mvarNar
		End Get
		Set(ByVal Value As String)
			mvarNar = Value
		End Set
	End Property
	Public Property Vouno() As Double
		Get
			Vouno = mvarVouno
		End Get
		Set(ByVal Value As Double)
			mvarVouno = Value
		End Set
	End Property
	Public Property Brcod() As String
		Get
			Brcod = mvarBrCod
		End Get
		Set(ByVal Value As String)
			mvarBrCod = Value
		End Set
	End Property
	Public Property VouExists() As Boolean
		Get
			VouExists = mvarVouExists
		End Get
		Set(ByVal Value As Boolean)
			mvarVouExists = Value
		End Set
	End Property
End Class

Public Class ClassSVFn
    ''' <summary>
    ''' Det goes to the server as its own argument, in addition to whatever the Det property of
    ''' tblDataObj holds inside the XML.
    ''' </summary>
    Public Sub AddSv(ByVal tblDataObj As ClassSV, ByVal Det As String, ByVal Srv As ClassServer)
        Try
            Dim result As Boolean
            Dim Serializer As New XmlSerializer(GetType(ClassSV))
            Dim myWriter As New StringWriter()

            Serializer.Serialize(myWriter, tblDataObj)
            myWriter.Close()
            result = Srv.fbAddSV(myWriter.ToString, Det, m_AcConstring, ComputerName())

            If result = False Then
                MessageBox.Show("Not Saved")
            End If
        Catch ex As Exception
            ' Inside a Catch, Err.Description holds the caught exception's message, so this shows
            ' the same text as ex.Message.
            MsgBox(Err.Description)
        End Try

    End Sub
    Public Sub GetSv(ByRef Vn As Double, ByVal Rctdata As ClassSV, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim dsRctpayData As New DataSet

        Try
            dsRctpayData = Srv.fvGetSV(m_AcConstring, Vn, ComputerName())
            If dsRctpayData.Tables(0).Rows.Count > 0 Then
                Rctdata.Brcod = RnullS(dsRctpayData.Tables(0).Rows(0).Item("le_bc"))
                Rctdata.Nar = RnullS(dsRctpayData.Tables(0).Rows(0).Item("na_nar"))
                ' le_dt is the only column assigned without RnullS. A null there makes the Date
                ' conversion throw; the Catch then shows the message and Dt is never set.
                Rctdata.Ledt = (dsRctpayData.Tables(0).Rows(0).Item("le_dt"))
                Rctdata.Brnm = RnullS(dsRctpayData.Tables(0).Rows(0).Item("br_nm"))
                Rctdata.Lern = RnullS(dsRctpayData.Tables(0).Rows(0).Item("le_rn"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If
            ' Dt is set on both the found and the not-found path, so callers get an empty table
            ' when VouExists is False.
            Dt = dsRctpayData.Tables(0)
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
        End Try

    End Sub
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim Vouno As Double
        ' There is no Try here, so a server error reaches the caller instead of a message box.
        Vouno = Srv.fvGetLastSV(m_AcConstring)
        Return Vouno
    End Function
End Class
