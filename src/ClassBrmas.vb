' Holds a branch code, name, two address lines, Brpl, an edit value and an existence flag in
' private fields behind public read/write properties. The class is marked Serializable, and
' XmlSerializer would write each property under its own name.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
<Serializable()> _
Public Class ClassBrmas
    Private mvarBrcod As String
    Private mvarBrnm As String
    Private mvarBrad1 As String
    Private mvarBrad2 As String
    Private mvarBrpl As String
    Private mvarBreditdata As Short
    Private mvarBrExists As Boolean
    Public Property BrExists() As Boolean
        Get
            ' Assigning to the property name sets the getter's return value, the same as Return.
            BrExists = mvarBrExists
        End Get
        Set(ByVal Value As Boolean)
            mvarBrExists = Value
        End Set
    End Property
    Public Property Breditdata() As Short
        Get
            Breditdata = mvarBreditdata
        End Get
        Set(ByVal Value As Short)
            mvarBreditdata = Value
        End Set
    End Property
    Public Property Brpl() As String
        Get
            Brpl = mvarBrpl
        End Get
        Set(ByVal Value As String)
            mvarBrpl = Value
        End Set
    End Property
    Public Property Brad2() As String
        Get
            Brad2 = mvarBrad2
        End Get
        Set(ByVal Value As String)
            mvarBrad2 = Value
        End Set
    End Property
    Public Property Brad1() As String
        Get
            Brad1 = mvarBrad1
        End Get
        Set(ByVal Value As String)
            mvarBrad1 = Value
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
    Public Property Brcod() As String
        Get
            Brcod = mvarBrcod
        End Get
        Set(ByVal Value As String)
            mvarBrcod = Value
        End Set
    End Property
End Class
