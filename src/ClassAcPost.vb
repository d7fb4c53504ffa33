''' <summary>
''' A plain set of posting settings with no logic. Serializable covers every private field,
''' including the DataSet held in M_RctdetDs.
''' </summary>
<System.Serializable()> _
Public Class ClassAcPost
    ''' <summary>
    ''' Every field here is read and written only through its matching property. No member compares,
    ''' checks or combines two fields, so the settings can be assigned in any order or left unset.
    ''' </summary>
    Private M_OrRc As String
    Private M_Ordet As String
    Private M_OrExists As Boolean
    ''' <summary>
    ''' Because the class is marked Serializable, serialized data records each field by its declared
    ''' name. Renaming any of these private fields stops data written under the old name from
    ''' filling the renamed field.
    ''' </summary>
    Private M_CashSalesPost As String
    Private M_Pdt As String
    Private M_PurPost As String
    Private M_SalheadH As String
    Private M_SaldetH As String
    Private M_CreditH As String
    Private M_RctadjheadH As String
    Private M_RctadjdetH As String
    Private M_RepackheadH As String
    Private M_RepackdetH As String
    Private M_RctheadH As String
    Private M_RctdetH As String
    Private M_SRetheadH As String
    Private M_SRetdetH As String
    ''' <summary>
    ''' The RctDetDs setter stores the reference it is given. Changes the caller makes to that
    ''' DataSet afterwards are seen through this property.
    ''' </summary>
    Private M_RctdetDs As DataSet
    Private M_Srpaypost As String
    ''' <summary>
    ''' Stockvalue starts at 0 and OrExists starts at False. Each String setting is Nothing until it
    ''' is assigned.
    ''' </summary>
    Private M_StockValue As Double
    Private M_PretheadH As String
    Private M_PretDetH As String
    Private M_PretPost As String
    Private M_TfrPost As String
    ''' <summary>
    ''' VB identifiers are case-insensitive, so M_tfrheadH and a field named M_TfrheadH would be the
    ''' same name.
    ''' </summary>
    Private M_tfrheadH As String
    Private M_TfrDetH As String
    ''' <summary>
    ''' Each property below passes straight through to one private field and raises no change event.
    ''' Code that holds an earlier value will not see an update unless it reads the property again.
    ''' </summary>
    Public Property TfrDetH() As String
        Get
            ' Assigning to the property name inside Get sets the value the getter returns. Every
            ' getter in this class uses this style, and nothing else runs, so an unassigned String
            ' setting comes back as Nothing.
            TfrDetH = M_TfrDetH
        End Get
        Set(ByVal value As String)
            ' The setter stores any string as given, including Nothing or an empty string, with no
            ' trimming or checking. Any validation of these settings is left to the callers.
            M_TfrDetH = value
        End Set
    End Property

    Public Property TfrheadH() As String
        Get
            ' The getter reads the field with the lower-case m. Since VB ignores case, that
            ' spelling makes no difference to which field is bound.
            TfrheadH = M_tfrheadH
        End Get
        Set(ByVal value As String)
            M_tfrheadH = value
        End Set
    End Property


    Public Property TfrPost() As String
        Get
            TfrPost = M_TfrPost
        End Get
        Set(ByVal value As String)
            M_TfrPost = value
        End Set
    End Property


    Public Property PretPost() As String
        Get
            PretPost = M_PretPost
        End Get
        Set(ByVal value As String)
            M_PretPost = value
        End Set
    End Property
    Public Property PretDetH() As String
        Get
            PretDetH = M_PretDetH
        End Get
        Set(ByVal value As String)
            M_PretDetH = value
        End Set
    End Property
    ''' <summary>
    ''' The public name is PretheahH, while its field is M_PretheadH. Callers must use the property
    ''' name exactly as spelled.
    ''' </summary>
    Public Property PretheahH() As String
        Get
            PretheahH = M_PretheadH
        End Get
        Set(ByVal value As String)
            M_PretheadH = value
        End Set
    End Property
    ''' <summary>
    ''' The amount is kept as a Double with no rounding. For example, storing 0.1 + 0.2 holds about
    ''' 0.30000000000000004 rather than exactly 0.3, so comparisons against a stored value need a
    ''' tolerance.
    ''' </summary>
    Public Property Stockvalue() As Double
        Get
            Stockvalue = M_StockValue
        End Get
        Set(ByVal value As Double)
            M_StockValue = value
        End Set
    End Property
    Public Property Srpaypost() As String
        Get
            Srpaypost = M_Srpaypost
        End Get
        Set(ByVal value As String)
            M_Srpaypost = value
        End Set
    End Property
    Public Property RctDetDs() As DataSet
        Get
            ' The getter returns the same DataSet object the field holds. Rows a caller adds or
            ' deletes through the returned value change this setting as well, and DataSet.Copy
            ' gives a separate copy when one is needed.
            RctDetDs = M_RctdetDs
        End Get
        Set(ByVal value As DataSet)
            ' Assigning Nothing clears the setting, and later reads then return Nothing. Callers
            ' should check for Nothing before touching Tables.
            M_RctdetDs = value
        End Set
    End Property
    Public Property SRetDetH() As String
        Get
            SRetDetH = M_SRetdetH
        End Get
        Set(ByVal value As String)
            M_SRetdetH = value
        End Set
    End Property
    Public Property SRetheadH() As String
        Get
            SRetheadH = M_SRetheadH
        End Get
        Set(ByVal value As String)
            M_SRetheadH = value
        End Set
    End Property
    Public Property RctdetH() As String
        Get
            RctdetH = M_RctdetH
        End Get
        Set(ByVal value As String)
            M_RctdetH = value
        End Set
    End Property
    Public Property RctheadH() As String
        Get
            RctheadH = M_RctheadH
        End Get
        Set(ByVal value As String)
            M_RctheadH = value
        End Set
    End Property
    Public Property RepackdetH() As String
        Get
            RepackdetH = M_RepackdetH
        End Get
        Set(ByVal value As String)
            M_RepackdetH = value
        End Set
    End Property
    Public Property RepackheadH() As String
        Get
            RepackheadH = M_RepackheadH
        End Get
        Set(ByVal value As String)
            M_RepackheadH = value
        End Set
    End Property

    Public Property RctadjdetH() As String
        Get
            RctadjdetH = M_RctadjdetH
        End Get
        Set(ByVal value As String)
            M_RctadjdetH = value
        End Set
    End Property
    Public Property RctadjheadH() As String
        Get
            RctadjheadH = M_RctadjheadH
        End Get
        Set(ByVal value As String)
            M_RctadjheadH = value
        End Set
    End Property

    Public Property CreditH() As String
        Get
            CreditH = M_CreditH
        End Get
        Set(ByVal value As String)
            M_CreditH = value
        End Set
    End Property
    Public Property SaldetH() As String
        Get
            SaldetH = M_SaldetH
        End Get
        Set(ByVal value As String)
            M_SaldetH = value
        End Set
    End Property
    Public Property SalheadH() As String
        Get
            SalheadH = M_SalheadH
        End Get
        Set(ByVal value As String)
            M_SalheadH = value
        End Set
    End Property
    Public Property PurPost() As String
        Get
            PurPost = M_PurPost
        End Get
        Set(ByVal value As String)
            M_PurPost = value
        End Set
    End Property
    Public Property Pdt() As String
        Get
            Pdt = M_Pdt
        End Get
        Set(ByVal value As String)
            M_Pdt = value
        End Set
    End Property
    Public Property CashSalespost() As String
        Get
            CashSalespost = M_CashSalesPost
        End Get
        Set(ByVal value As String)
            M_CashSalesPost = value
        End Set
    End Property
    Public Property Ordet() As String
        Get
            Ordet = M_Ordet
        End Get
        Set(ByVal value As String)
            M_Ordet = value
        End Set
    End Property
    ''' <summary>
    ''' This flag is kept apart from OrRc and Ordet: setting either string leaves it unchanged. Code
    ''' that relies on the flag must set it in step with those strings.
    ''' </summary>
    Public Property OrExists() As Boolean
        Get
            OrExists = M_OrExists
        End Get
        Set(ByVal value As Boolean)
            M_OrExists = value
        End Set
    End Property
    Public Property OrRc() As String
        Get
            OrRc = M_OrRc
        End Get
        Set(ByVal value As String)
            M_OrRc = value
        End Set
    End Property

    ''' <summary>
    ''' VB callers may write this name in any casing. Case-sensitive languages and exact-match
    ''' reflection lookups such as Type.GetProperty must use CreditsalePOst, with the capital O,
    ''' exactly as spelled.
    ''' </summary>
    Public Property CreditsalePOst() As String
        Get
            CreditsalePOst = m_CreditsalePost
        End Get
        Set(ByVal value As String)
            ' Like the other setters, this one overwrites the previous value outright, so the last
            ' assignment wins.
            m_CreditsalePost = value
        End Set
    End Property

    ''' <summary>
    ''' This field is declared after the property that uses it. Field order does not matter to VB.
    ''' </summary>
    Private m_CreditsalePost As String
End Class
