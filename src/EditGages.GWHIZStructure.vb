Imports FarPoint.Win.Spread
Imports System.Threading

Partial Public Class EditGages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are form fields, so their values carry across the recursive retries rather than
    ''' starting fresh in each call.
    ''' </summary>
    Dim ArrayGWHIZModel() As String
    Dim intloop As Integer, intloop2 As Integer
    Dim RowCounter As Integer, ColCounter As Integer, GWHIZError As Integer

    ''' <summary>
    ''' Requests the STRUCT reply for channels 0 to 9 and writes five grid rows per channel. The
    ''' parameter shadows the form field gridGages, and retries always pass GridSpread, whatever the
    ''' caller passed.
    ''' </summary>
    Private Sub DetermineGWHIZStructure(ByRef gridGages As FpSpread)
        Dim intEntry As Integer, intRowsPerChannel As Integer,
            intChannelCount As Integer, StrModel As String
        Try
            intRowsPerChannel = 5
            intChannelCount = 10
            intEntry = 0
            ' Drops stale bytes so they are not read as part of the first STRUCT reply.
            serialCOMDiscover.DiscardInBuffer() 'ensure buffers are clear
            serialCOMDiscover.DiscardOutBuffer()
            strDataCOM1 = String.Empty
            ' One locked cell in column 2 for each of the ten channels, five rows apart, matching
            ' the five rows written per channel.
            gridGages.ActiveSheet.Cells(0, 2).Locked = True
            gridGages.ActiveSheet.Cells(5, 2).Locked = True
            gridGages.ActiveSheet.Cells(10, 2).Locked = True
            gridGages.ActiveSheet.Cells(15, 2).Locked = True
            gridGages.ActiveSheet.Cells(20, 2).Locked = True
            gridGages.ActiveSheet.Cells(25, 2).Locked = True
            gridGages.ActiveSheet.Cells(30, 2).Locked = True
            gridGages.ActiveSheet.Cells(35, 2).Locked = True
            gridGages.ActiveSheet.Cells(40, 2).Locked = True
            gridGages.ActiveSheet.Cells(45, 2).Locked = True
            ' The loop starts from the current value of the form field intloop2, not from zero, so
            ' a recursive retry resumes at the channel that failed. A call starts from intloop2 0,
            ' which the end of this method puts back for the next Load Models.
            For intloop2 = intloop2 To intChannelCount - 1
                ' Each channel starts at its own five rows and its own share of the progress, so a
                ' retried channel is written again in place and an unanswered one is skipped.
                RowCounter = intloop2 * intRowsPerChannel
                ColCounter = 0
                value = RowCounter * 2
                ' Per channel this waits 0.5 s before sending and 2 s for the reply, plus another
                ' 2 s if the first read is empty: up to 4.5 s blocking the calling thread.
                Thread.Sleep(500)
                serialCOMDiscover.Write("<@:L" & EVDARIA_Wireless_Label & "10<STRUCT," & intloop2 & ">")
                Thread.Sleep(2000) ' Add a 2 second delay to allow SERIAL input to be collected
                strDataCOM1 = serialCOMDiscover.ReadExisting()
                ' ReadExisting returns only what has arrived so far; an empty result gets one
                ' resend of the same request and a second 2 s wait.
                If strDataCOM1 = String.Empty Then
                    serialCOMDiscover.Write("<@:L" & EVDARIA_Wireless_Label & "10<STRUCT," & intloop2 & ">")
                    Thread.Sleep(2000) ' Add a 2 second delay to allow SERIAL input to be collected
                    strDataCOM1 = serialCOMDiscover.ReadExisting()
                End If
                If strDataCOM1 <> String.Empty Then
                    ArrayGWHIZModel = strDataCOM1.Split(New Char() {CChar(vbCr)}, StringSplitOptions.RemoveEmptyEntries)
                    ' A full reply is 46 entries: entry 0, then five rows of nine (model, filter
                    ' code, one unread entry, gain, radius, Vcal, Forf, SP span, FSO), so 1 + 5 ×
                    ' 9 = 46. Row 2 starts at index 10, row 5 at 37, and the last FSO is index 45.
                    If ArrayGWHIZModel.Length = 46 Then
                        For intloop = 0 To intRowsPerChannel - 1
                            '<@:LA10<STRUCT,0><STRUCT,0,0,57/57,1000,0,0,0,0,1657,1657,102,0x0Q0S0I016500,0,5>
                            strDataCOM1 = String.Empty
                            ' Every case does the same thing: write entry 0 into column 1 and step
                            ' intEntry past it, so row r's fields start at entry 1 + 9 × r.
                            Select Case intloop2
                                Case Is = 0
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 1
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 2
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 3
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 4
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 5
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 6
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 7
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 8
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1
                                Case Is = 9
                                    ColCounter += 1
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = ArrayGWHIZModel(0)
                                    intEntry += 1

                            End Select
                            ' "57/57" is shown as "57LG57". ColCounter steps back one so the model
                            ' lands in column 0, left of the entry-0 value in column 1.
                            StrModel = Replace(ArrayGWHIZModel(intEntry), "/", "LG")
                            ColCounter -= 1
                            gridGages.ActiveSheet.SetText(RowCounter, ColCounter, StrModel)  ' model
                            ColCounter += 2 ' skip a cell
                            intEntry += 1
                            '<@:LA10<STRUCT,0><STRUCT,0,0,57/57,1000,0,0,0,0,1657,1657,102,0x0Q0S0I016500,0,5>
                            If ArrayGWHIZModel(intEntry) = "0" Then
                                ' Code "0" means no filter: column 2 False, column 3 "N/A", column
                                ' 4 False.
                                gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = False
                                ColCounter += 1 ' next cell
                                gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "N/A"
                                ColCounter += 1 ' next cell
                                gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = False
                                intEntry += 1
                            Else
                                If ArrayGWHIZModel(intEntry) = "x" Then
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "3200 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "q" Then   'Vp 1.6K
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "1600 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "u" Then   'Vp 800
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "800 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                End If
                                ' These checks run one after another on whatever entry intEntry
                                ' now points at, and each match advances it. The nine-entry stride
                                ' holds only when exactly one code matches per row; a code
                                ' matching none is stepped past after the last check.
                                If ArrayGWHIZModel(intEntry) = "A" Then  'Vp 400
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "400 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "C" Then   'Vp open 400 Hz
                                    ' The open codes (C, S, K, "[", c, k) also set column 4 True;
                                    ' the other codes leave column 4 as it was.
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "400 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    intEntry += 1
                                End If

                                If ArrayGWHIZModel(intEntry) = "Q" Then  'Vc 400
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "400 Hz Vclosing"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "S" Then   'Vc open 400 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "400 Hz Vclosing"
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    intEntry += 1
                                End If

                                If ArrayGWHIZModel(intEntry) = "I" Then  'Vp 200 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "200 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "K" Then   'Vp open 200 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "200 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    intEntry += 1
                                End If

                                If ArrayGWHIZModel(intEntry) = "Y" Then   'Vc 200 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "200 Hz Vclosing"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "[" Then   'Vc open 200 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "200 Hz Vclosing"
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    intEntry += 1
                                End If

                                If ArrayGWHIZModel(intEntry) = "a" Then   'Vp 100 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "100 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "c" Then   'Vp open 100 Hz 
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "100 Hz Vpeak"
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    intEntry += 1
                                End If

                                If ArrayGWHIZModel(intEntry) = "i" Then   'Vc 100 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "100 Hz Vclosing"
                                    ColCounter += 1 ' next cell
                                    intEntry += 1
                                ElseIf ArrayGWHIZModel(intEntry) = "k" Then   'Vc open 100 Hz
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = "100 Hz Vclosing"
                                    ColCounter += 1 ' next cell
                                    gridGages.ActiveSheet.Cells(RowCounter, ColCounter).Value = True
                                    intEntry += 1
                                End If
                                If ColCounter = 2 Then ' no code matched: skip its entry and its two cells
                                    ColCounter += 2
                                    intEntry += 1
                                End If
                            End If
                            ' intEntry skips one entry here on every path, so the entry after
                            ' the filter code is never shown.
                            ColCounter += 1 ' next cell
                            intEntry += 1
                            ' Gain, radius and FSO arrive as hundredths: "1657" becomes 16.57.
                            ' CDbl and CStr use the current culture, so the stored text may carry
                            ' a comma as decimal separator.
                            ArrayGWHIZModel(intEntry) = CStr(CDbl(ArrayGWHIZModel(intEntry)) / 100)
                            gridGages.ActiveSheet.SetValue(RowCounter, ColCounter, ArrayGWHIZModel(intEntry))  ' Gain
                            ColCounter += 1 ' next cell
                            intEntry += 1
                            ArrayGWHIZModel(intEntry) = CStr(CDbl(ArrayGWHIZModel(intEntry)) / 100)
                            gridGages.ActiveSheet.SetValue(RowCounter, ColCounter, ArrayGWHIZModel(intEntry))  ' Rad
                            ColCounter += 1 ' next cell
                            intEntry += 1
                            gridGages.ActiveSheet.SetValue(RowCounter, ColCounter, ArrayGWHIZModel(intEntry))  '  Vcal
                            ColCounter += 1 ' next cell
                            intEntry += 1
                            gridGages.ActiveSheet.SetValue(RowCounter, ColCounter, ArrayGWHIZModel(intEntry))  '  Forf
                            ColCounter += 1 ' next cell
                            intEntry += 1
                            gridGages.ActiveSheet.SetValue(RowCounter, ColCounter, ArrayGWHIZModel(intEntry))  '  SP Span
                            ColCounter += 1 ' next cell
                            intEntry += 1
                            ArrayGWHIZModel(intEntry) = CStr(CDbl(ArrayGWHIZModel(intEntry)) / 100)
                            gridGages.ActiveSheet.SetValue(RowCounter, ColCounter, ArrayGWHIZModel(intEntry))  '  FSO
                            ColCounter += 1 ' next cell
                            RowCounter += 1
                            ColCounter = 0
                            ' Two per row; 50 rows bring value to 100.
                            value = value + 2
                            ProgressBarGWHIZUPload.Value = value
                        Next intloop
                    Else  ' another problem 
                        intloop = 0
                        ' A wrong-length reply counts toward the two-failure limit like an
                        ' exception: the Catch retries the same channel once, then closes.
                        Throw New Exception("The STRUCT reply has " & ArrayGWHIZModel.Length & " entries, not 46.")
                    End If
                End If
                intEntry = 0
                ' If no reply has been split yet, ArrayGWHIZModel is Nothing and Array.Clear
                ' throws, which lands in the Catch retry. After the first parsed reply, a channel
                ' with two empty reads writes no rows; the next channel still starts at its own row.
                Array.Clear(ArrayGWHIZModel, 0, ArrayGWHIZModel.Length)
            Next intloop2
        Catch ex As Exception  'problem 
            intloop = 0
            ' Only the second exception counted here ends the read; the first retries the current
            ' channel by recursion.
            GWHIZError += 1  ' updates error count
            If GWHIZError = 2 Then 'force close
                trmReadings.Enabled = False
                serialCOMDiscover.Close()
                frmSearch.Show()
                frmSearch.SerialPortCOMControl()
                frmSearch.SerialPortStatus.Text = String.Empty
                frmSearch.WirelessSignal.Text = String.Empty
                frmSearch.SerialPortStatus.Text = " The Wireless G-WHIZ Struct command not recognized. Please double click selected row again."
                frmSearch.ConnectionStatus.BackColor = Color.Red
                _Updated_Gauge = True
                _GaugeUpdated = True
                value = 0
                ProgressBarGWHIZUPload.Value = 0
                Me.Close()
            Else
                DetermineGWHIZStructure(GridSpread)
            End If
        End Try
        ' Runs on every path out of the Try, including each nested retry as it returns and after
        ' Me.Close in the Catch, since Close does not leave this method.
        value = 0
        ProgressBarGWHIZUPload.Value = 0
        Me.Cursor = Cursors.Arrow
        btnUpdateGWHIZParameters.Enabled = True
        ' The next Load Models reads every channel again, with no failure counted yet.
        intloop2 = 0
        GWHIZError = 0
    End Sub

End Class
