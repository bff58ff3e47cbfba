''' <summary>
''' Holds six string fields of one scan action and converts them to and from a single
''' comma-separated record. The string constructor reads the fields by position, and ToString joins
''' them back in that same order, so the two form a round trip. Fields can also be set through the
''' six-argument constructor or one at a time through the properties.
''' </summary>
Public Class ActionObject

    Sub New(ByVal StringData As String)
        ' A field that contains a comma shifts every later field. Fewer than six parts raises an
        ' IndexOutOfRangeException, and any parts after the sixth are ignored. For example,
        ' "A,1,S,P,B,I" gives Action "A" and ItemScanData "I".
        Dim Splitres() As String = StringData.Split(","c)
        mAction = Splitres(0)
        mPort = Splitres(1)
        mStationID = Splitres(2)
        mPartScanData = Splitres(3)
        mBadgeScanData = Splitres(4)
        mItemScanData = Splitres(5)
    End Sub

    Sub New(ByVal Action As String, ByVal Port As String, ByVal StationID As String, ByVal PartScanData As String, ByVal BadgeScanData As String, ByVal ItemScanData As String)
        mAction = Action
        mPort = Port
        mStationID = StationID
        mPartScanData = PartScanData
        mBadgeScanData = BadgeScanData
        mItemScanData = ItemScanData
    End Sub

    ''' <summary>
    ''' This leaves every field Nothing. VB's &amp; operator treats Nothing as empty, so ToString
    ''' then returns ",,,,,".
    ''' </summary>
    Sub New()
        'Do Nothing
    End Sub

    Private mAction As String

    Public Property Action() As String
        Get
            Return mAction
        End Get
        Set(ByVal value As String)
            mAction = value
        End Set
    End Property

    Private mPort As String

    Public Property Port() As String
        Get
            Return mPort
        End Get
        Set(ByVal value As String)
            mPort = value
        End Set
    End Property

    Private mStationID As String

    Public Property StationID() As String
        Get
            Return mStationID
        End Get
        Set(ByVal value As String)
            mStationID = value
        End Set
    End Property

    Private mPartScanData As String

    Public Property PartScanData() As String
        Get
            Return mPartScanData
        End Get
        Set(ByVal value As String)
            mPartScanData = value
        End Set
    End Property

    Private mBadgeScanData As String

    Public Property BadgeScanData() As String
        Get
            Return mBadgeScanData
        End Get
        Set(ByVal value As String)
            mBadgeScanData = value
        End Set
    End Property

    Private mItemScanData As String

    Public Property ItemScanData() As String
        Get
            Return mItemScanData
        End Get
        Set(ByVal value As String)
            mItemScanData = value
        End Set
    End Property

    Public Overrides Function ToString() As String

        ' The field order must match the splitting constructor, or parsing this output would
        ' assign values to the wrong properties.
        Return mAction & "," & mPort & "," & mStationID & "," & mPartScanData & "," & mBadgeScanData & "," & mItemScanData

    End Function
End Class
