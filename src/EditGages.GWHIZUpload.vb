' Uploads a grid of door settings to a mobile device over a serial port, then checks the grid for
' missing or bad values. The grid holds up to ten models of five rows each. Each row has
' description, model name, two checkboxes with a waveform text between them, lower and upper
' limits, mass, centre of mass, kill points and time constant. UploadMessage sends one
' length-prefixed DOOR command per row and waits for an echo of the row's description, retrying
' until ten sends in all go unanswered. After every row is echoed it calls Change_Models, which
' sends one MOD_NAME command per five-row group. Both methods share serialCOMDiscover, the device
' entry WirelessArrayGWHIZ(4), the form's value counter with its progress bar, and the
' _MessageUpload flag.
Option Strict Off

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Threading.Thread
Imports System.IO.Ports


Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    '*************************************************
    'ACTUAL PROGRAM UPDATE ON MOBILE
    '*************************************************

    Private Sub UploadMessage(ByRef gridGages As FarPoint.Win.Spread.FpSpread)

        ' Builds and sends one DOOR command per grid row and retries a row until its reply echoes
        ' the row's padded description. The loop count comes from RowCount of the GridSpread
        ' field, while cells are read from the gridGages parameter.
        Dim DataStringParam As String
        Dim j As Integer
        Dim Description As String
        Dim ModelString As String
        Dim LSLValue As String
        Dim WaveFormOrder As String
        Dim ModelIndex As String = String.Empty
        Dim DoorRank As String
        WaveFormOrder = String.Empty
        DoorRank = String.Empty


        Dim GridRow As Integer = 0
        Dim RankNum As Integer = 0
        Dim GridCol As Integer = 0
        ' Counts every unanswered send over the whole upload and is never reset on success, so ten
        ' misses spread over different rows end the upload just as ten on one row do.
        Dim ProgWriteFailCount As Integer = 0
        Dim CommandLength As Integer = 38

        ErrWarning.Clear() 'Clear old errors


        Try

            Cursor = Cursors.Arrow

            For j = 0 To GridSpread.ActiveSheet.RowCount - 1
                ' Clearing both buffers drops leftover replies, so the later ReadExisting sees
                ' only what answers this row's command.
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()

                Cursor = Cursors.WaitCursor

                Sleep(500)

                ' GridCol is the column index and walks the row left to right. Each step that
                ' reads a cell advances it past the columns that step consumed.
                GridCol = 0
                ' CommandLength is rebuilt for each row from the digit counts of the mass,
                ' centre of mass, kill points and time fields. The base of 38 fits a one-digit
                ' mass and two-digit values in the other three. For example, mass "250", centre
                ' "50", kill points "5" and time 0.75 give 38 + 2 + 0 - 1 + 0 = 39.
                CommandLength = 38

                'START TYPE ARRAY FOR HEADER INFORMATION ***********************************
                Description = Replace(gridGages.ActiveSheet.GetText(GridRow, GridCol), "/", "LG")
                ' Description is forced to exactly four characters after each "/" becomes "LG":
                ' "A/B" becomes "ALGB", "Door1" becomes "Door", and "D1" becomes "D1  ".
                If Description.Length > 4 Then
                    Description = Description.Substring(0, 4)
                ElseIf Description.Length < 4 Then
                    Description = Description.PadRight(4, " ")
                End If

                GridCol += 1

                ModelString = Replace(gridGages.ActiveSheet.GetText(GridRow, GridCol), "", "")
                If ModelString.Length < 8 Then
                    ModelString = ModelString.PadRight(8, " ")
                End If

                GridCol += 1
                ' ModelIndex is the row's five-row group, so row 12 gives "2" and rows 45 to 49
                ' give "9". A row from 50 on matches no branch and keeps the previous row's index.
                If GridRow < 5 Then
                    ModelIndex = "0"
                ElseIf GridRow < 10 Then
                    ModelIndex = "1"
                ElseIf GridRow < 15 Then
                    ModelIndex = "2"
                ElseIf GridRow < 20 Then
                    ModelIndex = "3"
                ElseIf GridRow < 25 Then
                    ModelIndex = "4"
                ElseIf GridRow < 30 Then
                    ModelIndex = "5"
                ElseIf GridRow < 35 Then
                    ModelIndex = "6"
                ElseIf GridRow < 40 Then
                    ModelIndex = "7"
                ElseIf GridRow < 45 Then
                    ModelIndex = "8"
                ElseIf GridRow < 50 Then
                    ModelIndex = "9"
                End If

                ' These flags record which waveform text matched, so the second checkbox can pick
                ' a follow-up letter for it.
                Dim Gl1600 As Boolean = False
                Dim Gq400 As Boolean = False
                Dim Gy200 As Boolean = False
                Dim Gi100 As Boolean = False
                Dim GVclose As Boolean = False
                Dim GVpeak As Boolean = False

                'CHECK SPIKES  *****************************************************************
                If gridGages.ActiveSheet.Cells(GridRow, GridCol).Value = True Then
                    GridCol += 1
                    If gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "3200 Hz Vpeak" Then
                        WaveFormOrder = "x"
                        Gl1600 = True
                        GridCol = GridCol + 1

                    ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "1600 Hz Vpeak" Then
                        WaveFormOrder = "q"
                        Gq400 = True
                        GridCol = GridCol + 1

                    ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "800 Hz Vpeak" Then
                        WaveFormOrder = "u"
                        Gq400 = True
                        GridCol = GridCol + 1
                    End If

                    If gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "400 Hz Vpeak" Then
                        WaveFormOrder = "A"
                        Gl1600 = True
                        GridCol = GridCol + 1

                    ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "400 Hz Vclosing" Then
                        WaveFormOrder = "Q"
                        Gq400 = True
                        GridCol = GridCol + 1
                    End If

                    If gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "200 Hz Vpeak" Then
                        WaveFormOrder = "I"
                        Gy200 = True
                        GridCol = GridCol + 1

                    ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "200 Hz Vclosing" Then
                        WaveFormOrder = "Y"
                        GVclose = True
                        GridCol = GridCol + 1
                    End If

                    If gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "200 Hz Vpeak" Then
                        WaveFormOrder = "I"
                        Gy200 = True
                        GridCol = GridCol + 1

                    ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "200 Hz Vclosing" Then
                        WaveFormOrder = "Y"
                        GVclose = True
                        GridCol = GridCol + 1
                    End If

                    If gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "100 Hz Vpeak" Then
                        WaveFormOrder = "a"
                        Gi100 = True
                        GridCol = GridCol + 1

                    ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Text = "100 Hz Vclosing" Then
                        WaveFormOrder = "i"
                        GVpeak = True
                        GridCol = GridCol + 1
                    End If


                ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Value = False Then
                    ' With the first checkbox unchecked, the code is "0" and GridCol jumps from
                    ' column 2 to column 4, past the waveform text to the second checkbox.
                    WaveFormOrder = "0"
                    GridCol = GridCol + 2

                End If


                ' A checked second checkbox replaces the letter according to the flag set above.
                ' After "3200 Hz Vpeak" it becomes "C", after "800 Hz Vpeak" it becomes "S", and
                ' after "200 Hz Vclosing" it becomes "[".
                If gridGages.ActiveSheet.Cells(GridRow, GridCol).Value = True Then
                    If Gl1600 = True Then
                        WaveFormOrder = "C"
                        GridCol += 1
                    ElseIf Gq400 = True Then
                        WaveFormOrder = "S"
                        GridCol += 1
                    End If

                    If Gy200 = True Then
                        WaveFormOrder = "K"
                        GridCol += 1
                    ElseIf GVclose = True Then
                        WaveFormOrder = "["
                        GridCol += 1
                    End If

                    If Gi100 = True Then
                        WaveFormOrder = "c"
                        GridCol += 1
                    ElseIf GVpeak = True Then
                        WaveFormOrder = "k"
                        GridCol += 1
                    End If

                ElseIf gridGages.ActiveSheet.Cells(GridRow, GridCol).Value = False Then
                    GridCol += 1
                End If

                ' RankNum is an Integer compared with string literals, which Option Strict Off
                ' permits by conversion. Because RankNum advances only on an echoed row and wraps
                ' at five, rows 0 to 4 get ranks "1" to "5" and row 5 starts again at "1", in step
                ' with ModelIndex.
                If RankNum = "0" Then
                    DoorRank = "1"
                ElseIf RankNum = "1" Then
                    DoorRank = "2"
                ElseIf RankNum = "2" Then
                    DoorRank = "3"
                ElseIf RankNum = "3" Then
                    DoorRank = "4"
                ElseIf RankNum = "4" Then
                    DoorRank = "5"
                End If


                'BREAK VALUES COLUMNS AND SCALE  ***********************************************
                LSLValue = gridGages.ActiveSheet.GetText(GridRow, GridCol)
                ' The limit is sent in hundredths as digits only, padded to four. "1.5" gives 150
                ' and then "0150". Text that is not numeric throws here and ends the upload in the
                ' Catch block.
                LSLValue = CStr(LSLValue * 100)

                ' For a negative limit the sign is taken off before padding and put back in front:
                ' "-0.25" gives "-25", then "0025", then "-0025".
                If LSLValue.Contains("-") Then
                    LSLValue = LSLValue.Replace("-", "")
                    LSLValue = LSLValue.Replace(".", "")
                    LSLValue = LSLValue.PadLeft(4, "0")
                    LSLValue = "-" & LSLValue
                Else
                    LSLValue = LSLValue.Replace(".", "")
                    LSLValue = LSLValue.PadLeft(4, "0")
                End If
                GridCol += 1

                Dim USLValue As String
                USLValue = gridGages.ActiveSheet.GetText(GridRow, GridCol)
                ' The upper limit is encoded the same way as the lower one, so "12.5" is sent as
                ' "1250".
                USLValue = CStr(USLValue * 100)

                If USLValue.Contains("-") Then
                    USLValue = USLValue.Replace("-", "")
                    USLValue = USLValue.Replace(".", "")
                    USLValue = USLValue.PadLeft(4, "0")
                    USLValue = "-" & USLValue
                Else
                    USLValue = USLValue.Replace(".", "")
                    USLValue = USLValue.PadLeft(4, "0")
                End If
                GridCol += 1

                Dim Mass As String
                Mass = gridGages.ActiveSheet.GetText(GridRow, GridCol)
                ' Mass accepts one to three characters, and its length adjusts CommandLength by
                ' 0, +1 or +2.
                If Mass.Length = 1 Then
                ElseIf Mass.Length = 2 Then
                    CommandLength = CommandLength + 1
                ElseIf Mass.Length = 3 Then
                    CommandLength += 2
                End If

                ' Exit Sub ends the whole upload at this row. Rows echoed before it stay sent on
                ' the device, and the progress bar keeps its value.
                If Mass.Length > 3 Then
                    ErrWarning.SetError(btnUpdateGWHIZParameters, "Mass Value entered must be 1-999.")
                    Exit Sub
                Else
                    ErrWarning.Clear() 'Clear old errors
                End If

                GridCol = GridCol + 1

                Dim CofMass As String
                CofMass = gridGages.ActiveSheet.GetText(GridRow, GridCol)
                ' Two characters is the base width for centre of mass. "75" changes nothing, and
                ' "105" adds one.
                If CofMass.Length = 1 Then
                    CommandLength = CommandLength - 1
                ElseIf CofMass.Length = 2 Then
                ElseIf CofMass.Length = 3 Then
                    CommandLength += 1
                End If

                ' An empty or one-character value ends the upload, so its earlier adjustment of
                ' minus one never reaches a send.
                If CofMass.Length < 2 Then
                    ErrWarning.SetError(btnUpdateGWHIZParameters, "Center Of Mass Value entered must be 10-99.")
                    Exit Sub
                Else
                    ErrWarning.Clear() 'Clear old errors
                End If

                GridCol = GridCol + 1
                '************************************************************************************
                Dim Killpoints As String
                Killpoints = gridGages.ActiveSheet.GetText(GridRow, GridCol)

                ' An empty kill points cell has length 0, so it leaves CommandLength unchanged and
                ' also passes the length check below.
                If Killpoints.Length = 1 Then
                    CommandLength -= 1
                ElseIf Killpoints.Length = 2 Then
                End If


                If Killpoints.Length > 2 Then
                    ErrWarning.SetError(btnUpdateGWHIZParameters, "Kill Points Value entered must be 1-99.")
                    Exit Sub
                Else
                    ErrWarning.Clear() 'Clear old errors
                End If
                GridCol = GridCol + 1
                '************************************************************************************
                Dim TimeC As String
                TimeC = gridGages.ActiveSheet.GetText(GridRow, GridCol)
                ' The time constant goes in hundredths. For example, 1.28 becomes "128" (three
                ' digits, +1 to CommandLength) and 0.05 becomes "5" (-1).
                TimeC = CStr(TimeC * 100)

                If TimeC.Length = 1 Then
                    CommandLength -= 1
                ElseIf TimeC.Length = 2 Then
                ElseIf TimeC.Length = 3 Then
                    CommandLength += 1
                End If

                If TimeC.Length > 3 Then
                    ErrWarning.SetError(btnUpdateGWHIZParameters, "Time Constant Value entered must be 0-1.28")
                    Exit Sub
                Else
                    ErrWarning.Clear() 'Clear old errors
                End If
                GridCol = GridCol + 1
                '************************************************************************************
                DataStringParam = ""
                ' The command written next is "<@:L", the device entry WirelessArrayGWHIZ(4), then
                ' CommandLength as decimal text, then the payload from "<DOOR," to ">". With
                ' four-character limits, one-character mass and two-character other fields, that
                ' payload is 6+1+1+4+1+1+1+1+1+4+1+4+1+1+1+2+1+2+1+2+1 = 38 characters. WriteLine
                ' also appends the port's NewLine.
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()

                '*********************************************
                serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & CStr(CommandLength) & "<DOOR," & ModelIndex & "," & Description & "," & WaveFormOrder & "," & DoorRank & "," & _
                                            LSLValue & "," & USLValue & "," & Mass & "," & CofMass & "," & Killpoints & "," & TimeC & ">")
                ' The 1500 ms pause gives the device time to answer. ReadExisting then returns
                ' whatever has arrived without waiting for more.
                Sleep(1500)

                DataStringParam = serialCOMDiscover.ReadExisting()

                ' A reply counts as an acknowledgment only if it contains the padded Description,
                ' trailing spaces included. An empty or late reply is a failure and the row is
                ' sent again.
                If DataStringParam.Contains(Description) Then

                    Sleep(500)

                    ' On an echoed row both GridRow and RankNum move on and the bar gains 2, so 50
                    ' rows bring value to 100 before Change_Models adds its own steps.
                    DataStringParam = ""
                    GridRow += 1
                    RankNum += 1
                    Me.value += 2
                    Me.ProgressBarGWHIZUPload.Value = Me.value

                Else

                    ' Stepping j back makes the For loop repeat this row, because GridRow and
                    ' RankNum advance only on an acknowledged send. The loop therefore ends only
                    ' after RowCount rows are acknowledged or the abort below fires.
                    j = j - 1
                    DataStringParam = ""
                    serialCOMDiscover.DiscardInBuffer()
                    serialCOMDiscover.DiscardOutBuffer()
                    ProgWriteFailCount = ProgWriteFailCount + 1
                    Cursor = Cursors.Arrow
                    ' A failed row shows the bar one step back, but not below zero, without changing
                    ' value. The retry's success then moves it on by two from where it was.
                    Me.ProgressBarGWHIZUPload.Value = Math.Max(Me.value - 2, 0)

                    ' On the tenth unanswered send in total, "<W" is written, then after 5 seconds
                    ' Send_Enter_Setup_Mode is written. An error box is shown and the remaining
                    ' rows are not sent.
                    If ProgWriteFailCount = 10 Then
                        serialCOMDiscover.Write("<W")
                        Sleep(5000)
                        serialCOMDiscover.Write(Send_Enter_Setup_Mode)
                        MessageBox.Show("Program Update Failed- Check Base Status or Message Packet Failure.", "Upload to Mobile Device Error", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.ProgressBarGWHIZUPload.Value = 0
                        Me.lblCALNotice.Text = String.Empty
                        Exit Sub
                    End If

                End If

                ' RankNum wraps after five echoed rows, so each model group restarts its ranks at
                ' "1".
                If RankNum = 5 Then
                    RankNum = 0
                End If
            Next j
            Cursor = Cursors.Arrow

            ' Once every row is echoed, value is zeroed before Change_Models runs, so that
            ' method's progress starts again from zero. Change_Models receives the GridSpread
            ' field rather than the gridGages parameter.
            _MessageUpload = True
            Dim dlgSuccess As New dlgUploadMessage
            lblCALNotice.Text = "Program Update Complete. Please Exit Screen to Commit Changes."
            value = 0
            Me.ProgressBarGWHIZUPload.Value = 0
            Change_Models(GridSpread)

        Catch ex As Exception
            ' Any exception, such as non-numeric cell text or a serial port error, ends the upload
            ' here with _MessageUpload False and the bar at zero. No message box is shown, and
            ' lblCALNotice keeps its text.
            Dim dlgFail As New dlgUploadMessage
            _MessageUpload = False
            Cursor = Cursors.Arrow
            value = 0
            Me.ProgressBarGWHIZUPload.Value = 0

        End Try

    End Sub

    Private Sub Change_Models(ByRef gridGages As FarPoint.Win.Spread.FpSpread)

        ' Sends each model's name once, taken from column 1 of the first row of its five-row
        ' group. The other rows only advance the progress bar. Replies are read but never checked,
        ' so a MOD_NAME command that goes unanswered is not sent again.
        Dim DataStringParam As String
        Dim j As Integer
        Dim ModelString As String
        Dim i As String = String.Empty

        Dim GridRow As Integer = 0
        Dim GridCol As Integer = 0

        ErrWarning.Clear() 'Clear old errors


        Try

            Cursor = Cursors.Arrow

            For j = 0 To GridSpread.ActiveSheet.RowCount - 1
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()

                Cursor = Cursors.WaitCursor

                Sleep(500)

                GridCol = 0

                'START TYPE ARRAY FOR HEADER INFORMATION ***********************************
                GridCol += 1

                ModelString = Replace(gridGages.ActiveSheet.GetText(GridRow, GridCol), "", "")
                ' Names are padded to eight characters but not cut, so "M12" becomes "M12     "
                ' and a longer name is sent whole.
                If ModelString.Length < 8 Then
                    ModelString = ModelString.PadRight(8, " ")
                End If

                ' Only rows 0, 5, 10 and so on up to 45 send. i is the same group index that
                ' UploadMessage sends as ModelIndex. The prefix "21" is the payload length:
                ' "<MOD_NAME," is 10, plus 1 for the index, 1 for the comma, 8 for the name and 1
                ' for ">", which holds only for names of at most eight characters.
                If GridRow = 0 Then

                    i = "0"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 5 Then

                    i = "1"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 10 Then

                    i = "2"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 15 Then

                    i = "3"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 20 Then

                    i = "4"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 25 Then

                    i = "5"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 30 Then

                    i = "6"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 35 Then

                    i = "7"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 40 Then

                    i = "8"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()

                ElseIf GridRow = 45 Then

                    i = "9"
                    serialCOMDiscover.WriteLine("<@:L" & WirelessArrayGWHIZ(4) & "21<MOD_NAME," & i & "," & ModelString & ">")
                    Sleep(500)
                    DataStringParam = serialCOMDiscover.ReadExisting()
                End If
                ' The reply is discarded unread along with both buffers, so each row starts clean
                ' whether or not the device answered.
                DataStringParam = ""
                serialCOMDiscover.DiscardInBuffer()
                serialCOMDiscover.DiscardOutBuffer()

                ' Every row moves the bar by 2, whether it sent a name or not.
                GridRow += 1
                Me.value += 2
                Me.ProgressBarGWHIZUPload.Value = Me.value

            Next j
            Cursor = Cursors.Arrow

            ' Success leaves the same state as UploadMessage: _MessageUpload True, the completion
            ' notice shown, and the bar and value reset.
            _MessageUpload = True
            Dim dlgSuccess As New dlgUploadMessage
            lblCALNotice.Text = "Program Update Complete. Please Exit Screen to Commit Changes."
            value = 0
            Me.ProgressBarGWHIZUPload.Value = 0

        Catch ex As Exception
            ' Any exception here, such as a serial port error, sets _MessageUpload False and
            ' resets the bar, and no message box is shown.
            Dim dlgFail As New dlgUploadMessage
            _MessageUpload = False
            Cursor = Cursors.Arrow
            value = 0
            Me.ProgressBarGWHIZUPload.Value = 0

        End Try

    End Sub

    Function DoGridErrorsExist() As Boolean
        ' The checks run in a fixed order and stop at the first that finds a problem, whose text
        ' is put on the error provider beside the update button. If every check passes, execution
        ' reaches End Function without a Return and the function gives False. errMsg starts empty,
        ' so the message holds only the one failing check's text.
        Dim errMsg As String = String.Empty

        'Check for missing Characteristic values
        If MissingCharacteristics(GridSpread, errMsg, 0) Then 'charCol = 0
            ErrWarning.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If

        If Missing1stActiveCheckbox(GridSpread, errMsg, 2) Then
            ErrWarning.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If

        If MissingUSL(GridSpread, errMsg, 6) Then
            ErrWarning.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If
        If MissingLSL(GridSpread, errMsg, 5) Then
            ErrWarning.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If
        If MissingMass(GridSpread, errMsg, 7) Then
            ErrWarning.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If

        If MissingCenterofMass(GridSpread, errMsg, 8) Then
            ErrWarning.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If
        ' Kill points and limit errors are set on ErrWarningGrid, a different field from the
        ' ErrWarning used by the earlier checks and cleared by the upload methods.
        If MissingKillPts(GridSpread, errMsg, 9) Then
            ErrWarningGrid.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If

        If LimitCheck(GridSpread, errMsg, 5, 6) Then
            ErrWarningGrid.SetError(btnUpdateGWHIZParameters, errMsg)
            Return True
        End If

    End Function

    ''' <summary>
    ''' Collects the 1-based numbers of rows whose charCol cell is empty into the ByRef err. The
    ''' first empty row starts the sentence and later ones are appended, so empty rows at indexes 2
    ''' and 6 give "There are missing Characteristic Values in rows 3, 7". An exception skips the
    ''' Return, so the function gives False.
    ''' </summary>
    Function MissingCharacteristics(ByRef gridGages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal charCol As Integer) As Boolean

        Try
            Dim errFound As Boolean = False
            Dim i As Integer

            For i = 0 To gridGages.ActiveSheet.Rows.Count - 1
                If gridGages.ActiveSheet.GetText(i, charCol) = String.Empty Then
                    ' If err already holds this sentence on entry, new row numbers are added to it
                    ' instead of starting over.
                    If InStr(err, "There are missing Characteristic Values in rows", CompareMethod.Binary) > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Characteristic Values in rows " & CStr(i + 1)
                    End If
                    errFound = True
                End If
            Next

            Return errFound
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Same pattern as MissingCharacteristics for the door type column: it lists the 1-based rows
    ''' with empty text and gives False if an exception occurs.
    ''' </summary>
    Function MissingType(ByRef gridGages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal TypeCol As Integer) As Boolean

        Try
            Dim errFound As Boolean = False
            Dim i As Integer

            For i = 0 To gridGages.ActiveSheet.Rows.Count - 1
                If gridGages.ActiveSheet.GetText(i, TypeCol) = String.Empty Then
                    If InStr(err, "There are missing Door Type Values in rows", CompareMethod.Binary) > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Door Type Values in rows " & CStr(i + 1)
                    End If
                    errFound = True
                End If
            Next

            Return errFound
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Same pattern for the model column: it lists each empty row's 1-based number in err.
    ''' </summary>
    Function MissingModels(ByRef gridGages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal ModelCol As Integer) As Boolean

        Try
            Dim errFound As Boolean = False
            Dim i As Integer

            For i = 0 To gridGages.ActiveSheet.Rows.Count - 1
                If gridGages.ActiveSheet.GetText(i, ModelCol) = String.Empty Then
                    If InStr(err, "There are missing Models Values in rows", CompareMethod.Binary) > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Models Values in rows " & CStr(i + 1)
                    End If
                    errFound = True
                End If
            Next

            Return errFound
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Flags an unchecked box in the first row of any five-row model group, which are rows 0, 5 and
    ''' so on up to 45. These are the same rows from which Change_Models sends names. The message is
    ''' fixed and does not list the rows.
    ''' </summary>
    Function Missing1stActiveCheckbox(ByRef gridGages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal ActiveCol As Integer) As Boolean

        Try
            Dim errFound As Boolean = False
            Dim i As Integer
            ' Row 0 is not in the list because the condition tests i = 0 on its own. Rows from 50
            ' on are never checked.
            Dim ModelList = {5, 10, 15, 20, 25, 30, 35, 40, 45}

            For i = 0 To gridGages.ActiveSheet.Rows.Count - 1
                ' The cell's value is read, so an empty cell counts as unchecked.
                If Not CBool(gridGages.ActiveSheet.GetValue(i, ActiveCol)) AndAlso (Not CBool(gridGages.ActiveSheet.GetValue(i, ActiveCol)) And i = 0 Or Not CBool(gridGages.ActiveSheet.GetValue(i, ActiveCol)) And ModelList.Contains(i)) Then
                    err = "All First Models Doors mut be checked "
                    errFound = True
                End If
            Next
            Return errFound

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Same pattern for the rank column: it lists each empty row's 1-based number in err.
    ''' </summary>
    Function MissingRank(ByRef gridGages As FarPoint.Win.Spread.FpSpread, ByRef err As String, ByVal RankCol As Integer) As Boolean

        Try
            Dim errFound As Boolean = False
            Dim i As Integer

            For i = 0 To gridGages.ActiveSheet.Rows.Count - 1
                If gridGages.ActiveSheet.GetText(i, RankCol) = String.Empty Then
                    If InStr(err, "There are missing Rank Values in rows", CompareMethod.Binary) > 0 Then
                        err = err & ", " & CStr(i + 1)
                    Else
                        err = "There are missing Rank Values in rows " & CStr(i + 1)
                    End If
                    errFound = True
                End If
            Next

            Return errFound
        Catch ex As Exception

        End Try

    End Function

End Class
