' Shared helpers for the station screens: duplicate checks, loading CompanySetup into MDI globals,
' permission checks, log and production inserts, production detail inserts or updates, and label
' printing. The database helpers build a parameterized SqlCommand on MDI.DBConn and open and close
' it through OpenDBConnection and CloseDBConnection. Inserts end with SELECT scope_identity() to
' hand back the new row ID. Errors are shown in a message box, and the method returns whatever
' value its result variable started with.
Imports System.Data.SqlClient

Module MainMod

    ''' <summary>
    ''' Returns True when the SAP number is free. With a non-empty ID, the record being edited is
    ''' left out of the count. For example, editing part 12, whose SAP number "A100" is used only by
    ''' part 12, counts 0 and returns True, while adding a new part with "A100" counts 1 and returns
    ''' False. If the query throws, OK keeps its starting True.
    ''' </summary>
    Public Function CheckDuplicatePart(ByVal ID As String, Number As String) As Boolean
        Dim cmd As New SqlCommand
        Dim SQLString As String
        Dim ReturnVal As Long = 0
        Dim OK As Boolean = True

        Try
            If ID <> "" Then
                'EDIT
                SQLString = "SELECT COUNT(ID) FROM Parts WHERE SAPNumber=@SAPNumber AND ID<>@ID"
                cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = Number
                cmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = GetValue(ID)
            Else
                'ADD
                SQLString = "SELECT COUNT(ID) FROM Parts WHERE SAPNumber=@SAPNumber"
                cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = Number
            End If

            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.CommandText = SQLString

            ' Any count above 0 marks a duplicate and turns the result to False.
            ReturnVal = cmd.ExecuteScalar()
            If ReturnVal > 0 Then OK = False

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseDBConnection()
            CheckDuplicatePart = OK
        End Try
    End Function

    ''' <summary>
    ''' Same rule as CheckDuplicatePart applied to the Items table: True means no other item uses
    ''' the SAP number, and a non-empty ID leaves that item's own row out of the count.
    ''' </summary>
    Public Function CheckDuplicateItem(ByVal ID As String, Number As String) As Boolean
        Dim cmd As New SqlCommand
        Dim SQLString As String
        Dim ReturnVal As Long = 0
        Dim OK As Boolean = True

        Try
            If ID <> "" Then
                'EDIT
                SQLString = "SELECT COUNT(ID) FROM Items WHERE SAPNumber=@SAPNumber AND ID<>@ID"
                cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = Number
                cmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = GetValue(ID)
            Else
                'ADD
                SQLString = "SELECT COUNT(ID) FROM Items WHERE SAPNumber=@SAPNumber"
                cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = Number
            End If

            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.CommandText = SQLString

            ReturnVal = cmd.ExecuteScalar()
            If ReturnVal > 0 Then OK = False

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseDBConnection()
            CheckDuplicateItem = OK
        End Try
    End Function

    ''' <summary>
    ''' Copies the first CompanySetup row into MDI globals: company contact and mail server details,
    ''' the badge requirement, label threshold, the connection and interval settings, the supervisor
    ''' password, listening address and ports, and the final station input and output addresses.
    ''' With no row, a message box appears and the globals keep their previous values.
    ''' </summary>
    Public Sub LoadCompanySetup()
        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.CommandText = "SELECT * FROM CompanySetup"
            cmd.Connection = MDI.DBConn

            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' HasRows guards the single Read, so only the first row is used when several exist.
            If dr.HasRows = True Then
                dr.Read()

                MDI.COMPANYNAME1 = dr("Name")
                MDI.COMPANYADDRESS1 = dr("Address1")
                MDI.COMPANYADDRESS2 = dr("Address2")
                MDI.COMPANYCITY = dr("City")
                MDI.COMPANYSTATE = dr("State")
                MDI.COMPANYZIP = dr("Zip")
                MDI.COMPANYPHONE = dr("Phone")
                MDI.COMPANYFAX = dr("Fax")
                MDI.COMPANYEMAIL = dr("Email")
                MDI.COMPANYWEBSITE = dr("Website")
                MDI.COMPANYEMAILHOST = dr("EmailServer")
                MDI.COMPANYEMAILUSER = dr("EmailServerUser")
                MDI.COMPANYEMAILPASSWORD = dr("EmailServerPassword")
                MDI.REQUIREOPERATORBADGEWI = dr("RequireOperatorBadgeWI")
                ' Numeric settings such as this one and the listening ports go through GetValue,
                ' so an empty or non-numeric value becomes 0; the other columns are assigned
                ' directly.
                MDI.LABELPRINTQTYTHRESHOLD = GetValue(dr("LabelQty"))

                MDI.WAGOLIVE = dr("WagoLive")
                MDI.WAGOIP = dr("WagoIP")
                MDI.WAGOPORT = dr("WagoPort")
                MDI.WAGOUNITID = dr("WagoUnitID")
                MDI.WAGOSCANINTERVAL = dr("WagoScanInterval")
                MDI.WAGOREADLENGTH = dr("WagoReadLength")

                MDI.SUPERVISORPASSWORD = dr("SupervisorPassword")

                MDI.SERVERLISTENINGIPAddress = dr("ServerListeningIP")
                MDI.SERVERLISTENINGPORT = GetValue(dr("ServerListeningPort"))
                MDI.CLIENTLISTENINGPORT = GetValue(dr("ClientListeningPort"))
                MDI.CLIENTSCANINTERVAL = GetValue(dr("ClientScanInterval"))

                MDI.FINALSTATIONTESTPASSINPUTADDRESS = dr("FinalStationPassInputAddress")
                MDI.FINALSTATIONCARTSENSORINPUTADDRESS = dr("FinalStationCartSensorInputAddress")
                MDI.FINALSTATIONCARTSTOPOUTPUTADDRESS = dr("FinalStationCartStopOutputAddress")

                dr.Close()
            Else
                MessageBox.Show("Unable to find Company Setup Record!", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True for a user whose type is Admin, and otherwise only when the user is linked to a
    ''' permission with this name. After an exception the function returns False, the default
    ''' Boolean result, and shows a generic connection message.
    ''' </summary>
    Public Function ValidatePermission(ByVal PermissionName As String) As Boolean
        Dim cmd As New SqlCommand
        Dim NumRows As Integer
        Dim AdminOK As Boolean
        Dim PermissionOK As Boolean

        Try
            ' Counts users with the current user name whose Type equals the UserType name 'Admin'.
            ' Exactly one match is needed, so a user name stored twice would count 2 and fail this
            ' check.
            cmd.CommandText = "SELECT COUNT([User].[ID]) FROM [User] LEFT JOIN [UserType] ON [User].[Type] = [UserType].[Name] WHERE [User].[UserName] = @UserName AND [UserType].[Name] = 'Admin'"
            cmd.Parameters.Add(New SqlParameter("@UserName", SqlDbType.VarChar)).Value = MDI.CURRENTUSER
            cmd.Connection = MDI.DBConn
            OpenDBConnection()
            NumRows = cmd.ExecuteScalar()
            If NumRows = 1 Then
                AdminOK = True
            Else
                AdminOK = False
            End If

            If AdminOK = False Then
                ' Reuses @UserName from the first query and adds @PermissionName. Again exactly
                ' one row must match, so a permission granted to the user twice counts 2 and the
                ' check returns False.
                cmd.CommandText = "SELECT COUNT([User].[ID]) FROM (([User] LEFT JOIN [UserPermissions] ON [User].[ID] = [UserPermissions].[UserID]) LEFT JOIN [Permission] ON [UserPermissions].[PermissionID] = [Permission].[ID]) WHERE [User].[UserName] = @UserName AND [Permission].[Name] = @PermissionName"
                cmd.Parameters.Add(New SqlParameter("@PermissionName", SqlDbType.VarChar)).Value = PermissionName
                NumRows = cmd.ExecuteScalar()
                If NumRows = 1 Then
                    PermissionOK = True
                Else
                    PermissionOK = False
                End If
            End If

            ValidatePermission = AdminOK Or PermissionOK
        Catch ex As Exception
            PermissionOK = False
            MessageBox.Show("Error connecting to Database. Check network connection and try again.", "Error Connecting To DB", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            CloseDBConnection()
        End Try
    End Function

    ''' <summary>
    ''' Returns the station's FileSuffix, with a NULL suffix read as an empty string through ISNULL.
    ''' An empty StationID skips the query and returns an empty string, and a non-numeric one
    ''' becomes ID 0 through GetValue.
    ''' </summary>
    Public Function GetStationTag(ByVal StationID As String) As String
        Dim cmd As New SqlCommand
        Dim Tag As String = ""

        Try
            If StationID <> "" Then
                Dim SQLString As String = "SELECT ISNULL(FileSuffix,'') AS FileSuffix FROM Stations WHERE ID=@ID"
                cmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = GetValue(StationID)

                OpenDBConnection()
                cmd.Connection = MDI.DBConn
                cmd.CommandText = SQLString

                Tag = cmd.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseDBConnection()
            GetStationTag = Tag
        End Try
    End Function

    ''' <summary>
    ''' Every helper in this module uses the shared MDI.DBConn and closes it in its Finally block,
    ''' except CreateProductionRecord_RightSideTrimPlate and CreateProductionRecord_RearEndCover,
    ''' which leave it open for their caller.
    ''' None of them should be called while a caller still has a reader or command in use on that
    ''' connection. Open is skipped when the connection is already open.
    ''' </summary>
    Public Sub OpenDBConnection()
        If MDI.DBConn.State <> ConnectionState.Open Then MDI.DBConn.Open()
    End Sub

    Public Sub CloseDBConnection()
        If MDI.DBConn.State = ConnectionState.Open Then MDI.DBConn.Close()
    End Sub

    ''' <summary>
    ''' This pair and the ones below repeat the check-before-open and check-before-close pattern,
    ''' each for its own MDI connection, so Open is never called on an open connection nor Close on
    ''' a closed one.
    ''' </summary>
    Public Sub OpenDBConnection2()
        If MDI.DBConn2.State <> ConnectionState.Open Then MDI.DBConn2.Open()
    End Sub

    Public Sub CloseDBConnection2()
        If MDI.DBConn2.State = ConnectionState.Open Then MDI.DBConn2.Close()
    End Sub

    Public Sub OpenDBConnection3()
        If MDI.DBConn3.State <> ConnectionState.Open Then MDI.DBConn3.Open()
    End Sub

    Public Sub CloseDBConnection3()
        If MDI.DBConn3.State = ConnectionState.Open Then MDI.DBConn3.Close()
    End Sub

    Public Sub OpenDBConnection4()
        If MDI.DBConn4.State <> ConnectionState.Open Then MDI.DBConn4.Open()
    End Sub

    Public Sub CloseDBConnection4()
        If MDI.DBConn4.State = ConnectionState.Open Then MDI.DBConn4.Close()
    End Sub

    Public Sub OpenDBConnection5()
        If MDI.DBConn5.State <> ConnectionState.Open Then MDI.DBConn5.Open()
    End Sub

    Public Sub CloseDBConnection5()
        If MDI.DBConn5.State = ConnectionState.Open Then MDI.DBConn5.Close()
    End Sub

    Public Sub OpenDBConnection6()
        If MDI.DBConn6.State <> ConnectionState.Open Then MDI.DBConn6.Open()
    End Sub

    Public Sub CloseDBConnection6()
        If MDI.DBConn6.State = ConnectionState.Open Then MDI.DBConn6.Close()
    End Sub

    Public Sub OpenDBConnection9()
        If MDI.DBConn9.State <> ConnectionState.Open Then MDI.DBConn9.Open()
    End Sub

    Public Sub CloseDBConnection9()
        If MDI.DBConn9.State = ConnectionState.Open Then MDI.DBConn9.Close()
    End Sub

    Public Sub OpenDBConnection10()
        If MDI.DBConn10.State <> ConnectionState.Open Then MDI.DBConn10.Open()
    End Sub

    Public Sub CloseDBConnection10()
        If MDI.DBConn10.State = ConnectionState.Open Then MDI.DBConn10.Close()
    End Sub

    ''' <summary>
    ''' Converts text to a Double, giving 0 for an empty or non-numeric string: "12.5" gives 12.5,
    ''' while "" and "N/A" give 0. Callers use it to fill BigInt parameters from text boxes and
    ''' strings.
    ''' </summary>
    Public Function GetValue(ByVal s As String) As Double
        Dim d As Double = 0

        If s <> "" Then
            If IsNumeric(s) Then
                d = s
            End If
        End If

        GetValue = d
    End Function

    ''' <summary>
    ''' Selects the first entry whose ListItem ID, as text, equals Data; for example, Data "7"
    ''' selects an entry with ID 7. With no match and AddAnyway True, a new ListItem built from Data
    ''' and "ITEM NOT IN LIST" is appended but not selected. With AddAnyway False, the combo is left
    ''' as it was.
    ''' </summary>
    Public Sub LoadItemInCombo(ByRef cb As ComboBox, ByVal Data As String, Optional ByVal AddAnyway As Boolean = True)
        Dim Found As Boolean = False
        For x As Integer = 0 To cb.Items.Count - 1
            If CType(cb.Items(x), ListItem).ID.ToString = Data Then
                cb.SelectedIndex = x
                Found = True
                Exit For
            End If
        Next
        If Not Found And AddAnyway Then cb.Items.Add(New ListItem(Data, "ITEM NOT IN LIST"))
    End Sub

    ''' <summary>
    ''' Writes a LogMain row stamped with the server time and the current user, and returns the new
    ''' row ID from scope_identity, or 0 when the insert fails.
    ''' </summary>
    Public Function LogSAPBCScan(ByVal BC As String, ByVal Badge As String, ByVal PartID As Long, ByVal PartName As String, ByVal Qty As Long, ByVal ErrorMsg As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long
        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO LogMain (LogDate,SAPBarcode,BadgeScan,PartID,PartName,Quantity,ErrorMsg,EnteredBy) VALUES (GETDATE(),@SAPBarcode,@BadgeScan,@PartID,@PartName,@Quantity,@ErrorMsg,@EnteredBy);SELECT scope_identity();"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@SAPBarcode", SqlDbType.VarChar)).Value = BC
            cmd.Parameters.Add(New SqlParameter("@BadgeScan", SqlDbType.VarChar)).Value = Badge
            cmd.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = PartID
            cmd.Parameters.Add(New SqlParameter("@PartName", SqlDbType.VarChar)).Value = PartName
            cmd.Parameters.Add(New SqlParameter("@Quantity", SqlDbType.BigInt)).Value = Qty
            cmd.Parameters.Add(New SqlParameter("@ErrorMsg", SqlDbType.VarChar)).Value = ErrorMsg
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

            ' scope_identity returns a numeric value, which is converted to Long here.
            ID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            LogSAPBCScan = ID
        End Try
    End Function

    ''' <summary>
    ''' Writes one LogStationScan row per station scan. ProcessScanStationPreAssembly keeps the
    ''' returned ID, 0 on failure, and passes it on as the production record's log ID.
    ''' </summary>
    Public Function LogStationScan(ByVal StationID As Long, ByVal BC As String, ByVal Badge As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long
        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO LogStationScan (LogDate,StationID,BCScan,BadgeScan,EnteredBy) VALUES (GETDATE(),@StationID,@BCScan,@BadgeScan,@EnteredBy);SELECT scope_identity();"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = StationID
            cmd.Parameters.Add(New SqlParameter("@BCScan", SqlDbType.VarChar)).Value = BC
            cmd.Parameters.Add(New SqlParameter("@BadgeScan", SqlDbType.VarChar)).Value = Badge
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

            ID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            LogStationScan = ID
        End Try
    End Function

    ''' <summary>
    ''' Creates a Production row and returns its ID, 0 on failure. BatchNumber and BatchTotal are
    ''' kept as text and appear together on the build label as the #XOFY# value.
    ''' </summary>
    Public Function CreateProductionRecord(ByVal PartID As Long, ByVal LogID As Long, ByVal EnteredBy As String, ByVal BatchNumber As String, ByVal BatchTotal As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long
        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO Production (PartID,MainLogID,BatchNumber,BatchTotal,EnteredDate,EnteredBy) VALUES (@PartID,@MainLogID,@BatchNumber,@BatchTotal,GETDATE(),@EnteredBy);SELECT scope_identity();"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@PartID", SqlDbType.VarChar)).Value = PartID
            cmd.Parameters.Add(New SqlParameter("@MainLogID", SqlDbType.BigInt)).Value = LogID
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy
            cmd.Parameters.Add(New SqlParameter("@BatchNumber", SqlDbType.VarChar)).Value = BatchNumber
            cmd.Parameters.Add(New SqlParameter("@BatchTotal", SqlDbType.VarChar)).Value = BatchTotal

            ID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            CreateProductionRecord = ID
        End Try
    End Function

    ''' <summary>
    ''' Creates a ProductionRightSideTrimPlate row and returns its ID, 0 if the insert fails. That
    ''' ID is the row SaveProduction_RightSideTrimPlate updates and PrintLabel_RightSideTrimPlate
    ''' prints, and the value ProcessItemScan later accepts as a scan.
    ''' </summary>
    Public Function CreateProductionRecord_RightSideTrimPlate(ByVal PartID As Long, ByVal ItemID As Long, ByVal LogID As Long, ByVal EnteredBy As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long
        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO ProductionRightSideTrimPlate (PartID,ItemID,MainLogID,EnteredDate,EnteredBy) VALUES (@PartID,@ItemID,@MainLogID,GETDATE(),@EnteredBy);SELECT scope_identity();"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@PartID", SqlDbType.VarChar)).Value = PartID
            cmd.Parameters.Add(New SqlParameter("@ItemID", SqlDbType.VarChar)).Value = ItemID
            cmd.Parameters.Add(New SqlParameter("@MainLogID", SqlDbType.BigInt)).Value = LogID
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            ID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally

            CreateProductionRecord_RightSideTrimPlate = ID
        End Try
    End Function

    ''' <summary>
    ''' Rear end cover counterpart of CreateProductionRecord_RightSideTrimPlate, writing
    ''' ProductionRearEndCover. Its ID is the one SaveProduction_RearEndCover,
    ''' PrintLabel_RearEndCover and ProcessItemScan work with.
    ''' </summary>
    Public Function CreateProductionRecord_RearEndCover(ByVal PartID As Long, ByVal ItemID As Long, ByVal LogID As Long, ByVal EnteredBy As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long
        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO ProductionRearEndCover (PartID,ItemID,MainLogID,EnteredDate,EnteredBy) VALUES (@PartID,@ItemID,@MainLogID,GETDATE(),@EnteredBy);SELECT scope_identity();"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@PartID", SqlDbType.VarChar)).Value = PartID
            cmd.Parameters.Add(New SqlParameter("@ItemID", SqlDbType.VarChar)).Value = ItemID
            cmd.Parameters.Add(New SqlParameter("@MainLogID", SqlDbType.BigInt)).Value = LogID
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            ID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally

            CreateProductionRecord_RearEndCover = ID
        End Try
    End Function

    ''' <summary>
    ''' Writes a PartScanLog row with the server time; no ID is returned, and a failure only shows a
    ''' message box.
    ''' </summary>
    Public Sub LogPartScan(ByVal PartName As String, ByVal Badge As String, ByVal Station As String, ByVal Screen As String)
        Dim cmd As New SqlCommand

        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO PartScanLog (ScanDate,Part,Badge,Station,Screen) VALUES (GETDATE(),@Part,@Badge,@Station,@Screen)"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@Part", SqlDbType.VarChar)).Value = PartName
            cmd.Parameters.Add(New SqlParameter("@Badge", SqlDbType.VarChar)).Value = Badge
            cmd.Parameters.Add(New SqlParameter("@Station", SqlDbType.VarChar)).Value = Station
            cmd.Parameters.Add(New SqlParameter("@Screen", SqlDbType.VarChar)).Value = Screen

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the ID of a part with this SAP number. With no match, ExecuteScalar returns Nothing,
    ''' which converts to 0; with several matches, the ID of the first returned row is used.
    ''' </summary>
    Public Function GetPartID(ByVal PartName As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long = 0
        Try
            cmd.CommandText = "SELECT ISNULL(ID,0) FROM Parts WHERE SAPNumber=@SAPNumber"
            cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = PartName
            cmd.Connection = MDI.DBConn
            OpenDBConnection()
            ID = cmd.ExecuteScalar()

        Catch ex As Exception
            MessageBox.Show("Error connecting to Database. Check network connection and try again.", "Error Connecting To DB", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            CloseDBConnection()
            GetPartID = ID
        End Try
    End Function

    ''' <summary>
    ''' Prints a build label for a Production row. The BuildLabelText template from CompanySetup has
    ''' its placeholders replaced with the production and part values and is sent raw to the printer
    ''' named in My.Settings.LabelPrinter. If no Production row has this ID, nothing is printed.
    ''' </summary>
    Public Sub PrintLabel_Build(ByVal LabelID As Long)
        Dim LabelText As String = ""
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor

            cmd.Connection = MDI.DBConn
            OpenDBConnection()
            ' The template is read before @LabelID is added, and the same command is then reused
            ' for the production query.
            cmd.CommandText = "SELECT TOP 1 ISNULL(BuildLabelText,'') AS LabelText FROM CompanySetup"
            LabelText = cmd.ExecuteScalar()

            Dim SQLString As String = "SELECT Production.ID AS LabelID,Production.EnteredDate,Production.EnteredBy,Parts.SAPNumber,Parts.LessFinishPartNumber,Parts.FinishPartNumber,Parts.ColorCode,Parts.Color,ISNULL(Production.BatchNumber,'') AS BatchNumber,ISNULL(Production.BatchTotal,'') AS BatchTotal"
            SQLString &= " FROM Production LEFT JOIN Parts ON Production.PartID=Parts.ID"
            SQLString &= " WHERE Production.ID=@LabelID"
            cmd.Parameters.Add(New SqlParameter("@LabelID", SqlDbType.BigInt)).Value = LabelID
            cmd.CommandText = SQLString
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' Now.Date drops the time of day before the date is turned into text for the
                ' label.
                LabelText = Replace(LabelText, "#PRINTDATE#", Now.Date)
                LabelText = Replace(LabelText, "#PRINTEDBY#", MDI.CURRENTUSER)
                LabelText = Replace(LabelText, "#SAPNUMBER#", dr("SAPNumber"))
                LabelText = Replace(LabelText, "#LESSFINISHPN#", dr("LessFinishPartNumber"))
                LabelText = Replace(LabelText, "#FINISHPN#", dr("FinishPartNumber"))
                LabelText = Replace(LabelText, "#COLORCODE#", dr("ColorCode"))
                LabelText = Replace(LabelText, "#COLOR#", dr("Color"))
                ' Item placeholders are blanked because the query returns only production and part
                ' fields.
                LabelText = Replace(LabelText, "#GMPARTNUMBER#", "")
                LabelText = Replace(LabelText, "#ITEMNUMBER#", "")
                LabelText = Replace(LabelText, "#ITEMDESC#", "")
                ' The serial number is the record ID left-padded with zeros to ten characters: ID
                ' 4521 prints as 0000004521, and an ID with more than ten digits prints unchanged.
                LabelText = Replace(LabelText, "#SERIALNUMBER#", dr("LabelID").ToString.PadLeft(10, "0"c))
                ' Batch position as text; for example, BatchNumber 3 and BatchTotal 10 print as "3
                ' of 10".
                LabelText = Replace(LabelText, "#XOFY#", dr("BatchNumber") & " of " & dr("BatchTotal"))
                RawPrinterHelper.SendStringToPrinter(My.Settings.LabelPrinter, LabelText)
            End If
            dr.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PrintLabel_Build, but the template comes from RightSideTrimPlateLabelText and
    ''' the values from ProductionRightSideTrimPlate and its part. #XOFY# is blanked because this
    ''' query returns no batch fields.
    ''' </summary>
    Public Sub PrintLabel_RightSideTrimPlate(ByVal LabelID As Long)
        Dim LabelText As String = ""
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor

            cmd.Connection = MDI.DBConn
            OpenDBConnection()
            cmd.CommandText = "SELECT TOP 1 ISNULL(RightSideTrimPlateLabelText,'') AS LabelText FROM CompanySetup"
            LabelText = cmd.ExecuteScalar()

            Dim SQLString As String = "SELECT ProductionRightSideTrimPlate.ID AS LabelID,ProductionRightSideTrimPlate.EnteredDate,ProductionRightSideTrimPlate.EnteredBy,Parts.SAPNumber,Parts.ColorCode,Parts.Color,Parts.LessFinishPartNumber,Parts.FinishPartNumber"
            SQLString &= " FROM ProductionRightSideTrimPlate LEFT JOIN Parts ON ProductionRightSideTrimPlate.PartID=Parts.ID"
            SQLString &= " WHERE ProductionRightSideTrimPlate.ID=@LabelID"
            cmd.Parameters.Add(New SqlParameter("@LabelID", SqlDbType.BigInt)).Value = LabelID
            cmd.CommandText = SQLString
            dr = cmd.ExecuteReader
            If dr.Read Then
                LabelText = Replace(LabelText, "#PRINTDATE#", Now.Date)
                LabelText = Replace(LabelText, "#PRINTEDBY#", MDI.CURRENTUSER)
                LabelText = Replace(LabelText, "#SAPNUMBER#", dr("SAPNumber"))
                LabelText = Replace(LabelText, "#LESSFINISHPN#", dr("LessFinishPartNumber"))
                LabelText = Replace(LabelText, "#FINISHPN#", dr("FinishPartNumber"))
                LabelText = Replace(LabelText, "#COLORCODE#", dr("ColorCode"))
                LabelText = Replace(LabelText, "#COLOR#", dr("Color"))
                LabelText = Replace(LabelText, "#GMPARTNUMBER#", "")
                LabelText = Replace(LabelText, "#ITEMNUMBER#", "")
                LabelText = Replace(LabelText, "#ITEMDESC#", "")
                LabelText = Replace(LabelText, "#SERIALNUMBER#", dr("LabelID").ToString.PadLeft(10, "0"c))
                LabelText = Replace(LabelText, "#XOFY#", "")
                RawPrinterHelper.SendStringToPrinter(My.Settings.LabelPrinter, LabelText)
            End If
            dr.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PrintLabel_RightSideTrimPlate, using the RearEndCoverLabelText template and
    ''' the ProductionRearEndCover row with its part.
    ''' </summary>
    Public Sub PrintLabel_RearEndCover(ByVal LabelID As Long)
        Dim LabelText As String = ""
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor

            cmd.Connection = MDI.DBConn
            OpenDBConnection()
            cmd.CommandText = "SELECT TOP 1 ISNULL(RearEndCoverLabelText,'') AS LabelText FROM CompanySetup"
            LabelText = cmd.ExecuteScalar()

            Dim SQLString As String = "SELECT ProductionRearEndCover.ID AS LabelID,ProductionRearEndCover.EnteredDate,ProductionRearEndCover.EnteredBy,Parts.SAPNumber,Parts.ColorCode,Parts.Color,Parts.LessFinishPartNumber,Parts.FinishPartNumber"
            SQLString &= " FROM ProductionRearEndCover LEFT JOIN Parts ON ProductionRearEndCover.PartID=Parts.ID"
            SQLString &= " WHERE ProductionRearEndCover.ID=@LabelID"
            cmd.Parameters.Add(New SqlParameter("@LabelID", SqlDbType.BigInt)).Value = LabelID
            cmd.CommandText = SQLString
            dr = cmd.ExecuteReader
            If dr.Read Then
                LabelText = Replace(LabelText, "#PRINTDATE#", Now.Date)
                LabelText = Replace(LabelText, "#PRINTEDBY#", MDI.CURRENTUSER)
                LabelText = Replace(LabelText, "#SAPNUMBER#", dr("SAPNumber"))
                LabelText = Replace(LabelText, "#LESSFINISHPN#", dr("LessFinishPartNumber"))
                LabelText = Replace(LabelText, "#FINISHPN#", dr("FinishPartNumber"))
                LabelText = Replace(LabelText, "#COLORCODE#", dr("ColorCode"))
                LabelText = Replace(LabelText, "#COLOR#", dr("Color"))
                LabelText = Replace(LabelText, "#GMPARTNUMBER#", "")
                LabelText = Replace(LabelText, "#ITEMNUMBER#", "")
                LabelText = Replace(LabelText, "#ITEMDESC#", "")
                LabelText = Replace(LabelText, "#SERIALNUMBER#", dr("LabelID").ToString.PadLeft(10, "0"c))
                LabelText = Replace(LabelText, "#XOFY#", "")
                RawPrinterHelper.SendStringToPrinter(My.Settings.LabelPrinter, LabelText)
            End If
            dr.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Writes a LogError row with the server time and the current user and returns its ID. It
    ''' returns 0 when the insert itself fails, and a message box then shows that failure.
    ''' </summary>
    Public Function LogError(ByVal Category As String, ByVal Description As String, ByVal ErrorMsg As String) As Long
        Dim cmd As New SqlCommand
        Dim ID As Long
        Try
            OpenDBConnection()
            cmd.CommandText = "INSERT INTO LogError (LogDate,Category,Description,ErrorMsg,EnteredBy) VALUES (GETDATE(),@Category,@Description,@ErrorMsg,@EnteredBy);SELECT scope_identity();"
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@Category", SqlDbType.VarChar)).Value = Category
            cmd.Parameters.Add(New SqlParameter("@Description", SqlDbType.VarChar)).Value = Description
            cmd.Parameters.Add(New SqlParameter("@ErrorMsg", SqlDbType.VarChar)).Value = ErrorMsg
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

            ID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            LogError = ID
        End Try
    End Function

    ''' <summary>
    ''' Marks an item link as done by PTL on ProductionDetail. With an empty ProductionDetailID, a
    ''' new row is inserted with PTL=1 and its ID returned. Otherwise the existing row gets PTL=1
    ''' and the same ID comes back, so passing the returned ID to a later call updates that row
    ''' instead of adding another.
    ''' </summary>
    Public Function SaveProductionDetail_PTL(ByVal ProductionID As String, ByVal ProductionDetailID As String, ByVal StationID As String, ByVal LinkItemID As String, ByVal EnteredBy As String) As Long
        Dim ID As String = ProductionDetailID

        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            ' Text IDs go through GetValue, so an empty or non-numeric ProductionID, StationID or
            ' LinkItemID is stored as 0.
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = GetValue(StationID)
            cmd.Parameters.Add(New SqlParameter("@LinkItemID", SqlDbType.BigInt)).Value = GetValue(LinkItemID)
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            If ID = "" Then
                cmd.CommandText = "INSERT INTO ProductionDetail (ProductionID,StationID,LinkItemID,PTL,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES (@ProductionID,@StationID,@LinkItemID,1,GETDATE(),@EnteredBy,GETDATE(),@EnteredBy);SELECT scope_identity();"
                ID = cmd.ExecuteScalar()
            Else
                cmd.CommandText = "UPDATE ProductionDetail SET PTL=1 WHERE ID=@ProductionDetailID"
                ' Added only in the update branch, since only the UPDATE statement refers to it.
                cmd.Parameters.Add(New SqlParameter("@ProductionDetailID", SqlDbType.VarChar)).Value = GetValue(ID)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            SaveProductionDetail_PTL = ID
        End Try
    End Function

    ''' <summary>
    ''' Scan counterpart of SaveProductionDetail_PTL: it inserts or updates a ProductionDetail row
    ''' with Scan=1 and one of three scan results. The RightSideTrimPlateID or RearEndCoverID stored
    ''' here is the link ProcessItemScan checks to refuse a trim plate or cover already used by
    ''' another production.
    ''' </summary>
    Public Function SaveProductionDetail_Scan(ByVal ProductionID As String, ByVal ProductionDetailID As String, ByVal StationID As String, ByVal LinkItemID As String, ByVal ScanData As String, ByVal RightSideTrimPlateID As String, ByVal RearEndCoverID As String, ByVal EnteredBy As String) As Long
        Dim ID As String = ProductionDetailID

        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = GetValue(StationID)
            cmd.Parameters.Add(New SqlParameter("@LinkItemID", SqlDbType.BigInt)).Value = GetValue(LinkItemID)

            ' Only one of the three values is stored and the other two are set to NULL, checked in
            ' this order. Example: RightSideTrimPlateID "77", RearEndCoverID "12" and ScanData
            ' "ABC" store 77 with NULL ScanData and NULL RearEndCoverID. With both IDs empty,
            ' ScanData "ABC" is stored.
            If RightSideTrimPlateID <> "" Then
                cmd.Parameters.Add(New SqlParameter("@ScanData", SqlDbType.VarChar)).Value = DBNull.Value
                cmd.Parameters.Add(New SqlParameter("@RightSideTrimPlateID", SqlDbType.BigInt)).Value = GetValue(RightSideTrimPlateID)
                cmd.Parameters.Add(New SqlParameter("@RearEndCoverID", SqlDbType.BigInt)).Value = DBNull.Value
            ElseIf RearEndCoverID <> "" Then
                cmd.Parameters.Add(New SqlParameter("@ScanData", SqlDbType.VarChar)).Value = DBNull.Value
                cmd.Parameters.Add(New SqlParameter("@RightSideTrimPlateID", SqlDbType.BigInt)).Value = DBNull.Value
                cmd.Parameters.Add(New SqlParameter("@RearEndCoverID", SqlDbType.BigInt)).Value = GetValue(RearEndCoverID)
            Else
                cmd.Parameters.Add(New SqlParameter("@ScanData", SqlDbType.VarChar)).Value = ScanData
                cmd.Parameters.Add(New SqlParameter("@RightSideTrimPlateID", SqlDbType.BigInt)).Value = DBNull.Value
                cmd.Parameters.Add(New SqlParameter("@RearEndCoverID", SqlDbType.BigInt)).Value = DBNull.Value
            End If

            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            If ID = "" Then
                cmd.CommandText = "INSERT INTO ProductionDetail (ProductionID,StationID,LinkItemID,Scan,ScanData,RightSideTrimPlateID,RearEndCoverID,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES (@ProductionID,@StationID,@LinkItemID,1,@ScanData,@RightSideTrimPlateID,@RearEndCoverID,GETDATE(),@EnteredBy,GETDATE(),@EnteredBy);SELECT scope_identity();"
                ID = cmd.ExecuteScalar()
            Else
                ' The update writes all three columns, so updating a row that held a trim plate ID
                ' with a plain scan value sets that ID back to NULL.
                cmd.CommandText = "UPDATE ProductionDetail SET Scan=1,ScanData=@ScanData,RightSideTrimPlateID=@RightSideTrimPlateID,RearEndCoverID=@RearEndCoverID WHERE ID=@ProductionDetailID"
                cmd.Parameters.Add(New SqlParameter("@ProductionDetailID", SqlDbType.VarChar)).Value = GetValue(ID)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            SaveProductionDetail_Scan = ID
        End Try
    End Function

    ''' <summary>
    ''' Records a station result on the Production row, using column names built from StationNumber.
    ''' </summary>
    Public Sub SaveProduction(ByVal ProductionID As String, ByVal StationNumber As String, ByVal Complete As Boolean, ByVal Reject As Boolean, ByVal TorqueGood As Boolean, ByVal EnteredBy As String, ByVal ManualAccept As Boolean)
        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            ' Only letters and digits are accepted because StationNumber becomes part of column
            ' names: "3" passes, while "3;" is refused with a message. Exit Sub inside Try still
            ' runs Finally, which closes the connection.
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(StationNumber, ""), "^[A-Za-z0-9]*$") Then
                MessageBox.Show("Invalid station number: " & StationNumber)
                Exit Sub
            End If
            ' StationNumber "3" targets StationComplete3, StationReject3, StationCompleteDate3,
            ' StationCompleteBy3, StationTorqueGood3 and StationManualAccept3; EditedBy and
            ' EditedDate are set whatever the station.
            cmd.CommandText = "UPDATE Production SET StationComplete" & StationNumber & "=@StationComplete,StationReject" & StationNumber & "=@StationReject,StationCompleteDate" & StationNumber & "=GETDATE(),StationCompleteBy" & StationNumber & "=@EnteredBy,StationTorqueGood" & StationNumber & "=@StationTorqueGood,StationManualAccept" & StationNumber & "=@StationManualAccept,EditedBy=@EnteredBy,EditedDate=GETDATE() WHERE ID=@ProductionID"
            cmd.Parameters.Add(New SqlParameter("@ProductioniD", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationComplete", SqlDbType.Bit)).Value = Complete
            cmd.Parameters.Add(New SqlParameter("@StationReject", SqlDbType.Bit)).Value = Reject
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy
            cmd.Parameters.Add(New SqlParameter("@StationTorqueGood", SqlDbType.Bit)).Value = TorqueGood
            cmd.Parameters.Add(New SqlParameter("@StationManualAccept", SqlDbType.Bit)).Value = ManualAccept
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Same insert-or-update as SaveProductionDetail_PTL, on ProductionDetailRightSideTrimPlate,
    ''' returning the new or given detail ID.
    ''' </summary>
    Public Function SaveProductionDetail_PTL_RightSideTrimPlate(ByVal ProductionID As String, ByVal ProductionDetailID As String, ByVal StationID As String, ByVal LinkItemID As String, ByVal EnteredBy As String) As Long
        Dim ID As String = ProductionDetailID

        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = GetValue(StationID)
            cmd.Parameters.Add(New SqlParameter("@LinkItemID", SqlDbType.BigInt)).Value = GetValue(LinkItemID)
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            If ID = "" Then
                cmd.CommandText = "INSERT INTO ProductionDetailRightSideTrimPlate (ProductionID,StationID,LinkItemID,PTL,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES (@ProductionID,@StationID,@LinkItemID,1,GETDATE(),@EnteredBy,GETDATE(),@EnteredBy);SELECT scope_identity();"
                ID = cmd.ExecuteScalar()
            Else
                cmd.CommandText = "UPDATE ProductionDetailRightSideTrimPlate SET PTL=1 WHERE ID=@ProductionDetailID"
                cmd.Parameters.Add(New SqlParameter("@ProductionDetailID", SqlDbType.VarChar)).Value = GetValue(ID)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            SaveProductionDetail_PTL_RightSideTrimPlate = ID
        End Try
    End Function

    ''' <summary>
    ''' Insert-or-update with Scan=1 on ProductionDetailRightSideTrimPlate. Unlike
    ''' SaveProductionDetail_Scan, it stores only ScanData and writes no trim plate or cover ID.
    ''' </summary>
    Public Function SaveProductionDetail_Scan_RightSideTrimPlate(ByVal ProductionID As String, ByVal ProductionDetailID As String, ByVal StationID As String, ByVal LinkItemID As String, ByVal ScanData As String, ByVal EnteredBy As String) As Long
        Dim ID As String = ProductionDetailID

        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = GetValue(StationID)
            cmd.Parameters.Add(New SqlParameter("@LinkItemID", SqlDbType.BigInt)).Value = GetValue(LinkItemID)
            cmd.Parameters.Add(New SqlParameter("@ScanData", SqlDbType.VarChar)).Value = ScanData
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            If ID = "" Then
                cmd.CommandText = "INSERT INTO ProductionDetailRightSideTrimPlate (ProductionID,StationID,LinkItemID,Scan,ScanData,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES (@ProductionID,@StationID,@LinkItemID,1,@ScanData,GETDATE(),@EnteredBy,GETDATE(),@EnteredBy);SELECT scope_identity();"
                ID = cmd.ExecuteScalar()
            Else
                cmd.CommandText = "UPDATE ProductionDetailRightSideTrimPlate SET Scan=1,ScanData=@ScanData WHERE ID=@ProductionDetailID"
                cmd.Parameters.Add(New SqlParameter("@ProductionDetailID", SqlDbType.VarChar)).Value = GetValue(ID)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            SaveProductionDetail_Scan_RightSideTrimPlate = ID
        End Try
    End Function

    ''' <summary>
    ''' Sets the completion fields on a ProductionRightSideTrimPlate row by its ID. Unlike
    ''' SaveProduction, the column names carry no station suffix and there is no torque value.
    ''' </summary>
    Public Sub SaveProduction_RightSideTrimPlate(ByVal ProductionID As String, ByVal Complete As Boolean, ByVal Reject As Boolean, ByVal EnteredBy As String, ByVal ManualAccept As Boolean)
        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.CommandText = "UPDATE ProductionRightSideTrimPlate SET StationComplete=@StationComplete,StationReject=@StationReject,StationCompleteDate=GETDATE(),StationCompleteBy=@EnteredBy,StationManualAccept=@StationManualAccept,EditedBy=@EnteredBy,EditedDate=GETDATE() WHERE ID=@ProductionID"
            cmd.Parameters.Add(New SqlParameter("@ProductioniD", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationComplete", SqlDbType.Bit)).Value = Complete
            cmd.Parameters.Add(New SqlParameter("@StationReject", SqlDbType.Bit)).Value = Reject
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy
            cmd.Parameters.Add(New SqlParameter("@StationManualAccept", SqlDbType.Bit)).Value = ManualAccept
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Same insert-or-update as SaveProductionDetail_PTL, on ProductionDetailRearEndCover,
    ''' returning the new or given detail ID.
    ''' </summary>
    Public Function SaveProductionDetail_PTL_RearEndCover(ByVal ProductionID As String, ByVal ProductionDetailID As String, ByVal StationID As String, ByVal LinkItemID As String, ByVal EnteredBy As String) As Long
        Dim ID As String = ProductionDetailID

        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = GetValue(StationID)
            cmd.Parameters.Add(New SqlParameter("@LinkItemID", SqlDbType.BigInt)).Value = GetValue(LinkItemID)
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            If ID = "" Then
                cmd.CommandText = "INSERT INTO ProductionDetailRearEndCover (ProductionID,StationID,LinkItemID,PTL,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES (@ProductionID,@StationID,@LinkItemID,1,GETDATE(),@EnteredBy,GETDATE(),@EnteredBy);SELECT scope_identity();"
                ID = cmd.ExecuteScalar()
            Else
                cmd.CommandText = "UPDATE ProductionDetailRearEndCover SET PTL=1 WHERE ID=@ProductionDetailID"
                cmd.Parameters.Add(New SqlParameter("@ProductionDetailID", SqlDbType.VarChar)).Value = GetValue(ID)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            SaveProductionDetail_PTL_RearEndCover = ID
        End Try
    End Function

    ''' <summary>
    ''' Insert-or-update with Scan=1 on ProductionDetailRearEndCover, storing only ScanData, like
    ''' the right side trim plate version.
    ''' </summary>
    Public Function SaveProductionDetail_Scan_RearEndCover(ByVal ProductionID As String, ByVal ProductionDetailID As String, ByVal StationID As String, ByVal LinkItemID As String, ByVal ScanData As String, ByVal EnteredBy As String) As Long
        Dim ID As String = ProductionDetailID

        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = GetValue(StationID)
            cmd.Parameters.Add(New SqlParameter("@LinkItemID", SqlDbType.BigInt)).Value = GetValue(LinkItemID)
            cmd.Parameters.Add(New SqlParameter("@ScanData", SqlDbType.VarChar)).Value = ScanData
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy

            If ID = "" Then
                cmd.CommandText = "INSERT INTO ProductionDetailRearEndCover (ProductionID,StationID,LinkItemID,Scan,ScanData,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES (@ProductionID,@StationID,@LinkItemID,1,@ScanData,GETDATE(),@EnteredBy,GETDATE(),@EnteredBy);SELECT scope_identity();"
                ID = cmd.ExecuteScalar()
            Else
                cmd.CommandText = "UPDATE ProductionDetailRearEndCover SET Scan=1,ScanData=@ScanData WHERE ID=@ProductionDetailID"
                cmd.Parameters.Add(New SqlParameter("@ProductionDetailID", SqlDbType.VarChar)).Value = GetValue(ID)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            SaveProductionDetail_Scan_RearEndCover = ID
        End Try
    End Function

    ''' <summary>
    ''' Sets the completion fields on a ProductionRearEndCover row by its ID, with the same fixed
    ''' column names as SaveProduction_RightSideTrimPlate.
    ''' </summary>
    Public Sub SaveProduction_RearEndCover(ByVal ProductionID As String, ByVal Complete As Boolean, ByVal Reject As Boolean, ByVal EnteredBy As String, ByVal ManualAccept As Boolean)
        Dim cmd As New SqlCommand
        Try
            OpenDBConnection()
            cmd.Connection = MDI.DBConn
            cmd.CommandText = "UPDATE ProductionRearEndCover SET StationComplete=@StationComplete,StationReject=@StationReject,StationCompleteDate=GETDATE(),StationCompleteBy=@EnteredBy,StationManualAccept=@StationManualAccept,EditedBy=@EnteredBy,EditedDate=GETDATE() WHERE ID=@ProductionID"
            cmd.Parameters.Add(New SqlParameter("@ProductioniD", SqlDbType.BigInt)).Value = GetValue(ProductionID)
            cmd.Parameters.Add(New SqlParameter("@StationComplete", SqlDbType.Bit)).Value = Complete
            cmd.Parameters.Add(New SqlParameter("@StationReject", SqlDbType.Bit)).Value = Reject
            cmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = EnteredBy
            cmd.Parameters.Add(New SqlParameter("@StationManualAccept", SqlDbType.Bit)).Value = ManualAccept
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

End Module
