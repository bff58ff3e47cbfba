''' <summary>
''' Holds one status record: status text, SAPNumber, back and fore colors, three scan-enable flags,
''' a FocusOn name and CartStopText. It converts the record to and from a nine-field comma-separated
''' line. ToString writes the fields in the order the string constructor reads them, so a record
''' round-trips when no field contains a comma and both colors are yellow, black, red, green or
''' white. The private color helpers translate between those five colors and their upper-case names.
''' </summary>
Public Class StatusObject
    Private mStatus As String
    Private mSAPNumber As String
    Private mBackColor As Color
    Private mForeColor As Color
    Private mPartScanEnabled As Boolean
    Private mBadgeScanEnabled As Boolean
    Private mItemScanEnabled As Boolean
    Private mFocusOn As String
    Private mCartStopText As String

    ''' <summary>
    ''' Booleans become True or False. A string field that is Nothing, or a color outside the five
    ''' named ones, adds an empty field. Example: RUN,123,GREEN,BLACK,True,False,False,PART,Stop.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mStatus & "," & mSAPNumber & "," & _
                ColorToString(mBackColor) & "," & _
                ColorToString(mForeColor) & "," & _
                mPartScanEnabled & "," & _
                mBadgeScanEnabled & "," & _
                mItemScanEnabled & "," & _
                mFocusOn & "," & mCartStopText
    End Function

    Public Sub New(ByVal StringData As String)
        ' The line needs at least nine comma-separated parts or indexing throws. Extra parts are
        ' ignored, so a comma inside CartStopText cuts it short.
        Dim s() As String = StringData.Split(","c)
        mStatus = s(0)
        mSAPNumber = s(1)
        ' An unrecognised name, including an empty field, gives the default Color rather than an
        ' error.
        mBackColor = StringToColor(s(2))
        mForeColor = StringToColor(s(3))
        ' CBool throws on text that is neither a Boolean literal nor a number, so the True and
        ' False written by ToString read back.
        mPartScanEnabled = CBool(s(4))
        mBadgeScanEnabled = CBool(s(5))
        mItemScanEnabled = CBool(s(6))
        mFocusOn = s(7)
        mCartStopText = s(8)
    End Sub
    Public Sub New(ByVal Status As String, ByVal SAPNumber As String, ByVal BackColor As Color, ByVal ForeColor As Color, ByVal PartScanEnabled As Boolean, ByVal BadgeScanEnabled As Boolean, ByVal ItemScanEnabled As Boolean, ByVal FocusOn As String, ByVal CartStopText As String)
        mStatus = Status
        mSAPNumber = SAPNumber
        mBackColor = BackColor
        mForeColor = ForeColor
        mPartScanEnabled = PartScanEnabled
        mBadgeScanEnabled = BadgeScanEnabled
        mItemScanEnabled = ItemScanEnabled
        mFocusOn = FocusOn
        mCartStopText = CartStopText
    End Sub
    ''' <summary>
    ''' Leaves every field at its default: strings are Nothing, colors are empty and flags are
    ''' False.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Property Status() As String
        Get
            Return mStatus
        End Get
        Set(ByVal value As String)
            mStatus = value
        End Set
    End Property

    Public Property SAPNumber() As String
        Get
            Return mSAPNumber
        End Get
        Set(ByVal value As String)
            mSAPNumber = value
        End Set
    End Property
    ''' <summary>
    ''' ForColor exposes the fore color that ToString writes and the string constructor reads.
    ''' </summary>
    Public Property ForColor() As Color
        Get
            Return mForeColor
        End Get
        Set(ByVal value As Color)
            mForeColor = value
        End Set
    End Property
    Public Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Color)
            mBackColor = value
        End Set
    End Property
    Public Property PartScanEnabled() As Boolean
        Get
            Return mPartScanEnabled
        End Get
        Set(ByVal value As Boolean)
            mPartScanEnabled = value
        End Set
    End Property
    Public Property BadgeScanEnabled() As Boolean
        Get
            Return mBadgeScanEnabled
        End Get
        Set(ByVal value As Boolean)
            mBadgeScanEnabled = value
        End Set
    End Property
    Public Property ItemScanEnabled() As Boolean
        Get
            Return mItemScanEnabled
        End Get
        Set(ByVal value As Boolean)
            mItemScanEnabled = value
        End Set
    End Property
    Public Property FocusOn() As String
        Get
            Return mFocusOn
        End Get
        Set(ByVal value As String)
            mFocusOn = value
        End Set
    End Property
    Public Property CartStopText() As String
        Get
            Return mCartStopText
        End Get
        Set(ByVal value As String)
            mCartStopText = value
        End Set
    End Property
    ''' <summary>
    ''' Uses System.Drawing.Color equality, which also checks the name and known-color state. So a
    ''' yellow built from ARGB values does not match Color.Yellow and returns Nothing.
    ''' </summary>
    Private Function ColorToString(ByVal C As Color) As String
        If C = Color.Yellow Then
            Return "YELLOW"
        ElseIf C = Color.Black Then
            Return "BLACK"
        ElseIf C = Color.Red Then
            Return "RED"
        ElseIf C = Color.Green Then
            Return "GREEN"
        ElseIf C = Color.White Then
            Return "WHITE"
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Matching is case-sensitive, so only the upper-case names written by ColorToString are
    ''' recognised.
    ''' </summary>
    Private Function StringToColor(ByVal S As String) As Color
        If S = "YELLOW" Then
            Return Color.Yellow
        ElseIf S = "BLACK" Then
            Return Color.Black
        ElseIf S = "RED" Then
            Return Color.Red
        ElseIf S = "GREEN" Then
            Return Color.Green
        ElseIf S = "WHITE" Then
            Return Color.White
        End If
        Return Nothing
    End Function
End Class
