' Adds, reads and deletes supplier records through ClassServer, using ClassSupplier as the single
' record type for all of them. The three add methods serialize the same object to XML and differ
' only in which server call receives it. The readers either copy fields from the first row into
' the object or return the whole result table with only CSUEXIST set. Every server call uses
' m_Constring. Read failures become message boxes, not exceptions.
Imports System
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Xml.Serialization

Public Class ClassSupplierFn
	Private Srv As New ClassServer

	''' <summary>
	''' Sends the whole ClassSupplier as XML to fbADD_COMSUP; failure appears only as the message,
	''' because the Sub returns nothing.
	''' </summary>
	Public Sub ADD_COMSUP(ByVal ComSupDataObj As ClassSupplier)
		Dim Serializer As New XmlSerializer(GetType(ClassSupplier))
		Dim myWriter As New StringWriter()
		Serializer.Serialize(myWriter, ComSupDataObj)
		myWriter.Close()
		Dim result As Boolean
		result = Srv.fbADD_COMSUP(myWriter.ToString, m_Constring)
		If result = False Then
			MessageBox.Show("not added")
		End If
	End Sub
	Public Function GETNEWCODE() As String
		Dim codeId As String
		codeId = Srv.fSGetNewSUPcode(m_Constring)
		Return codeId
	End Function
	''' <summary>
	''' Serializes the object the same way as ADD_COMSUP, so both server calls receive identical XML
	''' for the same object.
	''' </summary>
	Public Sub ADD_COMSUP2(ByVal ComSupDataObj As ClassSupplier)
		Dim Serializer As New XmlSerializer(GetType(ClassSupplier))
		Dim myWriter As New StringWriter()
		Serializer.Serialize(myWriter, ComSupDataObj)
		myWriter.Close()
		Dim result As Boolean
		result = Srv.fbADD_COMSUP2(myWriter.ToString, m_Constring)
		If result = False Then
			MessageBox.Show("not added")
		End If
	End Sub
	Public Sub GetCOMSUP2(ByRef Cucod As String, ByVal Cusdata As ClassSupplier, ByRef Dt As DataTable)
		' Both DataSets are new instances. The server call receives dscomsup, the table is read
		' from it, and the returned set is not used.
		Dim dsCOMSUPdata, dscomsup As New DataSet
		Try
			dsCOMSUPdata = Srv.fvGetCOMSUP2(m_Constring, Cucod, dscomsup)

			' Dt is replaced even when it is empty, so CSUEXIST = False always comes with a
			' zero-row table. An exception leaves both Dt and CSUEXIST unchanged.
			Dt = dscomsup.Tables(0)
			If Dt.Rows.Count > 0 Then
				Cusdata.CSUEXIST = True
			Else
				Cusdata.CSUEXIST = False
			End If
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try

	End Sub
	''' <summary>
	''' Follows the same steps as GetCOMSUP2 but queries through fvGetCOMSUP.
	''' </summary>
	Public Sub GetCOMSUP(ByRef Cucod As String, ByVal Cusdata As ClassSupplier, ByRef Dt As DataTable)
		Dim dsCOMSUPdata, dscomsup As New DataSet
		Try
			dsCOMSUPdata = Srv.fvGetCOMSUP(m_Constring, Cucod, dscomsup)

			Dt = dscomsup.Tables(0)
			If Dt.Rows.Count > 0 Then
				Cusdata.CSUEXIST = True
			Else
				Cusdata.CSUEXIST = False
			End If
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try

	End Sub

	Public Sub ADD_SUPMAS(ByVal ComSupDataObj As ClassSupplier)
		Dim Serializer As New XmlSerializer(GetType(ClassSupplier))
		Dim myWriter As New StringWriter()
		Serializer.Serialize(myWriter, ComSupDataObj)
		myWriter.Close()
		Dim result As Boolean
		' A third destination for the same XML, sent to fbAddSupMas, with the same message-only
		' failure report.
		result = Srv.fbAddSupMas(myWriter.ToString, m_Constring)
		If result = False Then
			MessageBox.Show("not added")
		End If
	End Sub

	Public Sub GetSupMas(ByRef Cucod As String, ByVal CMldata As ClassSupplier)
		Dim dsCMldata As New DataSet
		Try
			dsCMldata = Srv.fvGetSupMas(m_Constring, Cucod)
			' Only the first row is copied. With no rows, only CSUEXIST changes and every other
			' property keeps its earlier value.
			If dsCMldata.Tables(0).Rows.Count > 0 Then
				' CSU_COD is never read back from the row, so the object keeps the code the caller
				' set before the lookup.
				CMldata.CSU_NM = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_nm"))
				CMldata.CSU_SF = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_sf"))
				CMldata.CSU_PN = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_pn"))
				CMldata.Csugst = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_gst"))
				CMldata.CSU_AD1 = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_ad1"))
				CMldata.CSU_AD2 = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_ad2"))
				CMldata.CSU_PL = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_pl"))
				CMldata.CSU_DY = RnullS(dsCMldata.Tables(0).Rows(0).Item("SU_DY"))
				CMldata.CSU_EMAIL = RnullS(dsCMldata.Tables(0).Rows(0).Item("SU_EMAIL"))
				CMldata.CSU_PH = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_ph"))
				CMldata.CSU_AC = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_ac"))
				CMldata.CSU_FAX = RnullS(dsCMldata.Tables(0).Rows(0).Item("SU_FAX"))
				' Trimmed after RnullS, so padding stored in SU_TIN never reaches CsuTin.
				CMldata.CsuTin = Trim(RnullS(dsCMldata.Tables(0).Rows(0).Item("SU_TIN")))
				' Numeric columns go through rnull instead of RnullS. Csuftyp is a String property
				' over an Integer field, so this value is converted once more when stored.
				CMldata.Csuftyp = rnull(dsCMldata.Tables(0).Rows(0).Item("su_ftyp"))
				CMldata.CsuPeriod = rnull(dsCMldata.Tables(0).Rows(0).Item("SU_period"))
				CMldata.CsuTerms = rnull(dsCMldata.Tables(0).Rows(0).Item("SU_terms"))
				CMldata.Sustate = RnullS(dsCMldata.Tables(0).Rows(0).Item("su_state"))
				CMldata.CSUEXIST = True
			Else
				CMldata.CSUEXIST = False
			End If
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub
	Public Function DltSupMas(ByVal Cucod As String) As Boolean
		Dim VarDummy As Integer
		' True only when the server call returns exactly 1; for example, a return of 0 or 2 gives
		' False.
		VarDummy = Srv.fiDeleteSupMas(m_Constring, Cucod)
		If VarDummy = 1 Then
			Return True
		Else
			Return False
		End If
	End Function

End Class
<Serializable()> Public Class ClassSupplier
	Private Srv As New ClassServer
    ''' <summary>
    ''' XmlSerializer ignores Srv and these private fields; only the public read/write properties
    ''' below, including those with no access modifier (Public by default), reach the XML the add
    ''' methods send.
    ''' </summary>
    Private CS_CCOD, SU_COD, SU_NM, SU_SF, SU_PN, SU_DY, SU_PH, SU_AD1, SU_AD2, SU_PL, SU_EMAIL, SU_FAX, SU_AC, _
               SU_TIN, SU_GST As String
    ''' <summary>
    ''' Holds a Boolean even though its property CCS_SCOD is typed String.
    ''' </summary>
    Private CS_SCOD As Boolean
    ''' <summary>
    ''' SU_FTYP is stored as Integer while Csuftyp exposes it as String.
    ''' </summary>
    Private SU_CRP, SU_EDIT, SU_TERMS, SU_PERIOD, SU_FTYP As Integer
	Private SU_DIS As Double
    Private CODE, COMSUPXML As String
    ''' <summary>
    ''' Set only by the readers in ClassSupplierFn: True when the lookup returned at least one row,
    ''' False for none.
    ''' </summary>
    Private CSU_EXIST As Boolean
    Private mvarSustate As String

    Public Property Sustate() As String
        Get
            Sustate = mvarSustate
        End Get
        Set(ByVal value As String)
            mvarSustate = value
        End Set
    End Property
	Public Property Csugst() As String
        Get
            Csugst = SU_GST
        End Get
        Set(ByVal value As String)
            SU_GST = value
        End Set
    End Property
	''' <summary>
	''' The getter turns the Integer into decimal text, and the setter converts the text back, so a
	''' value such as "3" is stored as 3 and reads back as "3".
	''' </summary>
	Public Property Csuftyp() As String
		Get
			Csuftyp = SU_FTYP
		End Get
		Set(ByVal value As String)
			SU_FTYP = value
		End Set
	End Property
    Public Property CsuTin() As String
        Get
            CsuTin = SU_TIN
        End Get
        Set(ByVal value As String)
            SU_TIN = value
        End Set
    End Property
    Public Property CsuTerms() As Integer
        Get
            CsuTerms = SU_TERMS
        End Get
        Set(ByVal value As Integer)
            SU_TERMS = value
        End Set
    End Property
    Public Property CsuPeriod() As Integer
        Get
            CsuPeriod = SU_PERIOD
        End Get
        Set(ByVal value As Integer)
            SU_PERIOD = value
        End Set
    End Property

    Public Property CSUEXIST() As Boolean
        Get
            CSUEXIST = CSU_EXIST
        End Get
        Set(ByVal value As Boolean)
            CSU_EXIST = value
        End Set
    End Property

	Property CSU_CRP() As Integer
		Get
			Return (SU_CRP)
		End Get
		Set(ByVal Value As Integer)
			SU_CRP = Value
		End Set
	End Property
	Property CSU_EDIT() As Integer
		Get
			Return (SU_EDIT)
		End Get
		Set(ByVal Value As Integer)
			SU_EDIT = Value
		End Set
	End Property
	Property CSU_DIS() As Double
		Get
			Return (SU_DIS)
		End Get
		Set(ByVal Value As Double)
			SU_DIS = Value
		End Set
	End Property

	Property CCODE() As String
		Get
			Return (CODE)
		End Get
		Set(ByVal Value As String)
			CODE = Value
		End Set
	End Property
	Property CCOMSUPXML() As String
		Get
			Return (COMSUPXML)
		End Get
		Set(ByVal Value As String)
			COMSUPXML = Value
		End Set
	End Property
	Property CCS_CCOD() As String
		Get
			Return (CS_CCOD)
		End Get
		Set(ByVal Value As String)
			CS_CCOD = Value
		End Set
	End Property
	''' <summary>
	''' The Boolean field is converted to text on the way out, so a read returns "True" or "False".
	''' </summary>
	Property CCS_SCOD() As String
		Get
			Return (CS_SCOD)
		End Get
		Set(ByVal Value As String)
			CS_SCOD = Value
		End Set
	End Property
	Property CSU_COD() As String
		Get
			Return (SU_COD)
		End Get
		Set(ByVal Value As String)
			SU_COD = Value
		End Set
	End Property
	Property CSU_NM() As String
		Get
			Return (SU_NM)
		End Get
		Set(ByVal Value As String)
			SU_NM = Value
		End Set
	End Property
    Property CSU_PH() As String
        Get
            Return (SU_PH)
        End Get
        Set(ByVal Value As String)
            SU_PH = Value
        End Set
    End Property
    Property CSU_SF() As String
        Get
            Return (SU_SF)
        End Get
        Set(ByVal Value As String)
            SU_SF = Value
        End Set
    End Property
    Property CSU_FAX() As String
        Get
            Return (SU_FAX)
        End Get
        Set(ByVal Value As String)
            SU_FAX = Value
        End Set
    End Property

    Property CSU_PN() As String
        Get
            Return (SU_PN)
        End Get
        Set(ByVal Value As String)
            SU_PN = Value
        End Set
    End Property
    Property CSU_DY() As String
        Get
            Return (SU_DY)
        End Get
        Set(ByVal Value As String)
            SU_DY = Value
        End Set
    End Property
    Property CSU_AD1() As String
        Get
            Return (SU_AD1)
        End Get
        Set(ByVal Value As String)
            SU_AD1 = Value
        End Set
    End Property
    Property CSU_AD2() As String
        Get
            Return (SU_AD2)
        End Get
        Set(ByVal Value As String)
            SU_AD2 = Value
        End Set
    End Property

    Property CSU_PL() As String
        Get
            Return (SU_PL)
        End Get
        Set(ByVal Value As String)
            SU_PL = Value
        End Set
    End Property
	Property CSU_EMAIL() As String
		Get
			Return (SU_EMAIL)
		End Get
		Set(ByVal Value As String)
			SU_EMAIL = Value
		End Set
	End Property
    Property CSU_AC() As String
        Get
            Return (SU_AC)
        End Get
        Set(ByVal Value As String)
            SU_AC = Value
        End Set
    End Property


End Class
