''' <summary>
''' Pairs an ID with a display name and optional work instructions. ToString returns only the name,
''' so controls that display items through ToString show the name while the ID stays with the
''' object.
''' </summary>
Public Class ListItem

    Sub New(ByVal ID As String, ByVal Name As String)
        mID = ID
        mName = Name
    End Sub

    Sub New(ByVal ID As String, ByVal Name As String, ByVal WorkInstructions As String)
        mID = ID
        mName = Name
        mWorkInstructions = WorkInstructions
    End Sub

    Sub New()
        'Do Nothing
    End Sub

    Private mID As String

    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal value As String)
            mID = value
        End Set
    End Property

    Private mName As String

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    ''' <summary>
    ''' This starts as an empty string, so the two-argument and empty constructors leave
    ''' WorkInstructions non-Nothing, unlike ID and Name.
    ''' </summary>
    Private mWorkInstructions As String = ""

    Public Property WorkInstructions() As String
        Get
            Return mWorkInstructions
        End Get
        Set(ByVal value As String)
            mWorkInstructions = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return mName
    End Function

End Class
