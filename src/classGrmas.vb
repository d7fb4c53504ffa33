''' <summary>
''' Holds one group master record for ClassGrmasFn, which serializes it to XML on save and fills it
''' from the first looked-up row. Each property simply stores and returns its private field, except
''' Greditdata. Greditdata is exposed as a String but stored as a Short: its setter runs CShort on
''' the text, so "3" stores 3, a non-numeric string throws InvalidCastException, and a number
''' outside -32768 to 32767 throws OverflowException. Its getter returns the number as text, so a
''' record that was never set reads "0".
''' </summary>
<Serializable()> _
Public Class ClassGrmas
#Region "Group master"
    Private mvarGrcod As String
    Private mvarGrnm As String
    Private mvarGrund As String
    Private mvarGrsn As Integer
    Private mvarGrtyp As Integer
    Private mvarGrsf As String
    Private mvarGrpl As String


    Private mvarGreditdata As Short
    Private mvarGrExists As Boolean

    Property Grcod() As String
        Get
            Return mvarGrcod
        End Get
        Set(ByVal value As String)
            mvarGrcod = value
        End Set
    End Property

    Property Grnm() As String
        Get
            Return mvarGrnm
        End Get
        Set(ByVal value As String)
            mvarGrnm = value
        End Set
    End Property

    Property Grund() As String
        Get
            Return mvarGrund
        End Get
        Set(ByVal value As String)
            mvarGrund = value
        End Set
    End Property

    Property Grsn() As Integer
        Get
            Return mvarGrsn
        End Get
        Set(ByVal value As Integer)
            mvarGrsn = value
        End Set
    End Property

    Property Grtyp() As Integer
        Get
            Return mvarGrtyp
        End Get
        Set(ByVal value As Integer)
            mvarGrtyp = value
        End Set
    End Property
    Property Grsf() As String
        Get
            Return mvarGrsf
        End Get
        Set(ByVal value As String)
            mvarGrsf = value
        End Set
    End Property
    Property Grpl() As String
        Get
            Return mvarGrpl
        End Get
        Set(ByVal value As String)
            mvarGrpl = value
        End Set
    End Property
    Property Greditdata() As String
        Get
            Return CStr(mvarGreditdata)
        End Get
        Set(ByVal value As String)
            mvarGreditdata = CShort(value)
        End Set
    End Property

    Property GrExists() As Boolean
        Get
            Return mvarGrExists
        End Get
        Set(ByVal value As Boolean)
            mvarGrExists = value
        End Set
    End Property
#End Region
   
End Class
