' Validates and bulk-edits the rows of the G-WHIZ model grid, records the unit and parameter
' choices made in the combo boxes, and talks to the wireless gage over serialCOMDiscover. The
' Missing checks and LimitCheck scan every row of the active sheet and report through a ByRef
' error string that the caller supplies. Loading defaults is a two-stage serial sequence:
' UploadDefault_GWHIZParameters sends fifty point records (ten parts of five points) and waits for
' each one to be echoed, then chains into Load_Default_Models, which sends one model name per
' five-row block of the grid. The shared field value drives ProgressBarGWHIZUPload through both
' stages and is reset to 0 between them. Export and import move the grid to and from an XML file
' through RequestedDataCollection.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Management
Imports System.IO.Ports
Imports System.Threading
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model


Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Source text for Calculate_CRC16, which uses only the four characters after a leading "@".
    ''' </summary>
    Dim strInfo As String

    ''' <summary>
    ''' Flags every row whose mass cell is empty and builds one message in err from the 1-based row
    ''' numbers; for example, empty cells at row indexes 1 and 3 give "There are missing Mass Values
    ''' in rows 2, 4". Returns True when any row is empty. If err already holds a different message,
    ''' it is replaced rather than appended to, so a shared err keeps only the last check that found
    ''' gaps. Any exception is swallowed and the result is False.
    ''' </summary>
    Public Function MissingMass(ByVal gridgages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal MassCol As Integer) As Boolean
        Try
            Dim i As Integer
            Dim retVal As Boolean = False
            For i = 0 To gridgages.ActiveSheet.Rows.Count - 1
                If gridgages.ActiveSheet.GetText(i, MassCol) = String.Empty Then
                    ' The InStr test detects that this message has already been started, so later
                    ' rows are appended as ", n" instead of restarting it.
                    If InStr(err, "There are missing Mass Values in rows") > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Mass Values in rows " & CStr(i + 1)
                    End If
                    retVal = True
                End If
            Next i
            MissingMass = retVal
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Applies the same scan and message rules as MissingMass to the USL column; when the column is
    ''' full, the result is False and err is left untouched.
    ''' </summary>
    Public Function MissingUSL(ByVal gridgages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal uslCol As Integer) As Boolean
        Try
            Dim i As Integer
            Dim retVal As Boolean = False
            For i = 0 To gridgages.ActiveSheet.Rows.Count - 1
                If gridgages.ActiveSheet.GetText(i, uslCol) = String.Empty Then
                    If InStr(err, "There are missing USL Values in rows") > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing USL Values in rows " & CStr(i + 1)
                    End If
                    retVal = True
                End If
            Next i
            MissingUSL = retVal
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for the LSL column: err is only rewritten or extended when an empty cell is
    ''' found.
    ''' </summary>
    Public Function MissingLSL(ByVal gridgages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal lslCol As Integer) As Boolean
        Try
            Dim i As Integer
            Dim retval As Boolean = False
            For i = 0 To gridgages.ActiveSheet.Rows.Count - 1
                If gridgages.ActiveSheet.GetText(i, lslCol) = String.Empty Then
                    If InStr(err, "There are missing LSL Values in rows") > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing LSL Values in rows " & CStr(i + 1)
                    End If
                    retval = True
                End If
            Next i
            MissingLSL = retval
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for the center of mass column, with its own message prefix so the InStr test
    ''' does not mistake another check's message for its own.
    ''' </summary>
    Public Function MissingCenterofMass(ByVal gridgages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal CentofMassCol As Integer) As Boolean
        Try
            Dim i As Integer
            Dim retVal As Boolean = False
            For i = 0 To gridgages.ActiveSheet.Rows.Count - 1
                If gridgages.ActiveSheet.GetText(i, CentofMassCol) = String.Empty Then
                    If InStr(err, "There are missing Center of Mass Values in rows") > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Center of Mass Values in rows " & CStr(i + 1)
                    End If
                    retVal = True
                End If
            Next i
            MissingCenterofMass = retVal
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for the Cg column.
    ''' </summary>
    Public Function MissingCg(ByVal gridgages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal CgCol As Integer) As Boolean
        Try
            Dim i As Integer
            Dim retVal As Boolean = False
            For i = 0 To gridgages.ActiveSheet.Rows.Count - 1
                If gridgages.ActiveSheet.GetText(i, CgCol) = String.Empty Then
                    If InStr(err, "There are missing Cg Values in rows") > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Cg Values in rows " & CStr(i + 1)
                    End If
                    retVal = True
                End If
            Next i
            MissingCg = retVal
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for the kill points column.
    ''' </summary>
    Public Function MissingKillPts(ByVal gridgages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal KillPtsCol As Integer) As Boolean
        Try
            Dim i As Integer
            Dim retVal As Boolean = False
            For i = 0 To gridgages.ActiveSheet.Rows.Count - 1
                If gridgages.ActiveSheet.GetText(i, KillPtsCol) = String.Empty Then
                    If InStr(err, "There are missing Kill Points Values in rows") > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Kill Points Values in rows " & CStr(i + 1)
                    End If
                    retVal = True
                End If
            Next
            MissingKillPts = retVal
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns True at the first row whose LSL is greater than or equal to its USL, with err
    ''' overwritten to name that 1-based row; for example, LSL 5 and USL 5 at row index 2 give
    ''' "...in row 3". Limits are converted with CSng, so an empty or non-numeric cell raises an
    ''' exception that the empty Catch swallows, and the result is then False.
    ''' </summary>
    Public Function LimitCheck(ByRef gridGages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal lslCol As Integer, ByVal uslCol As Integer) As Boolean

        Try
            Dim i As Integer
            Dim retVal As Boolean = False
            For i = 0 To gridGages.ActiveSheet.Rows.Count - 1

                ' Together, the two comparisons mean LSL >= USL, so equal limits are rejected as
                ' well.
                If (CSng(gridGages.ActiveSheet.Cells(i, lslCol).Text) > CSng(gridGages.ActiveSheet.Cells(i, uslCol).Text)) Or (CSng(gridGages.ActiveSheet.Cells(i, lslCol).Text) = CSng(gridGages.ActiveSheet.Cells(i, uslCol).Text)) Then
                    err = "The LSL value must be less then the USL value in row " & CStr(i + 1)
                    retVal = True
                End If

                ' Leaving on the first failure means only one row is ever reported.
                If retVal Then
                    LimitCheck = retVal
                    Exit Function
                End If


            Next i

            LimitCheck = False
        Catch ex As Exception
        End Try
    End Function
    '002**
    Private Sub cmbForce_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbForce.SelectedValueChanged

        ' Sets two shared flags as an exclusive pair by exact match on the item text; text that
        ' matches neither item leaves both flags as they were.
        If cmbForce.Text = "Newtons(m)" Then

            GWHIZ_ForceNewtons = True
            GWHIZForceLbf = False

        ElseIf cmbForce.Text = "Lbf(e)" Then

            GWHIZ_ForceNewtons = False
            GWHIZForceLbf = True

        End If


    End Sub


    Private Sub cmbParameters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParameters.SelectedIndexChanged

        ' Each recognised item sets exactly one of the three parameter flags; any other text
        ' leaves all three unchanged.
        If cmbParameters.Text = "Velocity(v)" Then

            GWHIZ_ParametersVel = True
            GWHIZParameterForce = False
            GWHIZParametersWork = False

        ElseIf cmbParameters.Text = "Force(f)" Then

            GWHIZ_ParametersVel = False
            GWHIZParameterForce = True
            GWHIZParametersWork = False

        ElseIf cmbParameters.Text = "Work(w)" Then

            GWHIZ_ParametersVel = False
            GWHIZParameterForce = False
            GWHIZParametersWork = True

        End If

    End Sub

    Private Sub cmbVelunits_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVelunits.SelectedValueChanged

        ' The velocity unit flags are switched as a pair by exact text match, in the same way as
        ' the force units.
        If cmbVelunits.Text = "m/sec(m)" Then

            GWHIZ_VelMeters = True
            GWHIZVelFps = False

        ElseIf cmbVelunits.Text = "fps(e)" Then

            GWHIZ_VelMeters = False
            GWHIZVelFps = True

        End If

    End Sub
    '002**

    Public Sub ContextMenuFill(ByRef gridGages As FarPoint.Win.Spread.FpSpread, Optional ByVal whatToFill As String = "Do Not Use")
        ' Copies one value into the active column across the selected rows, and only in column
        ' indexes 7 and 8. With no whatToFill, the "Do Not Use" sentinel makes it copy the anchor
        ' row's cell, and an empty anchor cell fills nothing; an explicit value is written even
        ' when it is empty. Example: anchor row 3 and lead row 7 set rows 3 to 7 to row 3's text,
        ' while anchor 7 and lead 3 copy row 7's text instead.
        Dim fillVal As String
        Dim i, numRows, EndRow, StartRow As Integer
        Try
            If (gridGages.ActiveSheet.ActiveColumnIndex = 7) Or (gridGages.ActiveSheet.ActiveColumnIndex = 8) Then
                numRows = (gridGages.ActiveSheet.Models.Selection.LeadRow - gridGages.ActiveSheet.Models.Selection.AnchorRow) + 1
                EndRow = gridGages.ActiveSheet.Models.Selection.LeadRow
                StartRow = gridGages.ActiveSheet.Models.Selection.AnchorRow
                If whatToFill = "Do Not Use" Then
                    fillVal = gridGages.ActiveSheet.Cells(StartRow, gridGages.ActiveSheet.ActiveColumnIndex).Text
                Else
                    fillVal = whatToFill
                End If
                If (fillVal <> String.Empty) Or (whatToFill <> "Do Not Use") Then
                    ' Anchor and lead can come in either order, so each branch runs from the
                    ' smaller index to the larger one; a single-row selection takes the Else
                    ' branch.
                    If StartRow < EndRow Then
                        For i = StartRow To EndRow
                            gridGages.ActiveSheet.SetText(i, gridGages.ActiveSheet.ActiveColumnIndex, fillVal)
                        Next i
                    Else
                        For i = EndRow To StartRow
                            gridGages.ActiveSheet.SetText(i, gridGages.ActiveSheet.ActiveColumnIndex, fillVal)
                        Next i
                    End If
                End If
            Else
                MessageBox.Show("The Fill command can only be used for the Description and Component columns.", "Fill Command...", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmnufill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnufill.Click
        ' Passes no value, so the fill copies the anchor cell.
        ContextMenuFill(GridSpread)

    End Sub

    Private Sub btnLoadModels_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadModels.Click

        Try

            ' Progress and the grid are reset both before the call and in the Catch, so a failed
            ' DetermineGWHIZStructure still leaves the bar at 0 and the grid enabled.
            value = 0
            ProgressBarGWHIZUPload.Value = 0
            GridSpread.Enabled = True

            DetermineGWHIZStructure(GridSpread)


        Catch ex As Exception
            value = 0
            ProgressBarGWHIZUPload.Value = 0
            GridSpread.Enabled = True

        End Try
    End Sub

    Private Sub btnLoadDefaults_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadDefaults.Click
        Dim iDialog As MsgBoxResult

        iDialog = MessageBox.Show("Make sure G-WHIZ Wireless Gage is in Setup Mode." & ControlChars.CrLf & ControlChars.CrLf & "Please wait press the Load Default button this will reload all G-WHIZ Wireless Defaults.", "Wireless G-WHIZ Reload Defaults.", MessageBoxButtons.OKCancel)
        ' Clearing the notice keeps an earlier completion message from lingering while a new
        ' upload runs.
        lblCALNotice.Text = ""
        ' Only OK starts the upload; vbOK has the same value as DialogResult.OK, so the comparison
        ' works.
        If iDialog = vbOK Then
            value = 0
            ProgressBarGWHIZUPload.Value = 0
            UploadDefault_GWHIZParameters()

            ' This reset also covers an upload that returned early after three failed resends,
            ' because that path never reaches the reset inside the upload.
            value = 0
            ProgressBarGWHIZUPload.Value = 0
            GridSpread.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Sends five default points for each of ten parts and waits for each point to be echoed before
    ''' moving on; once all fifty are acknowledged, it runs Load_Default_Models. Every send waits 2
    ''' s before and 1.5 s after, so a clean run blocks the UI thread for at least 175 s (50 × 3.5
    ''' s).
    ''' </summary>
    Private Sub UploadDefault_GWHIZParameters()

        Dim PartName, count, state As String
        Dim gagedescription As String = ""
        Dim DescFR As String = ""
        Dim DescVal As String = ""
        Dim StopRes As String = ""
        Dim Velo1 As String = ""
        Dim Vel1 As String = ""
        Dim PtHitVal As String = ""
        Dim ForceVal As String = ""
        Dim density As String = ""
        Dim countpt1 As Integer = 0
        Dim PartNum As Integer
        Dim uploadMessageDlg As dlgUploadMessage
        Dim iDialog As MsgBoxResult

        ' The 38 equals the length of the bracketed record: "<DOOR,0,DF
        ' ,A,1,0000,0144,1,50,10,33>" is 38 characters. Every field has a fixed width, and
        ' descriptions are padded to four characters, so the length stays 38 for every part and
        ' point.
        count = "38"
        Dim receivedata As String = String.Empty
        Dim retryval As Integer = 0
        state = "DOOR"
        PartName = ""
        PartNum = 0

        For PartNum = 0 To 9
            count = "38"
            countpt1 = 0
            PartName = CStr(PartNum)

            For countpt1 = 0 To 4

                Me.Cursor = Cursors.WaitCursor

                ' Only the first point varies by part: parts 7 and 9 change DescFR, and part 8
                ' also renames the point "SLDR", which then becomes the reply expected for it.
                If countpt1 = 0 Then

                    gagedescription = "DF  "
                    DescFR = "A"
                    DescVal = "1"
                    StopRes = "0144"
                    Velo1 = "0000"
                    Vel1 = "1"
                    PtHitVal = "50"
                    ForceVal = "10"
                    density = "33"

                    If PartNum = 7 Then
                        DescFR = "I"
                    End If
                    If PartNum = 8 Then
                        gagedescription = "SLDR"
                        DescFR = "c"
                    End If
                    If PartNum = 9 Then
                        DescFR = "a"
                    End If

                ElseIf countpt1 = 1 Then

                    gagedescription = "DR  "
                    DescFR = "0"
                    DescVal = "2"
                    StopRes = "0144"
                    Velo1 = "0000"
                    Vel1 = "1"
                    PtHitVal = "50"
                    ForceVal = "10"
                    density = "33"

                ElseIf countpt1 = 2 Then

                    gagedescription = "PF  "
                    DescFR = "0"
                    DescVal = "3"
                    StopRes = "0144"
                    Velo1 = "0000"
                    Vel1 = "1"
                    PtHitVal = "50"
                    ForceVal = "10"
                    density = "33"


                ElseIf countpt1 = 3 Then

                    gagedescription = "PR  "
                    DescFR = "0"
                    DescVal = "4"
                    StopRes = "0144"
                    Velo1 = "0000"
                    Vel1 = "1"
                    PtHitVal = "50"
                    ForceVal = "10"
                    density = "33"

                ElseIf countpt1 = 4 Then

                    ' The fifth point differs from the others in its description, its DescVal and
                    ' its StopRes of "0150" instead of "0144".
                    gagedescription = "LG  "
                    DescFR = "0"
                    DescVal = "5"
                    StopRes = "0150"
                    Velo1 = "0000"
                    Vel1 = "1"
                    PtHitVal = "50"
                    ForceVal = "10"
                    density = "33"

                End If

                ' Clearing both buffers before each send lets ReadExisting, after the pause, see
                ' only the reply to this record.
                serialCOMDiscover.DiscardOutBuffer()
                serialCOMDiscover.DiscardInBuffer()

                Thread.Sleep(2000)

                ' The packet is "<@:L", element 4 of WirelessArrayGWHIZ, the length count, and
                ' then the record itself.
                serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & count & "<" & state & "," & PartName & "," & gagedescription & "," & DescFR & "," & DescVal & "," & Velo1 & "," & StopRes _
                                 & "," & Vel1 & "," & PtHitVal & "," & ForceVal & "," & density & ">")

                Thread.Sleep(1500)

                receivedata = serialCOMDiscover.ReadExisting()
                serialCOMDiscover.DiscardOutBuffer()

                ' Success requires everything read to equal the point's four-character description
                ' exactly, spaces included; a reply that is split across reads or carries extra
                ' characters counts as a failure and triggers a resend.
                While receivedata <> gagedescription

                    Thread.Sleep(2000)
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & count & "<" & state & "," & PartName & "," & gagedescription & "," & DescFR & "," & DescVal & "," & Velo1 & "," & StopRes _
                                     & "," & Vel1 & "," & PtHitVal & "," & ForceVal & "," & density & ">")

                    ' The resent point gets the same reply window as the first send.
                    Thread.Sleep(1500)

                    receivedata = serialCOMDiscover.ReadExisting()
                    serialCOMDiscover.DiscardOutBuffer()
                    Thread.Sleep(2000)
                    ' retryval is never reset after a point succeeds, so the limit of three counts
                    ' resends across the whole upload, not per point.
                    retryval = retryval + 1

                    ' On the third resend the user is told and the method returns, skipping
                    ' Load_Default_Models and the completion notice.
                    If retryval = 3 Then
                        retryval = 0
                        receivedata = String.Empty
                        iDialog = MessageBox.Show("There was a problem with Communicating/Deleting points to the Wireless G-WHIZ." & ControlChars.CrLf & ControlChars.CrLf & "1. Please check to make sure Wireless Gage is associated with current USB Base." & ControlChars.CrLf & ControlChars.CrLf & "2. Please make sure the Wireless ID match." & ControlChars.CrLf & ControlChars.CrLf, "Communication Issues.....", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        If iDialog = vbOK Then
                            Me.Cursor = Cursors.Default
                            Exit Sub

                        End If
                    End If
                End While

            Next
            ' The bar gains two units per part, so it reads 20 after the tenth part before it is
            ' reset for the model-name stage.
            value = value + 2
            ProgressBarGWHIZUPload.Value = value
        Next


        _MessageUpload = True
        uploadMessageDlg = New dlgUploadMessage
        lblCALNotice.Text = "Default Update Complete. Please Exit Screen to Commit Changes."
        Me.Cursor = Cursors.Default
        value = 0
        ProgressBarGWHIZUPload.Value = 0

        ' Model names are sent only after every point has been acknowledged.
        Load_Default_Models(GridSpread)

    End Sub

    ''' <summary>
    ''' Walks every grid row with a 0.5 s pause each and sends a MOD_NAME command on the first row
    ''' of each five-row block. Replies are read and then discarded, so no acknowledgement is
    ''' checked. The count 21 holds for every command because each name is padded to eight
    ''' characters, for example "&lt;MOD_NAME,0,MD1 400 &gt;" or "&lt;MOD_NAME,9,MD10 100&gt;". Any
    ''' exception resets the cursor and the progress bar and sets _MessageUpload to False.
    ''' </summary>
    Private Sub Load_Default_Models(ByRef gridGages As FarPoint.Win.Spread.FpSpread)

        Dim receivedata As String
        Dim PartNumVal As String = String.Empty
        Dim GridRow As Integer = 0
        Dim uploadMessageDlg, uploadMessageDlg1 As dlgUploadMessage

        ErrWarning.Clear()

        Try
            Me.Cursor = Cursors.Arrow

            For x = 0 To GridSpread.ActiveSheet.RowCount - 1

                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()
                Me.Cursor = Cursors.WaitCursor

                Thread.Sleep(500)


                ' GridRow follows the row index x, so a model name is sent only on rows 0, 5, ...,
                ' 45, the first row of each five-row part block. Rows past 49 send nothing.
                If GridRow = 0 Then

                    PartNumVal = "0"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD1 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 5 Then

                    PartNumVal = "1"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD2 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 10 Then

                    PartNumVal = "2"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD3 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 15 Then

                    PartNumVal = "3"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD4 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 20 Then

                    PartNumVal = "4"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD5 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting


                ElseIf GridRow = 25 Then

                    PartNumVal = "5"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD6 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 30 Then

                    PartNumVal = "6"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD7 400 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 35 Then

                    PartNumVal = "7"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD8 200 >")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 40 Then

                    PartNumVal = "8"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD9 SLDR>")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting

                ElseIf GridRow = 45 Then

                    PartNumVal = "9"

                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & PartNumVal & ",MD10 100>")
                    Thread.Sleep(500)
                    receivedata = serialCOMDiscover.ReadExisting


                End If


                ' Clearing both buffers after each row keeps a late reply from being read as part
                ' of the next row's exchange.
                receivedata = ""
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()
                GridRow = GridRow + 1 'increment the for loop thru the datarows in the gridview

                ' Two units per row, so a 50-row grid brings the bar to 100 before the final
                ' reset.
                value = value + 2
                ProgressBarGWHIZUPload.Value = value

            Next x

            Me.Cursor = Cursors.Arrow
            _MessageUpload = True
            uploadMessageDlg = New dlgUploadMessage
            lblCALNotice.Text = "Default Update Complete. Please Exit Screen to Commit Changes."
            value = 0
            ProgressBarGWHIZUPload.Value = 0

        Catch ex As Exception
            uploadMessageDlg1 = New dlgUploadMessage
            _MessageUpload = False
            Me.Cursor = Cursors.Arrow
            value = 0
            ProgressBarGWHIZUPload.Value = 0

        End Try

    End Sub


    Public WithEvents myComport As SerialPort


    Private Sub btnFirmwareUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnFirmwareUpdate.Click

    End Sub
    ''' <summary>
    ''' Computes a 16-bit CRC with polynomial 0x8005, initial value 0, most significant bit first
    ''' and no final XOR, reading the text as pairs of hex digits. Text that starts with "q" returns
    ''' 0. Under Option Strict Off, the Integer result is returned as its decimal text. Example: the
    ''' single byte "01" reaches bit 15 on the eighth shift, which folds in the polynomial once,
    ''' giving 0x8005, returned as "32773".
    ''' </summary>
    Function Calculate_CRC16() As String
        Dim HexPos As Integer = 0
        Dim Crc As Integer = 0
        Dim PsCrcin As Integer
        Dim iCount As Integer = 0
        PsCrcin = 0
        Dim strInfoGWHIZConnect As String

        Dim CrcPolynomial As Integer = &H8005

        strInfoGWHIZConnect = strInfo

        ' A leading "@" narrows the input to the next four characters, which is two bytes.
        If strInfoGWHIZConnect(0) = "@" Then
            strInfoGWHIZConnect = strInfo.Substring(1, 4)
        End If
        If strInfoGWHIZConnect(0) = "q" Then
            Return 0
        End If
        ' The text must hold an even number of hex digits; with an odd length, index HexPos + 1
        ' runs past the end.
        Do Until HexPos >= strInfoGWHIZConnect.Length
            ' Each pair of hex characters becomes one byte, moved into the high byte so that its
            ' bits reach bit 15 one per shift.
            PsCrcin = CInt("&H" & strInfoGWHIZConnect(HexPos) & strInfoGWHIZConnect(HexPos + 1))
            PsCrcin = PsCrcin << 8 And &HFFFF
            For iCount = 0 To 7
                ' Bit 15 of the data XOR the register decides whether the polynomial is applied
                ' after the shift; masking with &HFFFF keeps both values inside 16 bits.
                If (PsCrcin Xor Crc) >> 15 > 0 Then
                    Crc = ((Crc << 1) Xor CrcPolynomial) And &HFFFF
                Else
                    Crc = Crc << 1
                    Crc = Crc And &HFFFF
                End If
                PsCrcin = PsCrcin << 1
                PsCrcin = PsCrcin And &HFFFF
            Next
            HexPos = HexPos + 2

        Loop
        ' After eight shifts of a value masked to 16 bits, PsCrcin is always 0 here, so the result
        ' equals Crc.
        Calculate_CRC16 = (Crc Xor PsCrcin)

    End Function

    Private Sub mnuExportGWHIZFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportGWHIZFile.Click
        ' Turning CheckFileExists off lets the open dialog name a new file to write; import turns
        ' it back on.
        OpenFileDialog1.CheckFileExists = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then ExportGWHIZFile(OpenFileDialog1.FileName)
    End Sub

    Private Sub mnuImportGWHIZFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportGWHIZFile.Click
        OpenFileDialog1.CheckFileExists = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then ImportGWHIZFile(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Writes each row of the model table that names a model to the file, as RequestedDataCollection XML.
    ''' </summary>
    Friend Sub ExportGWHIZFile(ByVal FileName As String)
        ' Rows with an empty column 1 are skipped. Columns 2 and 4 are read with CBool, and
        ' columns 5 to 8 with Val, which keeps only the leading number in the text. The column
        ' order matches the Values array in ImportGWHIZFile.
        Dim Models As New RequestedDataCollection
        With GridSpread.ActiveSheet
            For Row As Integer = 0 To .Rows.Count - 1
                If .GetText(Row, 1) <> String.Empty Then
                    Models.Add(.GetText(Row, 0), .GetText(Row, 1), CBool(.GetValue(Row, 2)), .GetText(Row, 3), CBool(.GetValue(Row, 4)), _
                               Val(.GetValue(Row, 5)), Val(.GetValue(Row, 6)), Val(.GetValue(Row, 7)), Val(.GetValue(Row, 8)), .GetText(Row, 9), .GetText(Row, 10))
                End If
            Next
        End With
        ' The records are wrapped in a single PartfileData root, written as indented UTF-8.
        Dim writer As New System.Xml.XmlTextWriter(FileName, System.Text.Encoding.UTF8)
        writer.Formatting = System.Xml.Formatting.Indented
        writer.WriteStartDocument()
        writer.WriteStartElement("PartfileData")
        Models.WriteXML(writer)
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
    End Sub

    ''' <summary>
    ''' Replaces the model table with the records of a file that ExportGWHIZFile wrote.
    ''' </summary>
    Friend Sub ImportGWHIZFile(ByVal FileName As String)
        ' Every cell is cleared first, then records fill rows from 0 in file order, so rows that
        ' export skipped come back without blank gaps between them.
        Dim Models As New RequestedDataCollection
        Dim reader As New System.Xml.XmlTextReader(FileName)
        Models.ReadXML(reader)
        reader.Close()
        With GridSpread.ActiveSheet
            For Row As Integer = 0 To .Rows.Count - 1
                For Column As Integer = 0 To .ColumnCount - 1
                    .SetValue(Row, Column, Nothing)
                Next
            Next
            For Row As Integer = 0 To Models.Count - 1
                Dim Model As Data = Models(Row)
                ' This array's order decides which column each field lands in, and it has to stay
                ' aligned with the Add call in ExportGWHIZFile.
                Dim Values() As Object = {Model.Description, Model.Models, Model.Active, Model.Velocity, Model.Slider, Model.LSL, Model.USL, Model.Mass, Model.CofMass, Model.KillPoints, Model.TmConst}
                For Column As Integer = 0 To Values.Length - 1
                    .SetValue(Row, Column, Values(Column))
                Next
            Next
        End With
    End Sub

    Private Sub btnDownloadCurve_Click(sender As Object, e As EventArgs) Handles btnDownloadCurve.Click
        ' The dialog is shown modelessly, and each click opens another instance.
        Dim dlgchartdata1 = New dlgChartData()
        dlgchartdata1.Show()

    End Sub
End Class
