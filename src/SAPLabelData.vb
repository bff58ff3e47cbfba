''' <summary>
''' Splits a scanned label into a seven-character part name, the part ID looked up from that name,
''' and a four-character quantity. Only the string constructor runs this parsing. The first failure
''' is left as text in ErrorMsg, and ErrorMsg stays empty on success.
''' </summary>
Public Class SAPLabelData
    Private mBC As String = ""
    Private mPartName As String = ""
    Private mPartID As Long = 0
    Private mQty As Long = 0
    Private mError As String = ""
    ''' <summary>
    ''' BC must not be Nothing, because ProcessBC reads its Length directly. Assigning the BC
    ''' property later does not parse the label again.
    ''' </summary>
    Public Sub New(ByVal BC As String)
        mBC = BC
        mError = ""
        ProcessBC()
    End Sub
    Public Sub New()

    End Sub

    Public Property BC As String
        Get
            Return mBC
        End Get
        Set(ByVal value As String)
            mBC = value
        End Set
    End Property

    Public Property PartName() As String
        Get
            Return mPartName
        End Get
        Set(ByVal value As String)
            mPartName = value
        End Set
    End Property

    Public Property ErrorMsg() As String
        Get
            Return mError
        End Get
        Set(ByVal value As String)
            mError = value
        End Set
    End Property
    Public Property PartID() As Long
        Get
            Return mPartID
        End Get
        Set(ByVal value As Long)
            mPartID = value
        End Set
    End Property

    Public Property Quantity() As Long
        Get
            Return mQty
        End Get
        Set(ByVal value As Long)
            mQty = value
        End Set
    End Property
    Private Sub ProcessBC()
        ' More than ten characters guarantees that positions 8 to 11 exist. For example, a label
        ' ABC1234 followed by 0025 gives the part name ABC1234 and passes the quantity text 0025
        ' to GetValue.
        If BC.Length > 10 Then
            mPartName = Mid(BC, 1, 7)
            mPartID = GetPartID(mPartName)
            If mPartID <> 0 Then
                mQty = CLng(GetValue(Mid(BC, 8, 4)))
                If mQty > 0 Then
                Else
                    mError = "Invalid Quantity"
                End If
            Else
                mError = "SAP Part Not Found"
            End If
        Else
            mError = "Invalid Scanned Data"
        End If
    End Sub
End Class
