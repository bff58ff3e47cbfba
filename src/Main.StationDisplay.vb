' Shows the live state of four assembly stations and two pre/post stations, and keeps per-part
' pass/fail totals in a grid. UpdateStationDisplay reads each station's shared fault flag,
' complete flag and status text fields, and colours that station's label from them.
' AddPartToTotalGrid and ResetPartTotalGrid share one grid layout: column 0 holds the part number,
' columns 1 to 3 hold the totals and interval, and column 4 holds the time of the row's last
' result. Column 4 needs a time before AddPartToTotalGrid runs, because that method measures
' seconds from it; ResetPartTotalGrid stamps every row.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Functions / Subs"
    ''' <summary>
    ''' Each station label follows one rule: a fault wins over completion, so a station whose fault
    ''' and complete flags are both True shows red. A station with no fault that is not complete
    ''' shows yellow with black text, and a complete one shows green. Every branch also shows the
    ''' status text and makes the label visible.
    ''' </summary>
    Private Sub UpdateStationDisplay()
        'Assembly Stations
        If StationFaultAS1 = True Then
            lblStatusAS1.Text = StationStatusAS1
            lblStatusAS1.BackColor = Color.Red
            lblStatusAS1.ForeColor = Color.White
            lblStatusAS1.Visible = True
        ElseIf StationCompleteAS1 = False Then
            lblStatusAS1.Text = StationStatusAS1
            lblStatusAS1.BackColor = Color.Yellow
            lblStatusAS1.ForeColor = Color.Black
            lblStatusAS1.Visible = True
        ElseIf StationCompleteAS1 = True Then
            lblStatusAS1.Text = StationStatusAS1
            lblStatusAS1.BackColor = Color.Green
            lblStatusAS1.ForeColor = Color.White
            lblStatusAS1.Visible = True
        End If

        If StationFaultAS2 = True Then
            lblStatusAS2.Text = StationStatusAS2
            lblStatusAS2.BackColor = Color.Red
            lblStatusAS2.ForeColor = Color.White
            lblStatusAS2.Visible = True
        ElseIf StationCompleteAS2 = False Then
            lblStatusAS2.Text = StationStatusAS2
            lblStatusAS2.BackColor = Color.Yellow
            lblStatusAS2.ForeColor = Color.Black
            lblStatusAS2.Visible = True
        ElseIf StationCompleteAS2 = True Then
            lblStatusAS2.Text = StationStatusAS2
            lblStatusAS2.BackColor = Color.Green
            lblStatusAS2.ForeColor = Color.White
            lblStatusAS2.Visible = True
        End If

        If StationFaultAS3 = True Then
            lblStatusAS3.Text = StationStatusAS3
            lblStatusAS3.BackColor = Color.Red
            lblStatusAS3.ForeColor = Color.White
            lblStatusAS3.Visible = True
        ElseIf StationCompleteAS3 = False Then
            lblStatusAS3.Text = StationStatusAS3
            lblStatusAS3.BackColor = Color.Yellow
            lblStatusAS3.ForeColor = Color.Black
            lblStatusAS3.Visible = True
        ElseIf StationCompleteAS3 = True Then
            lblStatusAS3.Text = StationStatusAS3
            lblStatusAS3.BackColor = Color.Green
            lblStatusAS3.ForeColor = Color.White
            lblStatusAS3.Visible = True
        End If

        If StationFaultAS4 = True Then
            lblStatusAS4.Text = StationStatusAS4
            lblStatusAS4.BackColor = Color.Red
            lblStatusAS4.ForeColor = Color.White
            lblStatusAS4.Visible = True
        ElseIf StationCompleteAS4 = False Then
            lblStatusAS4.Text = StationStatusAS4
            lblStatusAS4.BackColor = Color.Yellow
            lblStatusAS4.ForeColor = Color.Black
            lblStatusAS4.Visible = True
        ElseIf StationCompleteAS4 = True Then
            lblStatusAS4.Text = StationStatusAS4
            lblStatusAS4.BackColor = Color.Green
            lblStatusAS4.ForeColor = Color.White
            lblStatusAS4.Visible = True
        End If

        'Pre/Post Stations
        If StationFaultPS1 = True Then
            ' The pre/post stations use the same fault-first colour rule as the assembly stations.
            lblStatusPS1.Text = StationStatusPS1
            lblStatusPS1.BackColor = Color.Red
            lblStatusPS1.ForeColor = Color.White
            lblStatusPS1.Visible = True
        ElseIf StationCompletePS1 = False Then
            lblStatusPS1.Text = StationStatusPS1
            lblStatusPS1.BackColor = Color.Yellow
            lblStatusPS1.ForeColor = Color.Black
            lblStatusPS1.Visible = True
        ElseIf StationCompletePS1 = True Then
            lblStatusPS1.Text = StationStatusPS1
            lblStatusPS1.BackColor = Color.Green
            lblStatusPS1.ForeColor = Color.White
            lblStatusPS1.Visible = True
        End If

        If StationFaultPS2 = True Then
            lblStatusPS2.Text = StationStatusPS2
            lblStatusPS2.BackColor = Color.Red
            lblStatusPS2.ForeColor = Color.White
            lblStatusPS2.Visible = True
        ElseIf StationCompletePS2 = False Then
            lblStatusPS2.Text = StationStatusPS2
            lblStatusPS2.BackColor = Color.Yellow
            lblStatusPS2.ForeColor = Color.Black
            lblStatusPS2.Visible = True
        ElseIf StationCompletePS2 = True Then
            lblStatusPS2.Text = StationStatusPS2
            lblStatusPS2.BackColor = Color.Green
            lblStatusPS2.ForeColor = Color.White
            lblStatusPS2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Finds the first row whose column 0 equals SAPNumber and counts one pass or one fail for it.
    ''' It then stores the seconds since that row's previous result in column 3. For example, a
    ''' stamp of 10:00:00 and a result at 10:00:45 give 45. If no row matches, the grid is left
    ''' unchanged and no row is added.
    ''' </summary>
    Private Sub AddPartToTotalGrid(ByRef dg As DataGridView, ByVal SAPNumber As String, ByVal Pass As Boolean)
        'Grid Data Array = ("Part SAP Number", "Total Pass", "Total Fail", "Last Test Time")
        Const iStat_Pass = 1
        ' Column 4 is not in the layout listed above; both grid methods use it as the row's
        ' last-result timestamp.
        Const iStat_Fail = 2
        Const iStat_LastTest = 3

        For i = 0 To dg.RowCount - 1
            If dg.Rows(i).Cells(0).Value = SAPNumber Then
                'Add values
                If Pass = True Then
                    ' The incremented value is written back into the same cell, so the total grows
                    ' by one for each call with a matching part.
                    dg.Rows(i).Cells(iStat_Pass).Value = GetValue(dg.Rows(i).Cells(iStat_Pass).Value) + 1
                Else
                    dg.Rows(i).Cells(iStat_Fail).Value = GetValue(dg.Rows(i).Cells(iStat_Fail).Value) + 1
                End If

                'Update last Test time
                dg.Rows(i).Cells(iStat_LastTest).Value = DateDiff(DateInterval.Second, dg.Rows(i).Cells(4).Value, Now)
                ' The new stamp is written only after the interval has been taken from the old
                ' stamp; with the two lines swapped, the interval would always come out as 0.
                dg.Rows(i).Cells(4).Value = Now
                ' Stops after the first match, so a duplicate part number in a later row is never
                ' counted.
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clears the totals on every row but keeps the rows and their part numbers.
    ''' </summary>
    Private Sub ResetPartTotalGrid(ByRef dg As DataGridView)
        'Grid Data Array = ("Part SAP Number", "Total Pass", "Total Fail", "Last Test Time")
        Const iStat_Pass = 1
        Const iStat_Fail = 2
        Const iStat_LastTest = 3

        For i = 0 To dg.RowCount - 1
            dg.Rows(i).Cells(iStat_Pass).Value = 0
            dg.Rows(i).Cells(iStat_Fail).Value = 0
            ' Column 3 stays blank until the row's next result writes an interval.
            dg.Rows(i).Cells(iStat_LastTest).Value = ""
            ' The reset time becomes the start point for each row's next interval.
            dg.Rows(i).Cells(4).Value = Now
        Next
    End Sub
#End Region ' Functions / Subs


End Class
