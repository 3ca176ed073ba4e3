Imports System.Windows.Forms
Imports Wireless_Interface
Imports Xunit

''' <summary>The main window's gauge jobs, against the stand-in base and gauges.</summary>
Public Class GaugeTests

    ''' <summary>The gauge presses its button, and the user presses Gage Info.</summary>
    Friend Shared Sub Report(ByVal Base As BaseStandIn, ByVal Main As frmSearch, ByVal Gauge As String)
        ' Waits until the base has received the program's "<#C14" command, so the main window is
        ' talking to the base before the gauge presses its button.
        BaseStandIn.WaitFor(Function() Base.Log.Contains("<#C14"))
        Threading.Thread.Sleep(300)
        ' Only log text after this length is searched, so an earlier report of the same gauge
        ' cannot end the wait; several tests report one gauge more than once.
        Dim Before As Integer = Base.Log.Length
        Base.Operate("press " & Gauge)
        BaseStandIn.WaitFor(Function() Base.Log.Substring(Before).Contains("TX   report of " & Gauge))
        ' The pause lets the report reach the program before Gage Info reads it.
        Threading.Thread.Sleep(800)
        ' Gage Info is on the wireless setup tab, which is selected first.
        Main.TabBaseStation.SelectedTab = Main.TabWirelessSetup
        Main.btnGageInfo.PerformClick()
    End Sub

    ''' <summary>
    ''' Joins columns 0 to 10 of a row with "|", so an empty row reads as ten bars, "||||||||||".
    ''' </summary>
    Friend Shared Function Row(ByVal Main As frmSearch, ByVal Index As Integer) As String
        Dim Cells As New List(Of String)
        For Column As Integer = 0 To 10
            Cells.Add(Main.GridSpread.ActiveSheet.GetText(Index, Column))
        Next
        Return String.Join("|", Cells)
    End Function

    <Fact>
    Public Sub GageInfoFillsTheRowOfTheGaugeThatReportedAndClearGridEmptiesIt()
        Using Base As New BaseStandIn("usb")
            ' This is set before the main window starts, so the first report already carries
            ' SGTEST1.
            Base.Operate("set L01234 label SGTEST1")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L01234")
                Assert.Equal("SG-700|SGTEST1|L01234|YES|0|10|0000|0000|0000|MM|(+) Sign", Row(Main, 0))
                Report(Base, Main, "L01237")
                ' The second gauge takes row 1, and row 0 still holds the first.
                Assert.Equal("SG-700|SGTEST1|L01234|YES|0|10|0000|0000|0000|MM|(+) Sign", Row(Main, 0))
                ' A two-axis TP shows each numeric column as "A / B".
                Assert.Equal("TP-080|TPP0001|L01237|YES|0 / 0|10 / 10|0000 / 0000|0000 / 0000|0000 / 0000|MM|(+) Sign", Row(Main, 1))
                ' A gauge already listed keeps its one row.
                Report(Base, Main, "L01234")
                Assert.Equal("||||||||||", Row(Main, 2))
                Main.btnClearGrid.PerformClick()
                ' Clear Grid empties both rows, so the next gauge reported fills row 0.
                Assert.Equal("||||||||||", Row(Main, 0))
                Assert.Equal("||||||||||", Row(Main, 1))
                Report(Base, Main, "L01238")
                ' Only model, label and ID are compared for the 241.
                Assert.Equal("241-FG|FGG0001|L01238", String.Join("|", Row(Main, 0).Split("|"c).Take(3)))
            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A gauge of another base reports, is associated, and its next report shows it associated.
    ''' </summary>
    Private Shared Sub Associate(ByVal Kind As String, ByVal Gauge As String, ByVal Block As String, Optional ByVal ShownAtOnce As Boolean = False)
        Using Base As New BaseStandIn(Kind)
            ' The gauge sits on channel 15, and its first report must bring up the not-associated
            ' box.
            Base.Operate("set " & Gauge & " channel 15")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, Gauge)
                Assert.True(Boxes.Saw("is not associated with the current base station"))
                ' A reply to the INFO that Gage Info sent arrives before the user presses Associate,
                ' whose DiscardInBuffer then clears it (else it mixes into the next report).
                BaseStandIn.WaitFor(Function() Base.Log.Contains("<@:L" & Gauge & "06<INFO>"))
                Threading.Thread.Sleep(300)
                ' Boxes seen so far are cleared, so the Saw checks below only see boxes from the
                ' association on.
                Boxes.Shown.Clear()
                Main.btnAssociateGauge.PerformClick()
                ' Block is the log text of the base kind's own block, passed in by each caller.
                BaseStandIn.WaitFor(Function() Base.Log.Contains(Block))
                If ShownAtOnce Then
                    ' The USB path reads the gauge again at once: it now has the base's PAN ID and channel.
                    Assert.False(Boxes.Saw("is not associated"))
                    Assert.Equal(" The Current Wireless Gauge is Associated with the Selected Base Unit.", Main.lblAssociationStatus.Text)
                    Assert.Equal("SG-700|SG00002|" & Gauge & "|YES", String.Join("|", Row(Main, 0).Split("|"c).Take(4)))
                End If
                ' Cleared again, so the next report is judged on its own boxes.
                Boxes.Shown.Clear()
                Report(Base, Main, Gauge)
                Assert.False(Boxes.Saw("is not associated"))
                Assert.Contains("is Associated with the Selected Base Unit", Main.lblAssociationStatus.Text)
            End Sub)
            ' The base's log must name the base BS0417 somewhere after the block text.
            Assert.Matches(Block & ".*base " & "BS0417", Base.Log)
            ' Closing after an association lists the gauge (under Mono the Windows path is a file name in the working folder).
            Dim List As String = IO.Path.Combine(Base.Folder, "C:\Program Files\EVDARIA Corporation\VELDARIAWirelessList.txt")
            ' The list file must hold eleven lines, each the gauge's ID.
            Assert.Equal(Enumerable.Repeat(Gauge, 11), IO.File.ReadAllLines(List))
        End Using
    End Sub

    <Fact>
    Public Sub AssociateOnTheUsbBase()
        ' Only the USB path checks the row and label straight after the click (ShownAtOnce True).
        Associate("usb", "L04321", "MC-USB block", True)
    End Sub

    <Fact>
    Public Sub AssociateOnTheLegacyBase()
        Associate("legacy", "L04321", "legacy radio block")
    End Sub

    <Fact>
    Public Sub AssociateOnTheLegacyBaseOnChannel17SendsTheWholeBlock()
        Using Base As New BaseStandIn("legacy")
            ' Channel 17 is 0x11, escaped in the block: it is one byte longer than usual.
            Base.Operate("set channel 17")
            Base.Operate("set L04321 channel 17")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L04321")
                Main.btnAssociateGauge.PerformClick()
            End Sub)
            ' The block is awaited after the main window has closed. The pattern then fixes, in
            ' order, the size (83 bytes as sent, 79 entries), the gauge, the base, channel 17 and
            ' a good checksum.
            BaseStandIn.WaitFor(Function() Base.Log.Contains("legacy radio block"))
            Assert.Matches("legacy radio block \(83 bytes as sent, 79 entries.*gauge L04321.*base BS0417.*channel 17, checksum ok", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AddingANewGaugeSendsTheWholeLegacyBlock()
        Using Base As New BaseStandIn("legacy")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L04321")
                ' Associate_NEW_Gage is private and invoked by reflection, without pressing
                ' Associate.
                GetType(frmSearch).GetMethod("Associate_NEW_Gage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
            End Sub)
            BaseStandIn.WaitFor(Function() Base.Log.Contains("legacy radio block"))
            ' Here the block is 82 bytes as sent for 79 entries and also carries the base network
            ' address.
            Assert.Matches("legacy radio block \(82 bytes as sent, 79 entries.*gauge L04321.*base BS0417, base network 00-13-A2-00-40-11-7C-2D.*checksum ok", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AssociateA900MHzGauge()
        ' The 900 MHz gauge uses the USB base without the immediate check.
        Associate("usb", "L09000", "900 MHz radio block")
    End Sub

    <Fact>
    Public Sub AnAssociationThatFailsSaysSoAndListsNoGauge()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L04321")
                Main.TabBaseStation.SelectedTab = Main.TabBaseSetup
                ' Disconnecting closes the port, so Associate must report that the gauge could not
                ' be associated.
                Main.btnDisconnectBase.PerformClick()
                Main.TabBaseStation.SelectedTab = Main.TabWirelessSetup
                Main.btnAssociateGauge.PerformClick()
                Assert.True(Boxes.Saw("could not be associated"))
                GetType(frmSearch).GetMethod("Associate_NEW_Gage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
                ' Invoked directly with the port closed, the add leaves the progress bar at 0.
                Assert.Equal(0, Main.progressbar.Value)
            End Sub)
            ' No list file is written when the association fails.
            Assert.False(IO.File.Exists(IO.Path.Combine(Base.Folder, "C:\Program Files\EVDARIA Corporation\VELDARIAWirelessList.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesTheGaugeOffTheBase()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L01234")
                Main.TabBaseStation.SelectedTab = Main.TabWirelessSetup
                ' The button is looked up by name in PnlControls.
                Dim Remove As Button = CType(Main.PnlControls.Controls("btnRemoveAssociation"), Button)
                Remove.PerformClick()
                Assert.True(Boxes.Saw("De-association Steps"))
                ' The first click only shows the steps; the gauge is removed on the confirming click.
                Assert.Equal("YES", Main.GridSpread.ActiveSheet.GetText(0, 3))
                Assert.DoesNotContain("MC-USB block", Base.Log)
                ' The gauge reports again before the confirming click.
                Report(Base, Main, "L01234")
                ' A click while the removal runs (it pumps messages) must not start a second one.
                Dim Again As New Timer With {.Interval = 300}
                AddHandler Again.Tick, Sub()
                                           Again.Stop()
                                           Remove.PerformClick()
                                       End Sub
                Again.Start()
                Remove.PerformClick()
                ' Dispose ends the timer too if the removal finished before it fired.
                Again.Dispose()
                Assert.Equal("NO", Main.GridSpread.ActiveSheet.GetText(0, 3))
                ' The wait ends when "<#C14" has reached the base twice; the half second after
                ' lets the rest of the sequence reach the log.
                BaseStandIn.WaitFor(Function() Text.RegularExpressions.Regex.Matches(Base.Log, "RX   <#C14").Count = 2)
                Threading.Thread.Sleep(500)
                ' One removal sequence: the base PAN is changed twice and the block sent once.
                Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Base.Log, "RX   <#P").Count)
                Assert.Equal(1, Text.RegularExpressions.Regex.Matches(Base.Log, "MC-USB block").Count)
                Boxes.Shown.Clear()
                Report(Base, Main, "L01234")
                ' After the removal, the gauge's next report is no longer associated.
                Assert.True(Boxes.Saw("is not associated"))
            End Sub)
            ' The removal's block names the base as "BASE", not BS0417.
            Assert.Matches("MC-USB block.*gauge L01234.*base BASE", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AfterA900MHzRemovalTheNextRemovalShowsTheStepsFirst()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L09000")
                Dim Remove As Button = CType(Main.PnlControls.Controls("btnRemoveAssociation"), Button)
                ' The first click only shows the steps; after the report, the second click removes
                ' the gauge and sends the 900 MHz block.
                Remove.PerformClick()
                Report(Base, Main, "L09000")
                Remove.PerformClick()
                BaseStandIn.WaitFor(Function() Base.Log.Contains("900 MHz radio block"))
                Boxes.Shown.Clear()
                ' The third click must show the steps again rather than repeat the removal, which
                ' the single block still in the log a second later confirms.
                Remove.PerformClick()
                Assert.True(Boxes.Saw("De-association Steps"))
                Threading.Thread.Sleep(1000)
                Assert.Equal(1, Text.RegularExpressions.Regex.Matches(Base.Log, "900 MHz radio block").Count)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveOnTheLegacyBaseSendsTheWholeBlock()
        Using Base As New BaseStandIn("legacy")
            ' Channel 17 is 0x11, escaped in the block: it is one byte longer than usual.
            Base.Operate("set channel 17")
            Base.Operate("set L01234 channel 17")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L01234")
                Dim Remove As Button = CType(Main.PnlControls.Controls("btnRemoveAssociation"), Button)
                Remove.PerformClick()
                Report(Base, Main, "L01234")
                Remove.PerformClick()
                ' The confirming click after the report marks the row NO.
                Assert.Equal("NO", Main.GridSpread.ActiveSheet.GetText(0, 3))
            End Sub)
            BaseStandIn.WaitFor(Function() Base.Log.Contains("legacy radio block"))
            ' This removal's block is 81 bytes as sent for 79 entries, with base BASE and channel
            ' 17.
            Assert.Matches("legacy radio block \(81 bytes as sent, 79 entries.*gauge L01234.*base BASE.*channel 17, checksum ok", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveWithThePortClosedKeepsTheGaugeAndTheProgram()
        Using Base As New BaseStandIn("legacy")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L01234")
                Main.TabBaseStation.SelectedTab = Main.TabBaseSetup
                Main.btnDisconnectBase.PerformClick()
                Assert.False(Main.serialCOMDiscover.IsOpen)
                Main.TabBaseStation.SelectedTab = Main.TabWirelessSetup
                Dim Remove As Button = CType(Main.PnlControls.Controls("btnRemoveAssociation"), Button)
                ' Both clicks, steps and confirm, run with the port closed. The row keeps YES, and
                ' reaching the end of the test shows the program is still running.
                Remove.PerformClick()
                Remove.PerformClick()
                Assert.Equal("YES", Main.GridSpread.ActiveSheet.GetText(0, 3))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeChannelMovesTheBaseAndTheLabelsFollow()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Main.btnChangeChannel.PerformClick()
                Dim Channel As frmChannelUpdate = Application.OpenForms.OfType(Of frmChannelUpdate)().Single()
                ' The channel window's frmMain is the main window that opened it.
                Assert.Same(Main, Channel.frmMain)
                Channel.cboChannel.Text = "20"
                Channel.btnOK.PerformClick()
                ' After OK the main window shows channel 20 and its port is open.
                Assert.Equal("20", Main.lblBaseRFChannel.Text)
                Assert.True(Main.serialCOMDiscover.IsOpen)
            End Sub)
            ' After the main window closes, "show" must put channel=20 into the base's log.
            Base.Operate("show")
            Assert.Contains("channel=20", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub DiagnosticsShowsWhatArrivesAndSendsACommand()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                ' OnKeyDown is protected, so Ctrl+F12 is delivered by reflection, as if pressed on
                ' the main window.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {New KeyEventArgs(Keys.Control Or Keys.F12)})
                Dim Diagnostics As frmDiagnostic = Application.OpenForms.OfType(Of frmDiagnostic)().Single()
                ' Hot_Key_Pushed is set while the diagnostic window is open and cleared when it
                ' closes, as the last check shows.
                Assert.True(Hot_Key_Pushed)
                BaseStandIn.WaitFor(Function() Base.Log.Contains("<#C14"))
                Base.Operate("press L01234")
                ' A gauge press must appear in the diagnostic traffic as "Setup Mode Report".
                Assert.True(Ui.PumpUntil(Function() Diagnostics.txtTraffic.Text.Contains("Setup Mode Report"), 5000))
                Diagnostics.txtCommand.Text = "<*"
                ' Sending "<*" from the window must bring "Settings Review" into the traffic.
                Diagnostics.btnSend.PerformClick()
                Assert.True(Ui.PumpUntil(Function() Diagnostics.txtTraffic.Text.Contains("Settings Review"), 5000))
                Diagnostics.Close()
                Assert.False(Hot_Key_Pushed)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AChannelMismatchYesMovesTheBaseToTheGaugesChannel()
        Using Base As New BaseStandIn("legacy")
            ' Every box is answered Yes (the argument after the body), including the Channel
            ' Mismatch box.
            Base.Operate("set L04321 pan 1A2B")
            OnMainWindow(Sub(Main, Boxes)
                Report(Base, Main, "L04321")
                Assert.True(Boxes.Saw("Channel Mismatch"))
                Assert.Contains("does not Match the Base RF Channel", Main.lblAssociationStatus.Text)
                ' Waits for the gauge's INFO reply, then presses Gage Info again to fill the row.
                BaseStandIn.WaitFor(Function() Base.Log.Contains("TX   INFO of L04321"))
                Threading.Thread.Sleep(300)
                Main.btnGageInfo.PerformClick()
                Assert.Equal("SG-700|SG00002|L04321|YES", String.Join("|", Row(Main, 0).Split("|"c).Take(4)))
            End Sub, DialogResult.Yes)
            ' The base's active channel must have gone from 15 to 12.
            Assert.Contains("active channel 15 -> 12", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub GageInfoTellsTheReplyKindsApart()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Main.TabBaseStation.SelectedTab = Main.TabWirelessSetup
                ' VB strings have no escapes, so "\r" reaches Operate as a backslash and an r.
                Base.Operate("send RF CHANNEL CHANGED\rRF Channel............15\r")
                Main.btnGageInfo.PerformClick()
                Assert.Equal("The Wireless Base RF Channel was changed correctly.", Main.WirelessSignal.Text)
                ' Line breaks alone, before any report, count as a badly sent string.
                Base.Operate("send \r\n")
                Main.btnGageInfo.PerformClick()
                Assert.Equal("Requested Serial String was incorrectly sent to the Wireless Gauge", Main.WirelessSignal.Text)
                ' Twelve lines with no report in them are also a badly sent string, and row 0
                ' stays empty.
                Base.Operate("send line 1\rline 2\rline 3\rline 4\rline 5\rline 6\rline 7\rline 8\rline 9\rline 10\rline 11\rline 12\r")
                Main.btnGageInfo.PerformClick()
                Assert.Equal("Requested Serial String was incorrectly sent to the Wireless Gauge", Main.WirelessSignal.Text)
                Assert.Equal(String.Empty, Main.GridSpread.ActiveSheet.GetText(0, 0))
                ' After a full report: line breaks alone ask for setup mode, and a short reply changes nothing.
                Report(Base, Main, "L01234")
                Boxes.Shown.Clear()
                Base.Operate("send \r\n")
                Main.btnGageInfo.PerformClick()
                Assert.True(Boxes.Saw("Please place the Wireless Gauge in Setup Mode"))
                Base.Operate("send line 1\rline 2\rline 3\rline 4\rline 5\rline 6\rline 7\rline 8\rline 9\rline 10\rline 11\rline 12\r")
                Main.btnGageInfo.PerformClick()
                ' Row 0 still holds what the full report put there.
                Assert.Equal("SG-700|SG00001|L01234|YES|0|10|0000|0000|0000|MM|(+) Sign", Row(Main, 0))
            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' An SG gauge's window was opened and closed and the grid cleared; a G-WHIZ reports, Gage Info
    ''' reads the SG gauge's INFO twice, and the G-WHIZ reports again: it keeps its one row.
    ''' </summary>
    <Fact>
    Public Sub AGaugeFoundAgainKeepsItsOneRow()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                ' Counts the base's INFO transmissions for L01234 in the log.
                Dim InfoReplies = Function() Text.RegularExpressions.Regex.Matches(Base.Log, "TX   INFO of L01234").Count
                EditGagesTests.Open(Base, Main, "L01234").Close()
                Main.btnClearGrid.PerformClick()
                Report(Base, Main, "GW0001")
                ' Gage Info reads the SG gauge's INFO, asked for again, and reads that too.
                Dim Before As Integer = InfoReplies()
                Main.btnGageInfo.PerformClick()
                ' The second press comes only once the base has sent another INFO for L01234.
                BaseStandIn.WaitFor(Function() InfoReplies() > Before)
                Threading.Thread.Sleep(300)
                Main.btnGageInfo.PerformClick()
                Report(Base, Main, "GW0001")
                ' Exactly one row may read GW0001 in column 1.
                Assert.Single(Enumerable.Range(0, Main.GridSpread.ActiveSheet.RowCount).Where(Function(r) Main.GridSpread.ActiveSheet.GetText(r, 1) = "GW0001"))
            End Sub)
        End Using
    End Sub

End Class
