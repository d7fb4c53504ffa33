' Reads, lists, adds and deletes state records through a ClassServer instance. ClassStateMas is
' the record that carries Code, Name, Sf and an Exist flag between the screen and the server.
' Inserts go out as XML text made by XmlSerializer, and reads come back as DataSets whose first
' table is either copied into the record or handed to the caller. Read failures show a message box
' instead of raising, so callers see Exist = False or an unchanged table.
Imports System
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Xml.Serialization
Public Class ClassStateMasFn
	''' <summary>
	''' Each instance creates its own ClassServer, and every call below passes it the shared
	''' connection string m_Constring.
	''' </summary>
	Private Srv As New ClassServer
	Public Sub Insertdata(ByVal GenDataObj As ClassGeneric)
		Dim Serializer As New XmlSerializer(GetType(ClassGeneric))
		Dim myWriter As New StringWriter()
		' The object becomes one XML string in memory; ToString is read after Close and still
		' returns the buffered text.
		Serializer.Serialize(myWriter, GenDataObj)
		myWriter.Close()
		Dim result As Boolean
		result = Srv.fbAddState(myWriter.ToString, m_Constring)
		' A False result only shows a message, and this Sub returns nothing the caller could test
		' for success.
		If result = False Then
			MessageBox.Show("not added")
		End If
	End Sub
	Public Sub GetStateMas(ByRef Code As String, ByVal gendata As ClassStateMas)
		Dim dsStateMas As New DataSet
		Try
			dsStateMas = Srv.fvGetState(m_Constring, Code)
			' Only the first row is read. With no rows, Exist becomes False and Code, Name and Sf
			' keep their earlier values.
			If dsStateMas.Tables(0).Rows.Count > 0 Then
				gendata.Code = RnullS(dsStateMas.Tables(0).Rows(0).Item("sc_cod"))
				gendata.Name = RnullS(dsStateMas.Tables(0).Rows(0).Item("sc_name"))
				gendata.Sf = RnullS(dsStateMas.Tables(0).Rows(0).Item("sc_sf"))
				gendata.Exist = True
			Else
				gendata.Exist = False
			End If
		Catch ex As Exception
			' Any exception, a missing table included, also leaves Exist = False after the
			' message.
			gendata.Exist = False
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub
	Public Sub GetStateMasall(ByRef Dt As DataTable, ByVal gendata As ClassStateMas)
		Dim dsStateMas As New DataSet
		Try
			dsStateMas = Srv.fvGetStateall(m_Constring)
			' If an exception occurs this assignment never runs, so Dt keeps whatever the caller
			' passed in.
			Dt = dsStateMas.Tables(0)

		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try

	End Sub
	Public Function GETNEWCODE() As String
		Dim codeId As String
		codeId = Srv.fSGetNewgmcode(m_Constring)
		Return codeId
	End Function
	Public Function DeleteData(ByVal Cucod As String) As Boolean
		Dim VarDummy As Integer
		VarDummy = Srv.fiDeleteGenmas(m_Constring, Cucod)
		' Only a return of exactly 1 counts as deleted; 0, 2 or any other value gives False.
		If VarDummy = 1 Then
			Return True
		Else
			Return False
		End If
	End Function

End Class
<Serializable()> Public Class ClassStateMas
	Private Srv As New ClassServer
	''' <summary>
	''' XmlSerializer writes only public read/write properties, so Srv and these backing fields
	''' reach the XML only through Sf, Code, Name, Exist, ID and CEDIT, which is Public by default.
	''' </summary>
	Private Sc_ID As Integer
	Private GE_NM As String
	Private GE_exist As Boolean
	Private GE_COD As String
	Private GE_GC As String
	Private GE_SCH As String
	Private GE_EDIT As Integer


	Public Property Sf() As String
		Get
			Return GE_SCH
		End Get
		Set(ByVal Value As String)
			GE_SCH = Value
		End Set
	End Property
	Public Property Code() As String
		Get
			Return GE_COD
		End Get
		Set(ByVal Value As String)
			GE_COD = Value
		End Set
	End Property
	Public Property Name() As String
		Get
			Return GE_NM
		End Get
		Set(ByVal Value As String)
			GE_NM = Value
		End Set
	End Property
	Public Property Exist() As Boolean
		Get
			Return GE_exist
		End Get
		Set(ByVal Value As Boolean)
			GE_exist = Value
		End Set
	End Property
	Public Property ID() As Integer
		Get
			Return Sc_ID
		End Get
		Set(ByVal Value As Integer)
			Sc_ID = Value
		End Set
	End Property
	Property CEDIT() As Integer
		Get
			Return (GE_EDIT)
		End Get
		Set(ByVal Value As Integer)
			GE_EDIT = Value
		End Set
	End Property

End Class
