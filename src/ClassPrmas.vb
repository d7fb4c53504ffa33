' Holds one record's code, name, serial number and existence flag. ClassPrmasFn.Get_Profit fills
' it from a server row, and ClassPrmasFn.Add_Profit serializes it to XML.
Option Strict Off
Option Explicit On
Imports System.Xml.Serialization
<Serializable()> Public Class ClassPrmas
    Dim mvarprcod As String
    Dim mvarPrnm As String
    Dim mvarPrsn As Integer
    Dim mvarPreditdata As Short

    Dim mvarPrExists As Boolean
    Public Property Prcod() As String
        Get
            Prcod = mvarprcod
        End Get
        Set(ByVal Value As String)
            mvarprcod = Value
        End Set
    End Property
    Public Property Prnm() As String
        Get

            Prnm = mvarPrnm
        End Get
        Set(ByVal Value As String)
            mvarPrnm = Value
        End Set
    End Property
    Public Property Prsn() As Integer
        Get

            Prsn = mvarPrsn
        End Get
        Set(ByVal Value As Integer)
            mvarPrsn = Value
        End Set
    End Property
    ''' <summary>
    ''' Get_Profit does not set Preditdata; it leaves this object only through the XML written by
    ''' Add_Profit.
    ''' </summary>
    Public Property Preditdata() As Short
        Get
            Preditdata = mvarPreditdata
        End Get
        Set(ByVal value As Short)
            mvarPreditdata = value
        End Set
    End Property

    Public Property PrExists() As Boolean
        Get

            PrExists = mvarPrExists

        End Get
        Set(ByVal Value As Boolean)
            mvarPrExists = Value
        End Set
    End Property
End Class
