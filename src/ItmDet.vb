''' <summary>
''' rt holds whole numbers only, while the other amounts are Double.
''' </summary>
Public Class ItmDet
    Private m_samt As Double
    Private m_csamt As Double
    Private m_rt As Integer
    Private m_txval As Double
    Private m_camt As Double
    ''' <summary>
    ''' iamt is the only amount declared Nullable, so it can hold Nothing, while the Double amounts
    ''' default to 0.
    ''' </summary>
    Private m_iamt As Nullable(Of Double)
    Public Property samt As Double
        Get
            Return m_samt
        End Get
        Set(ByVal value As Double)
            m_samt = value
        End Set
    End Property
    Public Property csamt As Double
        Get
            Return m_csamt
        End Get
        Set(ByVal value As Double)
            m_csamt = value
        End Set
    End Property
    Public Property rt As Integer
        Get
            Return m_rt
        End Get
        Set(ByVal value As Integer)
            m_rt = value
        End Set
    End Property
    Public Property txval As Double
        Get
            Return m_txval
        End Get
        Set(ByVal value As Double)
            m_txval = value
        End Set
    End Property
    Public Property camt As Double
        Get
            Return m_camt
        End Get
        Set(ByVal value As Double)
            m_camt = value
        End Set
    End Property
    ''' <summary>
    ''' Reading .Value while iamt is Nothing throws InvalidOperationException. Use HasValue or
    ''' GetValueOrDefault instead.
    ''' </summary>
    Public Property iamt As Nullable(Of Double)
        Get
            Return m_iamt
        End Get
        Set(ByVal value As Nullable(Of Double))
            m_iamt = value
        End Set
    End Property
End Class
