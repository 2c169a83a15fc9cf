''' <summary>
''' Two small data holders. MyList pairs a text name with an integer value, and its ToString returns
''' only the name. SWEEPPOINTAPI keeps x, y and z as three Double coordinates.
''' </summary>
Public Class MyList
    Private sName As String
    Private iID As Integer

    ''' <summary>
    ''' The default constructor starts with an empty name and a zero value, so ToString returns an
    ''' empty string rather than Nothing until a name is set.
    ''' </summary>
    Sub New()
        sName = ""
        iID = 0
    End Sub

    Sub New(ByVal Name As String, ByVal ID As Integer)
        sName = Name
        iID = ID
    End Sub

    Property Name() As String
        Get
            Return sName
        End Get

        Set(ByVal Name As String)
            sName = Name
        End Set

    End Property

    ''' <summary>
    ''' ItemData reads and writes the same integer that the two-argument constructor stores as ID.
    ''' </summary>
    Property ItemData() As Integer
        Get
            Return iID
        End Get

        Set(ByVal ID As Integer)
            iID = ID
        End Set

    End Property

    Overrides Function ToString() As String
        Return sName
    End Function

End Class

Public Class SWEEPPOINTAPI
    ''' <summary>
    ''' Each coordinate defaults to zero until its property is set.
    ''' </summary>
    Private m_x As Double
    Private m_y As Double
    Private m_z As Double
    Public Property x() As [Double]
        Get
            Return m_x
        End Get
        Set(ByVal value As [Double])
            m_x = value
        End Set
    End Property
    Public Property y() As [Double]
        Get
            Return m_y
        End Get
        Set(ByVal value As [Double])
            m_y = value
        End Set
    End Property
    Public Property z() As [Double]
        Get
            Return m_z
        End Get
        Set(ByVal value As [Double])
            m_z = value
        End Set
    End Property
End Class
