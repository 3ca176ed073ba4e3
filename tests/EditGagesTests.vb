Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports Wireless_Interface
Imports Xunit

''' <summary>The gauge window (EditGages) of the standard gauges, against the stand-in base and gauges.</summary>
Public Class EditGagesTests

    ''' <summary>The gauge reports in, and the user double-clicks its row: the grid raises CellDoubleClick
    ''' from its mouse-down on the cell, as for a real double-click.</summary>
    Friend Shared Function Open(ByVal Base As BaseStandIn, ByVal Main As frmSearch, ByVal Gauge As String) As EditGages
        ' Report makes the gauge report and presses Gage Info, so the gauge has a row in the main
        ' grid before that row is searched for.
        GaugeTests.Report(Base, Main, Gauge)
        Dim Grid As FpSpread = Main.GridSpread
        ' Column 2 holds the gauge ID, as in "SG-700|SGTEST1|L01234|...". First throws when no row
        ' matches, which fails the calling test.
        Dim Row As Integer = Enumerable.Range(0, Grid.ActiveSheet.RowCount).First(Function(r) Grid.ActiveSheet.GetText(r, 2) = Gauge)
        ' CellRect is non-public, so it is reached by reflection with the sheet, the row and
        ' column 0. Its Rectangle gives the cell's position inside the grid.
        Dim Cell = CType(GetType(FpSpread).GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {Grid.ActiveSheet, Row, 0}), Rectangle)
        ' The point sits 3 pixels inside the cell's top-left corner, so it lands in the cell
        ' rather than on a grid line. The event carries a click count of 2.
        GetType(FpSpread).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {New MouseEventArgs(MouseButtons.Left, 2, Cell.X + 3, Cell.Y + 3, 0)})
        ' Single needs exactly one visible EditGages: windows that are open but hidden are
        ' ignored, and none or two visible ones fail the test.
        Return Application.OpenForms.OfType(Of EditGages)().Single(Function(f) f.Visible)
    End Function

    ''' <summary>Starts the stand-in base (after the operator commands) and the main window, opens the
    ''' gauge's window, runs the body on the UI thread, then closes the gauge window and the main window.</summary>
    Private Shared Sub WithGauge(ByVal Gauge As String, ByVal Body As Action(Of BaseStandIn, frmSearch, EditGages, Dialogs), ByVal ParamArray Setup() As String)
        ' The Using block disposes the base only after the whole UI part has finished, Finally
        ' included, so the body and the window cleanup can still reach it.
        Using Base As New BaseStandIn("usb")
            ' The setup commands reach the base before the main window starts, so the gauge
            ' already has its configuration, label, timeout or calibration state when its INFO is
            ' first read. For example, "set L01235 label DSGLOAD" makes the window show
            ' txtGaugeLabel=DSGLOAD.
            For Each Command As String In Setup
                Base.Operate(Command)
            Next
            Ui.Run(Sub()
                       Using Boxes As New Dialogs
                           Dim Main = BaseTests.Start(Boxes)
                           Try
                               ' The gauge window is opened inside the Try, so a failure while
                               ' opening still reaches the Finally that closes the main window.
                               Body(Base, Main, Open(Base, Main, Gauge), Boxes)
                           Finally
                               ' ToList copies the open gauge windows first, because each Close
                               ' removes a form from Application.OpenForms, and enumerating that
                               ' collection while it changes would throw. Windows a body already
                               ' closed are no longer listed.
                               For Each Edit In Application.OpenForms.OfType(Of EditGages)().ToList()
                                   Edit.Close()
                               Next
                               ' The main window closes last, after its gauge windows; the closing
                               ' tests show that closing a gauge window makes the main window
                               ' visible again.
                               Main.Close()
                           End Try
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>The gauge's commands the stand-in received, in order.</summary>
    Private Shared Function Received(ByVal Base As BaseStandIn, ByVal Gauge As String) As List(Of String)
        ' Keeps only log lines containing " RX " that carry this gauge's "<@:L" prefix, and cuts
        ' each one to start at that prefix. A line ending "RX   <@:LL0123806<EXIT>" yields
        ' "<@:LL0123806<EXIT>".
        Return Base.Log.Split(New Char() {ChrW(10)}).Where(Function(l) l.Contains(" RX ") AndAlso l.Contains("<@:L" & Gauge)).
            Select(Function(l) l.Substring(l.IndexOf("<@:L"))).ToList()
    End Function

    ''' <summary>The gauge's commands after its window opened, without the INFO, READ and BATT requests.</summary>
    Private Shared Function Commands(ByVal Base As BaseStandIn, ByVal Gauge As String) As String()
        ' The fixed 400 ms pause lets commands still in flight reach the base's log before it is
        ' read.
        Threading.Thread.Sleep(400)
        ' IndexOf("<", 3) skips the leading "<@:" and finds the next "<", so "<@:LL0123806<EXIT>"
        ' becomes "<EXIT>".
        Dim All = Received(Base, Gauge).Select(Function(c) c.Substring(c.IndexOf("<", 3))).ToList()
        ' Everything up to and including the last "<INFO>" (the one Open caused) is dropped. With
        ' no INFO, LastIndexOf gives -1 and Skip(0) keeps everything. The rest keeps the order
        ' received.
        Return All.Skip(All.LastIndexOf("<INFO>") + 1).Where(Function(c) c <> "<READ>" AndAlso c <> "<BATT>").ToArray()
    End Function

    ''' <summary>The named controls take the values ("txtOffset=2;rdoUnitMM=True": a box's text, a button checked).</summary>
    Private Shared Sub SetControls(ByVal Edit As Form, ByVal Pairs As String)
        For Each Pair In Pairs.Split(";"c)
            ' Find searches all nested containers, such as tabs and group boxes, and (0) throws
            ' when no control has the name. The value is the text between the first and second
            ' "=", so "txtGageTimeOut=" gives an empty value, which empties the box.
            Dim Target As Control = Edit.Controls.Find(Pair.Split("="c)(0), True)(0), Value As String = Pair.Split("="c)(1)
            ' A button's value goes through CBool: "True" checks a radio button and so unchecks
            ' the others in its group, while text such as "abc" would throw here.
            If TypeOf Target Is RadioButton Then
                CType(Target, RadioButton).Checked = CBool(Value)
            ElseIf TypeOf Target Is CheckBox Then
                CType(Target, CheckBox).Checked = CBool(Value)
            Else
                ' Every other control, text box or label, takes the value as its Text, so
                ' "txtOffset=2.5" puts "2.5" in that box.
                Target.Text = Value
            End If
        Next
    End Sub

    ''' <summary>What the named controls show, in the layout SetControls takes.</summary>
    Private Shared Function Showing(ByVal Edit As Form, ByVal Pairs As String) As String
        ' Rebuilds the Name=Value layout from what each control shows. A test can therefore pass
        ' one string both as the names to look up and as the expected result, and the two are
        ' equal only when every control shows its value. A pair without "=", such as
        ' "lblLiveReadingCalc", is a whole name, and it comes back with its current text.
        Return String.Join(";", Pairs.Split(";"c).Select(Function(Pair)
                                                              Dim Target As Control = Edit.Controls.Find(Pair.Split("="c)(0), True)(0)
                                                              ' Boolean.ToString gives "True" or "False", the same
                                                              ' spelling the expected strings use.
                                                              If TypeOf Target Is RadioButton Then Return Target.Name & "=" & CType(Target, RadioButton).Checked.ToString()
                                                              If TypeOf Target Is CheckBox Then Return Target.Name & "=" & CType(Target, CheckBox).Checked.ToString()
                                                              ' The control's own Name is written back, not the
                                                              ' key that found it.
                                                              Return Target.Name & "=" & Target.Text
                                                          End Function))
    End Function

    <Fact>
    Public Sub DoubleClickOpensTheWindowWithTheGaugesValues()
        ' The setup commands at the end give the gauge the label DSGLOAD and timeout 8, which the
        ' expected txtGaugeLabel and txtGageTimeOut values repeat.
        WithGauge("L01235", Sub(Base, Main, Edit, Boxes)
                                ' Opening a gauge window hides the main window.
                                Assert.False(Main.Visible)
                                ' A DualSG-700 is shown on the SG tab.
                                Assert.Same(Edit.TabSGGages, Edit.TabControl1.SelectedTab)
                                Dim Expected = "txtGaugeModel=DualSG-700;txtWGID=L01235;txtGaugeLabel=DSGLOAD;txtOffset=0;txtOffsetSGB=0;txtSpan=10;txtGageTimeOut=8;" &
                                               "rdoUnitMM=True;rdoAudioON=True;rdoNegativeSign=True;rdoInvert_B_Axis_Neg=True;chkPushReverse=False"
                                Assert.Equal(Expected, Showing(Edit, Expected))
                                Assert.True(Edit.GrpDualSGCal_Axis_B.Visible)
                                ' No message box may appear while the window loads the gauge's
                                ' values.
                                Assert.Empty(Boxes.Shown)
                            End Sub, "set L01235 config 3", "set L01235 label DSGLOAD", "set L01235 timeout 8")
    End Sub

    ''' <summary>Each type's update button: the user changes the values and clicks it; the gauge applies the
    ''' commands, so the window opened again on the gauge's new INFO shows the same values.</summary>
    <Theory>
    <InlineData("L01234", "btnUpdate", "txtGaugeLabel=SGNEW01;txtOffset=2.5;txtSpan=12;txtGageTimeOut=7;rdoUnitInches=True;rdoAudioON=True;rdoPositiveSign=True;chkPushReverse=True")>
    <InlineData("L01235", "btnUpdate", "txtGaugeLabel=DSGNEW1;txtOffset=4.5;txtOffsetSGB=3;txtSpan=11;txtGageTimeOut=6;rdoUnitMM=True;rdoAudioON=True;rdoNegativeSign=True;rdoInvert_B_Axis_Plus=True")>
    <InlineData("L01236", "btnProbeUpdate", "txtProbeLabel=PRBNEW1;txtProbeOffset=3;txtProbeSpan=9;txtProbeTimeOut=4;rdoProbeUnitInches=True;rdoProbeAudioOFF=True;rdoProbeNegativeSign=True")>
    <InlineData("L01237", "btnTPUpdate", "txtTPLabel=TPNEW01;txtTPOffsetA=12.5;txtTPOffsetB=2;txtTPASpan=15;txtTPBSpan=16;txtTPTimeOut=3;rdoTPUnitsMM=True;rdoTPAudioON=True;rdoTPPositiveSign_A=True;rdoTPPositiveSign_B=True;chkTPCalcActive=False")>
    <InlineData("L01238", "btnFGUpdate", "txtFGLabel=FGNEW01;txtOffsetFlush=1;txtOffsetGap=2.5;txtFlushSpan=15;txtGapSpan=16;txtFGTimeOut=3;rdoFGUnitInches=True;rdoFGAudioON=True;rdoFlushNegativeSign=True;rdoGapPositiveSign=True")>
    <InlineData("L01234", "btnUpdate", "txtOffset=9.75;txtSpan=99.5;txtGageTimeOut=4")>
    <InlineData("L01235", "btnUpdate", "txtOffset=9.5;txtOffsetSGB=99.5;txtSpan=12.5;txtGageTimeOut=5")>
    <InlineData("L01236", "btnProbeUpdate", "txtProbeOffset=4.55;txtProbeSpan=12.5;txtProbeTimeOut=4")>
    <InlineData("L01237", "btnTPUpdate", "txtTPOffsetA=9.6;txtTPOffsetB=4.55;txtTPASpan=12.5;txtTPBSpan=99.5;txtTPTimeOut=3")>
    <InlineData("L01238", "btnFGUpdate", "txtOffsetFlush=9.6;txtOffsetGap=99.5;txtFlushSpan=12.5;txtGapSpan=2.25;txtFGTimeOut=3")>
    Public Sub UpdateSendsTheParametersAndTheWindowOpenedAgainShowsThem(ByVal Gauge As String, ByVal Button As String, ByVal Values As String)
        ' The first five rows change labels, option buttons and numbers for each gauge type. The
        ' last five change only numbers, with two decimals (4.55), halves and large spans such as
        ' 99.5, which must come back unchanged as text after the upload and the next INFO.
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             SetControls(Edit, Values)
                             ' Each type has its own update button, named in the row: btnUpdate
                             ' for both SG gauges, then btnProbeUpdate, btnTPUpdate and
                             ' btnFGUpdate.
                             CType(Edit.Controls.Find(Button, True)(0), Button).PerformClick()
                             ' The full success text, shown in the DualSG test below, contains
                             ' this phrase.
                             Assert.True(Boxes.Saw("Parameter Upload Complete"))
                             ' The pause lets the gauge apply the commands before the log is
                             ' checked and the window is reopened.
                             Threading.Thread.Sleep(400)
                             ' No log line may contain "length digits"; the three-digit test below
                             ' makes the same check.
                             Assert.DoesNotContain("length digits", Base.Log)
                             ' Closing sends EXIT and brings the main window back, so Open can
                             ' report the gauge and double-click its row again.
                             Edit.Close()
                             ' The new window is filled from the gauge's fresh INFO, not from the
                             ' closed window, so matching values prove the gauge stored them.
                             Assert.Equal(Values, Showing(Open(Base, Main, Gauge), Values))
                         End Sub)
    End Sub

    ''' <summary>A three-digit offset or span goes out as the four-digit field the command's length announces.</summary>
    <Theory>
    <InlineData("L01234", "btnUpdate", "txtOffset=250;txtSpan=125;txtGageTimeOut=4", "<OFFSET,F,0250>;<SPAN,F,0125>")>
    <InlineData("L01235", "btnUpdate", "txtOffset=250;txtOffsetSGB=125;txtSpan=999;txtGageTimeOut=5", "<OFFSET,F,0250>;<OFFSET,G,0125>;<SPAN,F,0999>")>
    <InlineData("L01236", "btnProbeUpdate", "txtProbeOffset=250;txtProbeSpan=125;txtProbeTimeOut=4", "<OFFSET,F,0250>;<SPAN,F,0125>")>
    <InlineData("L01237", "btnTPUpdate", "txtTPOffsetA=250;txtTPOffsetB=125;txtTPASpan=999;txtTPBSpan=100;txtTPTimeOut=3", "<OFFSET,X,0250>;<OFFSET,Y,0125>;<SPAN,X,0999>;<SPAN,Y,0100>")>
    <InlineData("L01238", "btnFGUpdate", "txtOffsetFlush=250;txtOffsetGap=125;txtFlushSpan=999;txtGapSpan=100;txtFGTimeOut=3", "<OFFSET,F,0250>;<OFFSET,G,0125>;<SPAN,F,0999>;<SPAN,G,0100>")>
    Public Sub UpdateSendsAThreeDigitValueAsFourDigits(ByVal Gauge As String, ByVal Button As String, ByVal Values As String, ByVal Sent As String)
        ' For example, txtOffset=250 must go out as "<OFFSET,F,0250>", padded to four digits. The
        ' expected list is in send order, and the comparison is ordered.
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             SetControls(Edit, Values)
                             CType(Edit.Controls.Find(Button, True)(0), Button).PerformClick()
                             Assert.True(Boxes.Saw("Parameter Upload Complete"))
                             ' Only OFFSET and SPAN commands are compared, so the label and
                             ' timeout commands of the same upload do not disturb the check.
                             Assert.Equal(Sent.Split(";"c), Commands(Base, Gauge).Where(Function(c) c.StartsWith("<OFFSET") OrElse c.StartsWith("<SPAN")))
                             ' Commands, evaluated on the line above, has already paused 400 ms,
                             ' so the log is current here.
                             Assert.DoesNotContain("length digits", Base.Log)
                         End Sub)
    End Sub

    ''' <summary>A DualSG upload with the timeout box empty sends its commands once and reports success.</summary>
    <Fact>
    Public Sub DualSGUpdateWithoutATimeoutSendsEachCommandOnce()
        WithGauge("L01235", Sub(Base, Main, Edit, Boxes)
                                SetControls(Edit, "txtGaugeLabel=DSGNEW1;txtOffset=4.5;txtOffsetSGB=3;txtSpan=11;txtGageTimeOut=")
                                Edit.btnUpdate.PerformClick()
                                ' The values go out as four-digit hundredths: 4.5 becomes "0450",
                                ' 3 becomes "0300" and 11 becomes "1100". With the timeout box
                                ' empty, no timeout command is expected, and each command must
                                ' appear exactly once, in this order.
                                Assert.Equal({"<GL,DSGNEW1>", "<OFFSET,F,0450>", "<OFFSET,G,0300>", "<SPAN,F,1100>"}, Commands(Base, "L01235"))
                                ' Exactly one box may be shown: the full success message.
                                Assert.Equal({"Upload to Mobile Device Successful: Parameter Upload Complete. Please Exit Screen to Commit Changes."}, Boxes.Shown)
                            End Sub)
    End Sub

    ''' <summary>Text that is not a number in an offset, span or timeout box is shown as an error on that box.</summary>
    <Theory>
    <InlineData("L01236", "btnProbeUpdate", "txtProbeOffset=abc")>
    <InlineData("L01236", "btnProbeUpdate", "txtProbeTimeOut=a")>
    <InlineData("L01237", "btnTPUpdate", "txtTPASpan=x2")>
    <InlineData("L01238", "btnFGUpdate", "txtOffsetGap=abc")>
    Public Sub UpdateShowsAnErrorOnABoxThatHoldsNoNumber(ByVal Gauge As String, ByVal Button As String, ByVal Value As String)
        ' Each row puts text that is not a number (abc, a, x2) into one box of a probe, TP or 241
        ' window.
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             SetControls(Edit, Value)
                             CType(Edit.Controls.Find(Button, True)(0), Button).PerformClick()
                             ' GetError returns the empty string for a control with no error set,
                             ' so any text shows the box was flagged. The control is found again
                             ' by the name before "=".
                             Assert.NotEqual("", Edit.ErrWarning.GetError(Edit.Controls.Find(Value.Split("="c)(0), True)(0)))
                             Assert.False(Boxes.Saw("Parameter Upload Complete"))
                         End Sub)
    End Sub

    ''' <summary>Mastering: entering the master group puts the gauge in calibration, then each Sample click
    ''' takes the low master, the high master (the gauge moved) and the zero.</summary>
    <Theory>
    <InlineData("L01234", "rdoCALLO", "btnSample", "Calibration Completed.")>
    <InlineData("L01235", "rdoCALLO", "btnSample", "Dual SealGap Gage Mastered......Calibration Complete")>
    <InlineData("L01236", "rdoProbeCALLO", "btn200Sample", "200 Probe Mastered......... Calibration Complete")>
    <InlineData("L01238", "rdoFlushCALLO", "btnFGSample", "241 Mastered......Calibration Complete")>
    Public Sub MasteringTakesLowHighAndZeroAndReadingsResume(ByVal Gauge As String, ByVal Low As String, ByVal Sample As String, ByVal Notice As String)
        ' The setup "calibrated 0" starts the gauge uncalibrated. The low master takes its first
        ' reading, the high master 3.25,2.75 and the zero 1.5,0.5.
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             ' Select gives the low option focus, as the user entering the master
                             ' group would; after that the readings timer must be stopped.
                             Edit.Controls.Find(Low, True)(0).Select()
                             Assert.False(Edit.trmReadings.Enabled)
                             Dim Button = CType(Edit.Controls.Find(Sample, True)(0), Button)
                             Button.PerformClick()
                             ' Without this move the high master would equal the low one, which
                             ' AHighMasterNotAboveTheLowOneSendsTheUserBackToLow shows is
                             ' rejected.
                             Base.Operate("set " & Gauge & " reading 3.25,2.75")
                             Button.PerformClick()
                             Base.Operate("set " & Gauge & " reading 1.5,0.5")
                             Button.PerformClick()
                             Assert.Equal(Notice, Edit.lblCALNotice.Text)
                             ' There is one command per step, in order: CAL on entering the group,
                             ' then LOW, HIGH and ZERO for the three clicks.
                             Assert.Equal({"<CAL>", "<LOW>", "<HIGH>", "<ZERO>"}, Commands(Base, Gauge))
                             Assert.True(Edit.trmReadings.Enabled)
                         End Sub, "set " & Gauge & " calibrated 0")
    End Sub

    <Fact>
    Public Sub AHighMasterNotAboveTheLowOneSendsTheUserBackToLow()
        ' Two Sample clicks without changing the gauge's reading give a high master equal to the
        ' low one, which counts as not above it.
        WithGauge("L01234", Sub(Base, Main, Edit, Boxes)
                                Edit.rdoCALLO.Select()
                                Edit.btnSample.PerformClick()
                                Edit.btnSample.PerformClick()
                                Assert.Equal("CAL INVALID - Please Re-CAL LO Position", Edit.lblCALNotice.Text)
                                ' The low option is enabled again and the update button disabled,
                                ' so the user must master again before uploading.
                                Assert.True(Edit.rdoCALLO.Enabled)
                                Assert.False(Edit.btnUpdate.Enabled)
                            End Sub)
    End Sub

    ''' <summary>A TP B-axis high master not above the low one: the click (focus on Sample) returns to the B axis's LO step.</summary>
    <Fact>
    Public Sub ATPBAxisHighMasterNotAboveTheLowOneSendsTheUserBackToBLow()
        WithGauge("L01237", Sub(Base, Main, Edit, Boxes)
                                Edit.rdoTPBCALLO.Select()
                                Edit.btnTPSample.Select()
                                Edit.btnTPSample.PerformClick()
                                Edit.btnTPSample.PerformClick()
                                Assert.Equal(" Please place TP Probe in Master OSM Block and align the Master B-Axis Low Position.", Edit.lblCALNotice.Text)
                                ' The fourth command, a second <CAL,Y>, is sent as the window
                                ' returns to the B axis's low step.
                                Assert.Equal({"<CAL,Y>", "<LOW>", "<HIGH>", "<CAL,Y>"}, Commands(Base, "L01237"))
                                ' The B low option is checked again, ready for a new low sample.
                                Assert.True(Edit.rdoTPBCALLO.Checked)
                            End Sub)
    End Sub

    ''' <summary>Zero position: the gauge is zeroed where it stands by the Sample click, and readings resume from there.</summary>
    <Theory>
    <InlineData("L01234", "rdoZeroPosition", "btnSample", "lblLiveReadings", "")>
    <InlineData("L01235", "rdoZeroPosition", "btnSample", "lblLiveReadings", "Zero Complete......")>
    <InlineData("L01236", "rdoProbeZEROPosition", "btn200Sample", "lblLiveProbeReadings", "200 Probe Mastered......... Calibration Complete")>
    <InlineData("L01238", "rdoFGZeroPosition", "btnFGSample", "lblLiveReadingsFlush", "Zero Complete......")>
    Public Sub ZeroPositionZeroesTheGaugeWhereItStands(ByVal Gauge As String, ByVal Zero As String, ByVal Sample As String, ByVal Reading As String, ByVal Notice As String)
        ' The notice differs by type: the SG window leaves it empty, the DualSG and 241 show "Zero
        ' Complete......", and the probe shows its mastered text.
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             Edit.Controls.Find(Zero, True)(0).Select()
                             CType(Edit.Controls.Find(Sample, True)(0), Button).PerformClick()
                             Assert.Equal(Notice, Edit.lblCALNotice.Text)
                             ' Only ZERO is sent; a zero position is not preceded by CAL.
                             Assert.Equal({"<ZERO>"}, Commands(Base, Gauge))
                             Ui.Pump(1500)
                             ' After 1500 ms the reading label must show 0.000, three decimals,
                             ' with the gauge where it stood.
                             Assert.Equal("0.000", Edit.Controls.Find(Reading, True)(0).Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub TPMasteringTakesEachAxisThenTheZero()
        ' Each axis is mastered on its own: A low at the first reading, A high at 3.25,0.75, B low
        ' there, and B high at 3.25,2.75, so only the second value moves for the B axis. The zero
        ' comes last.
        WithGauge("L01237", Sub(Base, Main, Edit, Boxes)
                                Edit.rdoTPACALLO.Select()
                                Edit.btnTPSample.PerformClick()
                                Base.Operate("set L01237 reading 3.25,0.75")
                                Edit.btnTPSample.PerformClick()
                                Assert.Equal("Master A Axis HI Position valid...Please move to Master B Axis LO", Edit.lblCALNotice.Text)
                                ' Selecting the B low option sends <CAL,Y>, the second calibration
                                ' command in the expected list.
                                Edit.rdoTPBCALLO.Select()
                                Edit.btnTPSample.PerformClick()
                                Base.Operate("set L01237 reading 3.25,2.75")
                                Edit.btnTPSample.PerformClick()
                                Assert.Equal("Master B Axis HI Position valid...Please move to Master A Axis LO", Edit.lblCALNotice.Text)
                                Edit.rdoTPZeroPosition.Select()
                                Edit.btnTPSample.PerformClick()
                                Assert.Equal("TP Probe Mastered.........Calibration Complete", Edit.lblCALNotice.Text)
                                ' CAL,X opens the A axis and CAL,Y the B axis; each is followed by
                                ' its LOW and HIGH, and a single ZERO ends the run.
                                Assert.Equal({"<CAL,X>", "<LOW>", "<HIGH>", "<CAL,Y>", "<LOW>", "<HIGH>", "<ZERO>"}, Commands(Base, "L01237"))
                                ' The TP upload button is enabled again once mastering is
                                ' complete.
                                Assert.True(Edit.btnTPUpdate.Enabled)
                            End Sub)
    End Sub

    <Theory>
    <InlineData("L01234", "3.8", "lblLiveReadings=2.500;lblBatteryLevel_SealGap=75%", "picBatteryLevels_SG")>
    <InlineData("L01235", "3.5", "lblLiveReadings=2.500;lblLiveReadings2=0.750;lblBatteryLevel_SealGap=25%", "picBatteryLevels_SG")>
    <InlineData("L01236", "3.5", "lblLiveProbeReadings=2.500", "")>
    <InlineData("L01237", "3.0", "lblLiveReadingsA=2.500;lblLiveReadingsB=0.750;lblBatteryLevel_TP=0%;lblCALNotice=Gauge must be recharged for continued use!!!!", "picBatteryLevels_TP")>
    <InlineData("L01238", "4.1", "lblLiveReadingsFlush=2.500;lblLiveReadingsGap=0.750;lblBatteryLevel_241=100%", "picBatteryLevels_241")>
    Public Sub ReadingsTimerShowsTheReadingAndTheBatteryLevel(ByVal Gauge As String, ByVal Battery As String, ByVal Shown As String, ByVal Picture As String)
        ' The setup voltages must show these levels: 4.1 gives 100%, 3.8 gives 75%, 3.5 gives 25%,
        ' and 3.0 gives 0% with the recharge notice. The probe row checks no battery label.
        ' Readings show three decimals, so 2.5 appears as "2.500".
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             Base.Operate("set " & Gauge & " reading 2.5")
                             Ui.Pump(2500)
                             Assert.Equal(Shown, Showing(Edit, Shown))
                             ' The four battery pictures in the resources are one and the same placeholder, so only its presence shows.
                             If Picture <> "" Then Assert.NotNull(CType(Edit.Controls.Find(Picture, True)(0), PictureBox).Image)
                         End Sub, "set " & Gauge & " battery " & Battery)
    End Sub

    <Fact>
    Public Sub ReadingsOfAnUncalibratedGaugeAskForCalibration()
        ' With "calibrated 0" the readings ask for calibration, and the SG battery label shows
        ' "N/A" instead of a level.
        WithGauge("L01234", Sub(Base, Main, Edit, Boxes)
                                Ui.Pump(1500)
                                Assert.Equal("Gauge must be calibrated before initial use!!!!", Edit.lblCALNotice.Text)
                                Assert.Equal("N/A", Edit.lblBatteryLevel_SealGap.Text)
                            End Sub, "set L01234 calibrated 0")
    End Sub

    ''' <summary>The TP and the 241 read their battery after the reading: a good battery leaves the notice up.</summary>
    <Theory>
    <InlineData("L01237")>
    <InlineData("L01238")>
    Public Sub ReadingsOfAnUncalibratedGaugeWithAGoodBatteryAskForCalibration(ByVal Gauge As String)
        WithGauge(Gauge, Sub(Base, Main, Edit, Boxes)
                             ' After 2500 ms the battery read that follows the reading has come in
                             ' as well, and the calibration notice must still be showing.
                             Ui.Pump(2500)
                             Assert.Equal("Gauge must be calibrated before initial use!!!!", Edit.lblCALNotice.Text)
                         End Sub, "set " & Gauge & " calibrated 0")
    End Sub

    ''' <summary>The port goes away under the readings timer: Retry on the link-lost box, with the port
    ''' still gone, leaves the timer running, so its next tick asks again.</summary>
    <Fact>
    Public Sub RetryWhileThePortIsStillGoneAsksAgain()
        WithGauge("L01234", Sub(Base, Main, Edit, Boxes)
                                ' Every box is now answered Retry, including the link-lost box.
                                Boxes.Answer = Function(Text) DialogResult.Retry
                                ' Deleting COM3 in the base's folder takes the port away, and
                                ' serialCOMDiscover is closed under the running timer.
                                IO.File.Delete(IO.Path.Combine(Base.Folder, "COM3"))
                                serialCOMDiscover.Close()
                                Dim Asked = Function() Boxes.Shown.Where(Function(s) s.Contains("Data Communications link has been terminated")).Count()
                                ' At least two link-lost boxes must be counted, so a tick after
                                ' the first Retry asked again.
                                Assert.True(Ui.PumpUntil(Function() Asked() >= 2, 10000))
                                Assert.True(Edit.trmReadings.Enabled)
                                ' The timer is stopped and Answer set back to OK, so closing the
                                ' window in WithGauge's Finally meets no further Retry boxes.
                                Edit.trmReadings.Enabled = False
                                Boxes.Answer = Function(Text) DialogResult.OK
                            End Sub)
    End Sub

    <Fact>
    Public Sub TPCalculationSwitchIsSentOnceAndTheGaugeThenSendsOneCalculatedValue()
        ' The calculation box is checked and uploaded twice: GAGE,P must be sent only once across
        ' both uploads, and GAGE,1 never.
        WithGauge("L01237", Sub(Base, Main, Edit, Boxes)
                                Edit.chkTPCalcActive.Checked = True
                                Edit.btnTPUpdate.PerformClick()
                                Edit.btnTPUpdate.PerformClick()
                                Assert.Single(Commands(Base, "L01237").Where(Function(c) c = "<GAGE,P>"))
                                Assert.DoesNotContain("<GAGE,1>", Commands(Base, "L01237"))
                                ' The calculated value 1.750 equals 2.5 minus 0.75, and the A-axis
                                ' label must show " N/A ", spaces included.
                                Base.Operate("set L01237 reading 2.5,0.75")
                                Ui.Pump(2500)
                                ' Names without "=" read back as Name=Text, so this string is the
                                ' whole expected output.
                                Assert.Equal("lblLiveReadingCalc=1.750;lblLiveReadingsA= N/A ", Showing(Edit, "lblLiveReadingCalc;lblLiveReadingsA"))
                            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSendsExitAndRefreshesTheGaugesRowInTheMainWindow()
        WithGauge("L01238", Sub(Base, Main, Edit, Boxes)
                                ' The label changes on the gauge while its window is open, so
                                ' FGNEW01 in the main row proves the row was read again on
                                ' closing.
                                Base.Operate("set L01238 label FGNEW01")
                                Edit.Close()
                                Assert.True(Main.Visible)
                                ' The exact EXIT command for this gauge must be among those the
                                ' base received.
                                Assert.Contains("<@:LL0123806<EXIT>", Received(Base, "L01238"))
                                ' Only the start of row 0 is fixed: model, label, ID and YES.
                                Assert.StartsWith("241-FG|FGNEW01|L01238|YES|", GaugeTests.Row(Main, 0))
                            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWhenThePortIsNoLongerOpenStillBringsBackTheMainWindow()
        ' The port is closed before the window closes; closing must still show the main window and
        ' leave its port open again.
        WithGauge("L01234", Sub(Base, Main, Edit, Boxes)
                                Assert.False(Main.Visible)
                                serialCOMDiscover.Close()
                                Edit.Close()
                                Assert.True(Main.Visible)
                                Assert.True(Main.serialCOMDiscover.IsOpen)
                            End Sub)
    End Sub

    ''' <summary>Each type's decoding of an INFO (from the model on): the configuration character's bits pick
    ''' the option buttons, spans and offsets come in hundredths, and the timeout sits where the type keeps it.</summary>
    <Theory>
    <InlineData("SG-700|L01234|SGDEC01|B|TRUE|0250|1234|0|0|0|9", "txtGaugeLabel=SGDEC01;txtSpan=2.5;txtOffset=12.34;txtGageTimeOut=9;rdoUnitInches=True;rdoAudioON=True;rdoNegativeSign=True")>
    <InlineData("DualSG-700|L01235|DSGDEC1|L|FALSE|1000|0075|0|0|0|1000|1250|0|0|0|3", "txtSpan=10;txtOffset=0.75;txtOffsetSGB=12.5;txtGageTimeOut=3;rdoUnitInches=True;rdoAudioOFF=True;rdoPositiveSign=True;rdoInvert_B_Axis_Plus=True;chkPushReverse=True")>
    <InlineData("200-PRB|L01236|PRBDEC1|A|TRUE|9999|0005|0|0|0|2", "txtProbeSpan=99.99;txtProbeOffset=0.05;txtProbeTimeOut=2;rdoProbeUnitMM=True;rdoProbeAudioOFF=True;rdoProbeNegativeSign=True")>
    <InlineData("TP-080|L01237|TPDEC01|h|TRUE|1000|0150|0|0|0|0999|0275|0|0|0|6", "txtTPASpan=10;txtTPOffsetA=1.5;txtTPBSpan=9.99;txtTPOffsetB=2.75;txtTPTimeOut=6;rdoTPUnitInches=True;rdoTPAudioOFF=True;rdoTPNegativeSign_A=True;rdoTPPositiveSign_B=True;chkTPCalcActive=True")>
    <InlineData("241-FG|L01238|FGDEC01|G|TRUE|2000|0001|0|0|0|1999|0100|0|0|0|8", "txtFlushSpan=20;txtOffsetFlush=0.01;txtGapSpan=19.99;txtOffsetGap=1;txtFGTimeOut=8;rdoFGUnitsMM=True;rdoFGAudioON=True;rdoFlushPositiveSign=True;rdoGapNegativeSign=True")>
    Public Sub EachTypeDecodesTheConfigurationCharacterAndTheHundredths(ByVal Info As String, ByVal Shown As String)
        ' There is no double-click here: the INFO fields go straight into GageID and
        ' wirelessArray, then the private LoadGaugeInformation runs by reflection.
        Using Base As New BaseStandIn("usb")
            Ui.Run(Sub()
                       Using Boxes As New Dialogs
                           Dim Main = BaseTests.Start(Boxes)
                           Dim Edit As New EditGages
                           Try
                               GageID = Info.Split("|"c)(1)
                               ' Three fields precede the INFO and nine zeros pad the end before
                               ' Take(20) cuts it. The 11-field SG-700 INFO gives 23 fields and
                               ' the 16-field dual INFO gives 28, both cut to 20. Spans and
                               ' offsets are hundredths: "0250" shows 2.5, "1234" 12.34 and "9999"
                               ' 99.99.
                               wirelessArray = ("V2.14|2019-03-11|SN0001|" & Info & "|0|0|0|0|0|0|0|0|0").Split("|"c).Take(20).ToArray()
                               ' SerialPortCOMControl runs before the load, on a window that is
                               ' never shown.
                               Edit.SerialPortCOMControl()
                               GetType(EditGages).GetMethod("LoadGaugeInformation", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Edit, Nothing)
                               Assert.Equal(Shown, Showing(Edit, Shown))
                               Assert.Empty(Boxes.Shown)
                           Finally
                               ' The window is only disposed, never shown or closed, and the port
                               ' is closed before the main window.
                               Edit.Dispose()
                               serialCOMDiscover.Close()
                               Main.Close()
                           End Try
                       End Using
                   End Sub)
        End Using
    End Sub

End Class
