' Holds a code, description, a Double under CPTTXPER, an existence flag and an edit value as
' properties, along with a group of private String and Object fields. It has no methods and no
' Serializable attribute, though XmlSerializer can write public read/write properties without that
' attribute.
Imports System
Imports System.Xml.Serialization

Public Class ClassTaxfile
	''' <summary>
	''' Private, so XmlSerializer never writes it.
	''' </summary>
	Private Srv As New ClassServer
	Private CPT_COD, CPT_DES As String
	Private CPT_PER As Double
	Private CPT_EXIST As Boolean
	Private CPT_EDIT As Integer
	Property CPTEDIT() As Integer
		Get
			Return (CPT_EDIT)
		End Get
		Set(ByVal Value As Integer)
			CPT_EDIT = Value
		End Set
	End Property
	Property CPTTXPER() As Double
		Get
			Return (CPT_PER)
		End Get
		Set(ByVal Value As Double)
			CPT_PER = Value
		End Set
	End Property
	Property CExist() As Boolean
		Get
			Return (CPT_EXIST)
		End Get
		Set(ByVal Value As Boolean)
			CPT_EXIST = Value
		End Set
	End Property
	Property CPTCODE() As String
		Get
			Return (CPT_COD)
		End Get
		Set(ByVal Value As String)
			CPT_COD = Value
		End Set
	End Property
	Property CPT_DESC() As String
		Get
			Return (CPT_DES)
		End Get
		Set(ByVal Value As String)
			CPT_DES = Value
		End Set
	End Property
    ''' <summary>
    ''' No property in this class exposes these fields, so neither callers nor XmlSerializer can
    ''' reach them. Two of them, mvarCgstPuac and mvarIgstPrAc, are typed Object rather than String.
    ''' </summary>
    Private mvarSac, mvarPuAc, mvarSrtAc, mvarPrAc, mvarSgstAc, mvarCgstAc, mvarIgstAc As String 'local copy
    Private mvarSGstPuAc As String 'local copy
    Private mvarCgstPuac As Object 'local copy
    Private mvarIGstPuac As String 'local copy
    Private mvarSgstSrac As String 'local copy
    Private mvarCgstSrAc As String 'local copy
    Private mvarIgstSrac As String 'local copy
    Private mvarSgstPrac As String 'local copy
    Private mvarCgstPrAc As String 'local copy
    Private mvarIgstPrAc As Object 'local copy
    Private mvarIGstsaAc As String 'local copy
    Private mvarIgstPuStac As String 'local copy
    Private mvarIgstSrStAc As String 'local copy
    Private mvarIgstPrStAc As String 'local copy
End Class
