Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Wireless_Interface
Imports Xunit
Imports Xunit.Abstractions
Imports Xunit.Sdk

''' <summary>
''' The G-WHIZ window opened once, the way the program opens it: the gauge reports, Gage Info fills
''' its row, and a double-click on the row runs the 30 s wait and INFO and opens EditGages.
''' </summary>
Public Class GwhizWindow
    Implements IDisposable
    ''' <summary>
    ''' Created before the window and handed to every GwhizTests instance, so all tests drive one
    ''' BaseStandIn and read one growing Log; it is disposed only after the forms are closed.
    ''' </summary>
    Public ReadOnly Base As BaseStandIn
    Public Boxes As Dialogs
    Public Main As frmSearch
    Public Edit As EditGages

    ''' <summary>
    ''' Builds the whole chain once per test class: the gauge is set up, the main window starts and
    ''' sees the gauge, and the double-click on its row opens EditGages; every test then starts from
    ''' the state the one before left.
    ''' </summary>
    Public Sub New()
        Base = New BaseStandIn("usb")
        ' Sent before any window exists, so the INFO reply the double-click triggers already
        ' carries 7, which DoubleClickOpensTheGwhizTabWithTheGaugesInfo reads back from
        ' txtTimeOutGWHIZ.
        Base.Operate("set GW0001 timeout 7")
        Ui.Run(Sub()
                   Boxes = New Dialogs
                   Main = BaseTests.Start(Boxes)
                   ' The gauge has to report first so that row 0 of the main grid holds GW0001
                   ' when it is double-clicked.
                   GaugeTests.Report(Base, Main, "GW0001")
                   GwhizTests.Mouse(Main.GridSpread, MouseButtons.Left, 2, 0, 0)
                   ' FirstOrDefault yields Nothing when the double-click opened no EditGages; the
                   ' GwhizTests constructor then fails every test on Assert.NotNull.
                   Edit = Application.OpenForms.OfType(Of EditGages).FirstOrDefault()
               End Sub)
    End Sub

    ''' <summary>
    ''' Closes in reverse order of opening: the gauge window, then the remaining forms, then Boxes,
    ''' all on the UI thread, and Base last, outside it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If Edit IsNot Nothing Then Edit.Close()
                   Ui.CloseAll()
                   Boxes.Dispose()
               End Sub)
        Base.Dispose()
    End Sub
End Class

''' <summary>Runs a class's tests in the order they are written in (each goes on from the last).</summary>
Public Class WrittenOrder
    Implements ITestCaseOrderer
    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal TestCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        ' Sorts the test cases by the metadata token of each method's MethodInfo, ascending; the
        ' cast throws for a test case whose method is not an IReflectionMethodInfo. Moving a test
        ' method in the file changes the state the tests after it start from.
        Return TestCases.OrderBy(Function(t) CType(t.TestMethod.Method, IReflectionMethodInfo).MethodInfo.MetadataToken)
    End Function
End Class

''' <summary>The G-WHIZ jobs of the gauge window, against the stand-in G-WHIZ gauge GW0001, in one window.</summary>
<TestCaseOrderer("WirelessInterface.Tests.WrittenOrder", "WirelessInterface.Tests")>
Public Class GwhizTests
    Implements IClassFixture(Of GwhizWindow)

    Private ReadOnly W As GwhizWindow
    Private ReadOnly Base As BaseStandIn
    Private ReadOnly Edit As EditGages

    Public Sub New(ByVal Window As GwhizWindow)
        W = Window
        Base = Window.Base
        Edit = Window.Edit
        Assert.NotNull(Edit)
    End Sub

    ''' <summary>A mouse button pressed (and let go) on a cell of a grid; Clicks 2 is a double-click.</summary>
    Friend Shared Sub Mouse(ByVal Grid As FarPoint.Win.Spread.FpSpread, ByVal Button As MouseButtons, ByVal Clicks As Integer, ByVal Row As Integer, ByVal Column As Integer, Optional ByVal DragToRow As Integer = -1)
        ' X starts at 45 and adds the width of every column left of the target, so column 0 is hit
        ' at 45 and column 7 at 45 plus the widths of columns 0 to 6.
        Dim X As Single = 40 + 5
        For c As Integer = 0 To Column - 1
            X += Grid.ActiveSheet.Columns.Get(c).Width
        Next
        ' Row r is hit at Font.Height + 8 + r × (Font.Height + 6) + 3; with a font height of 13,
        ' row 3 lies at 13 + 8 + 57 + 3 = 81.
        Dim Y = Function(r As Integer) Grid.Font.Height + 8 + r * (Grid.Font.Height + 6) + 3
        ' Calls Control's protected OnMouseDown/OnMouseMove/OnMouseUp through reflection, so the
        ' grid's own mouse handling runs without real input and without the form on screen.
        Dim Raise = Sub(Name As String, Args As MouseEventArgs) GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, New Object() {Args})
        Raise("OnMouseDown", New MouseEventArgs(Button, Clicks, CInt(X), Y(Row), 0))
        ' A drag is one move with zero clicks to the same X at DragToRow; without DragToRow no
        ' move is raised.
        If DragToRow >= 0 Then Raise("OnMouseMove", New MouseEventArgs(Button, 0, CInt(X), Y(DragToRow), 0))
        ' The button is released where the drag ended, or on the pressed row when there was no
        ' drag.
        Raise("OnMouseUp", New MouseEventArgs(Button, 1, CInt(X), Y(If(DragToRow >= 0, DragToRow, Row)), 0))
    End Sub

    Private ReadOnly Property Sheet As FarPoint.Win.Spread.SheetView
        Get
            ' Read on every use, so it always reflects whatever sheet Edit shows at that moment.
            Return Edit.GridSpread.ActiveSheet
        End Get
    End Property

    ''' <summary>A row of the model table as text, check boxes as True/False.</summary>
    Private Function TableRow(ByVal Row As Integer) As String
        Dim Cells As New List(Of String)
        For Column As Integer = 0 To 10
            ' Columns 2 and 4 hold check boxes: an empty cell becomes False through If(...,
            ' False), so an unset box reads "False" rather than "".
            If Column = 2 OrElse Column = 4 Then
                Cells.Add(CStr(CBool(If(Sheet.GetValue(Row, Column), False))))
            Else
                ' GetText returns the shown text, so padded values such as "DF  " keep their
                ' trailing spaces in the expected strings.
                Cells.Add(Sheet.GetText(Row, Column))
            End If
        Next
        Return String.Join("|", Cells)
    End Function

    Private Function Table() As String
        ' Rows 0 to 49, joined with line feeds, so two snapshots compare the whole model table at
        ' once.
        Return String.Join(vbLf, Enumerable.Range(0, 50).Select(Function(r) TableRow(r)))
    End Function

    ''' <summary>The log from a point on, with the state the stand-in shows now.</summary>
    Private Function LogSince(ByVal Start As Integer) As String
        ' Sent before the Log is read, so the state lines it adds, such as the model0=... line,
        ' fall inside the returned text.
        Base.Operate("show")
        ' Start is a Log length taken earlier in the test, so only traffic from that point on is
        ' searched.
        Return Base.Log.Substring(Start)
    End Function

    ''' <summary>The user presses Update (model table) and OK; the errors it leaves on the button.</summary>
    Private Function UpdateTable() As String
        Edit.btnUpdateGWHIZParameters.PerformClick()
        ' The two ErrorProviders are joined with "|": a bare "|" means neither has an error, and a
        ' missing-LSL case reads "There are missing LSL Values in rows 8|".
        Return Edit.ErrWarning.GetError(Edit.btnUpdateGWHIZParameters) & "|" & Edit.ErrWarningGrid.GetError(Edit.btnUpdateGWHIZParameters)
    End Function

    ''' <summary>Changes one cell, presses Update, puts the cell back and returns the errors.</summary>
    Private Function UpdateWith(ByVal Row As Integer, ByVal Column As Integer, ByVal Value As Object) As String
        ' The old value is put back in Finally even when the update throws, so later tests see the
        ' table as loaded.
        Dim Old As Object = Sheet.GetValue(Row, Column)
        Sheet.SetValue(Row, Column, Value)
        Try
            Return UpdateTable()
        Finally
            Sheet.SetValue(Row, Column, Old)
        End Try
    End Function

    Private Function UploadMessages() As List(Of String)
        ' Pumps first so that message dialogs the upload opened are among OpenForms when they are
        ' read.
        Ui.Pump(200)
        ' One entry per open dlgUploadMessage; callers apply Distinct where more than one may show
        ' the same text.
        Return Application.OpenForms.OfType(Of dlgUploadMessage).Select(Function(d) d.lblMessage.Text).ToList()
    End Function

    Private Sub CloseUploadMessages()
        ' ToList copies the list first, because pressing OK can close a dialog and change
        ' OpenForms during the loop.
        For Each d As dlgUploadMessage In Application.OpenForms.OfType(Of dlgUploadMessage).ToList()
            d.btnOK.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheGwhizTabWithTheGaugesInfo()
        Ui.Run(Sub()
                   ' Boxes recorded the setup-mode message during the fixture's double-click,
                   ' before any test ran.
                   Assert.True(W.Boxes.Saw("Make sure G-WHIZ Wireless Gage is in Setup Mode"))
                   Assert.Same(Edit.TabGWHIZ, Edit.TabControl1.SelectedTab)
                   Assert.Equal("GWZ 4.12 - 2020-02-20", Edit.lblGWHIZ_Firmware_Version.Text)
                   Assert.Equal("GW0001|G-WHIZ 3000|GWHIZ01|7", String.Join("|", Edit.txtIDGWHIZ.Text, Edit.txtGageModelGWHIZ.Text, Edit.txtGageLabelGWHIZ.Text, Edit.txtTimeOutGWHIZ.Text))
                   Assert.Equal("Newtons(m)|m/sec(m)|Velocity(v)|<ON>", String.Join("|", Edit.cmbForce.Text, Edit.cmbVelunits.Text, Edit.cmbParameters.Text, Edit.lblDescriptionText.Text))
                   ' Display flags 10100 and send flags 10010: time, (power), velocity, force, work.
                   Assert.Equal({True, True, False, False}, {Edit.chkDisplayGWHIZTime.Checked, Edit.chkDisplayGWHIZVel.Checked, Edit.chkDisplayGWHIZForce.Checked, Edit.chkDisplayGWHIZWork.Checked})
                   Assert.Equal({True, False, True, False}, {Edit.chkSendGWHIZTime.Checked, Edit.chkSendGWHIZVel.Checked, Edit.chkSendGWHIZForce.Checked, Edit.chkSendGWHIZWork.Checked})
               End Sub)
        ' Checked after Ui.Run returns, once the whole INFO exchange is in the Log.
        Assert.Contains("<@:LGW000106<INFO>", Base.Log)
    End Sub

    <Fact>
    Public Sub LoadModelsFillsTheTableFromTheStructReplies()
        Ui.Run(Sub()
                   ' Reads the table from the gauge; the Update button being enabled afterwards
                   ' shows the load finished.
                   Edit.btnLoadModels.PerformClick()
                   Assert.True(Edit.btnUpdateGWHIZParameters.Enabled)
                   ' Description, model, active, velocity, slider, LSL, USL, mass, CofMass, kill points, time constant.
                   Assert.Equal("DF  |MD1 400 |True|400 Hz Vpeak|False|0|1.44|1|50|10|0.33", TableRow(0))
                   Assert.Equal("DR  |MD1 400 |False|N/A|False|0|1.44|1|50|10|0.33", TableRow(1))
                   Assert.Equal("LG  |MD1 400 |False|N/A|False|0|1.5|1|50|10|0.33", TableRow(4))
                   ' Each model owns five rows, so row r belongs to channel r \ 5: row 35 is the
                   ' first row of channel 7, MD8.
                   Assert.Equal("DF  |MD8 200 |True|200 Hz Vpeak|False|0|1.44|1|50|10|0.33", TableRow(35))
                   Assert.Equal("SLDR|MD9 SLDR|True|100 Hz Vpeak|True|0|1.44|1|50|10|0.33", TableRow(40))
                   Assert.Equal("PR  |MD10 100|False|N/A|False|0|1.44|1|50|10|0.33", TableRow(48))
               End Sub)
        Dim Log As String = Base.Log
        ' Each of the ten channels, 0 to 9, is requested with its own STRUCT command.
        For Model As Integer = 0 To 9
            Assert.Contains("<@:LGW000110<STRUCT," & Model & ">", Log)
        Next
    End Sub

    <Fact>
    Public Sub FillCopiesTheFirstSelectedMassDownTheSelection()
        Ui.Run(Sub()
                   ' The grid's context menu is ContextMenuStrip1, so cmnufill is the Fill item a
                   ' right-click on the grid offers.
                   Assert.Same(Edit.ContextMenuStrip1, Edit.GridSpread.ContextMenuStrip)
                   ' Row 1 gets a mass of 3, a value unlike the loaded 1, so the copied value can
                   ' be told apart.
                   Sheet.SetValue(1, 7, 3.0)
                   ' Dragging from row 1 to row 4 in column 7 selects the four mass cells.
                   Mouse(Edit.GridSpread, MouseButtons.Left, 1, 1, 7, DragToRow:=4)
                   ' The right-click on row 3 lies inside the selection and leaves it as it is.
                   Mouse(Edit.GridSpread, MouseButtons.Right, 1, 3, 7)
                   Edit.cmnufill.PerformClick()
                   ' Rows 1 to 4 take the 3 of row 1 and row 5 stays 1, so the fill stops at the
                   ' end of the selection.
                   Assert.Equal({"3", "3", "3", "3", "1"}, Enumerable.Range(1, 5).Select(Function(r) Sheet.GetText(r, 7)).ToArray())
                   ' Only the mass and centre of mass columns are filled.
                   Mouse(Edit.GridSpread, MouseButtons.Left, 1, 1, 0, DragToRow:=4)
                   Edit.cmnufill.PerformClick()
                   ' The selection on column 0 is refused with a message box, and the descriptions
                   ' stay as loaded.
                   Assert.True(W.Boxes.Saw("The Fill command can only be used for the Description and Component columns."))
                   Assert.Equal("DR  |PF  |PR  |LG  ", String.Join("|", Enumerable.Range(1, 4).Select(Function(r) Sheet.GetText(r, 0))))
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateSendsEveryDoorAndModelNameAndSaysItIsDone()
        ' The Log length now marks where this test's traffic begins.
        Dim Start As Integer = Base.Log.Length
        ' The gauge does not hear the first send, so the first row goes again while progress is 0.
        Base.Operate("set GW0001 awake 0")
        ' Runs on a worker thread because Ui.Run blocks this one; after "not heard" appears, or
        ' the 60000 limit passes, the gauge is woken so the repeated first row gets through.
        Dim Wake = Task.Run(Sub()
                                BaseStandIn.WaitFor(Function() Base.Log.Substring(Start).Contains("not heard"), 60000)
                                Base.Operate("set GW0001 awake 1")
                            End Sub)
        Ui.Run(Sub()
                   CloseUploadMessages()
                   Sheet.SetValue(0, 1, "MDX 500")
                   ' LSL values go out multiplied by 100 as four digits: 0.5 becomes 0050, and row
                   ' 6's 0.25 and 2.5 become 0025 and 0250.
                   Sheet.SetValue(0, 5, 0.5)
                   Sheet.SetValue(6, 5, 0.25)
                   Sheet.SetValue(6, 6, 2.5)
                   Sheet.SetValue(11, 5, 1.15)
                   Sheet.SetValue(11, 10, 0.07)
                   Sheet.SetValue(12, 10, 0.29)
                   ' Description "PR/1" is checked below as PRLG.
                   Sheet.SetValue(13, 0, "PR/1")
                   ' Returns a bare "|" when the changed table passes every check on both error
                   ' marks.
                   Assert.Equal("|", UpdateTable())
                   Assert.True(W.Boxes.Saw("Are you sure you want to update the G-WHIZ Program Structure?"))
                   Assert.Equal({"The upload to the Wireless G-WHIZ Gauge is complete."}, UploadMessages().Distinct())
                   Assert.Equal("Program Update Complete. Please Exit Screen to Commit Changes.", Edit.lblCALNotice.Text)
                   CloseUploadMessages()
               End Sub)
        Dim Log As String = LogSince(Start)
        Assert.Contains("GW0001 door 0 = DOOR,0,DF  ,A,1,0050,0144,1,50,10,33", Log)
        ' Row 4 goes out with mass 3, left there by
        ' FillCopiesTheFirstSelectedMassDownTheSelection, and USL 0150 from its loaded 1.5.
        Assert.Contains("GW0001 door 4 = DOOR,0,LG  ,0,5,0000,0150,3,50,10,33", Log)
        ' Door n belongs to channel n \ 5, so door 6 leads with 1; it kept mass 1 because the fill
        ' stopped at row 4.
        Assert.Contains("GW0001 door 6 = DOOR,1,DR  ,0,2,0025,0250,1,50,10,33", Log)
        ' Hundredths that binary holds inexactly (1.15, 0.07, 0.29) go out whole.
        Assert.Contains("GW0001 door 11 = DOOR,2,DR  ,0,2,0115,0144,1,50,10,7", Log)
        Assert.Contains("GW0001 door 12 = DOOR,2,PF  ,0,3,0000,0144,1,50,10,29", Log)
        ' "/" goes out as "LG", and the description is cut to its four characters.
        Assert.Contains("GW0001 door 13 = DOOR,2,PRLG,0,4,0000,0144,1,50,10,33", Log)
        Assert.DoesNotContain("length digits", Log)
        ' Waited for so that an assertion failing inside Wake surfaces here and its retry is
        ' already in the Log.
        Wake.Wait()
        ' Row 40 is active with the slider checked and goes out as "c"; row 0, active without the
        ' slider, went out as "A", and inactive rows as "0".
        Assert.Contains("GW0001 door 40 = DOOR,8,SLDR,c,1,0000,0144,1,50,10,33", Log)
        Assert.Contains("GW0001 door 49 = DOOR,9,LG  ,0,5,0000,0150,1,50,10,33", Log)
        Assert.Contains("GW0001 MOD_NAME,9,MD10 100", Log)
        ' The gauge's own state shows the new name of model 0 and the door 0 values that were
        ' sent.
        Assert.Contains("model0=MDX 500  door0=DF  /A/0050", Log)
    End Sub

    <Fact>
    Public Sub AnUploadThatStopsOnABlankTimeConstantSaysItFailed()
        Dim Start As Integer = Base.Log.Length
        Ui.Run(Sub()
                   CloseUploadMessages()
                   ' A blank time constant passes the form's checks (no errors on either mark),
                   ' yet the upload fails.
                   Assert.Equal("|", UpdateWith(0, 10, Nothing))
                   Assert.Equal({"The upload to the Wireless G-WHIZ Gauge failed. Please try again."}, UploadMessages())
                   CloseUploadMessages()
               End Sub)
        ' No DOOR command went out at all.
        Assert.DoesNotContain("<DOOR", Base.Log.Substring(Start))
    End Sub

    <Fact>
    Public Sub ExportWritesTheTableAndImportPutsItBack()
        ' Written into Base.Folder.
        Dim FileName As String = Path.Combine(Base.Folder, "models.xml")
        Ui.Run(Sub()
                   Dim Before As String = Table()
                   Edit.ExportGWHIZFile(FileName)
                   Sheet.SetValue(0, 1, "CHANGED")
                   Sheet.SetValue(12, 7, 9.0)
                   Sheet.SetValue(30, 2, False)
                   Edit.ImportGWHIZFile(FileName)
                   ' Importing the exported file undoes all three edits, including the check box
                   ' in row 30.
                   Assert.Equal(Before, Table())
               End Sub)
        ' Each record is the parent of a Description element; there is one per table row.
        Dim Records = XDocument.Load(FileName).Descendants("Description").Select(Function(d) d.Parent).ToList()
        Assert.Equal(50, Records.Count)
        ' The file keeps values as sent by the update test: the name MDX 500, LSL 0.5, and
        ' booleans written in lowercase.
        Assert.Equal("DF  |MDX 500|true|400 Hz Vpeak|false|0.5|1.44|1|50|10|0.33", String.Join("|", Records(0).Elements().Select(Function(e) e.Value)))
    End Sub

    <Fact>
    Public Sub UpdateNamesTheRowsWithMissingValues()
        Ui.Run(Sub()
                   ' Row index 2 stays blank while UpdateWith blanks index 4, so the message lists
                   ' both, one-based, as rows 3 and 5.
                   Sheet.SetValue(2, 0, Nothing)
                   Assert.Equal("There are missing Characteristic Values in rows 3, 5|", UpdateWith(4, 0, Nothing))
                   ' Puts the description back so the next checks report only their own row.
                   Sheet.SetValue(2, 0, "PF  ")
                   Assert.Equal("There are missing LSL Values in rows 8|", UpdateWith(7, 5, Nothing))
                   Assert.Equal("There are missing USL Values in rows 9|", UpdateWith(8, 6, Nothing))
                   Assert.Equal("There are missing Mass Values in rows 10|", UpdateWith(9, 7, Nothing))
                   Assert.Equal("There are missing Center of Mass Values in rows 11|", UpdateWith(10, 8, Nothing))
                   ' Kill points show on the grid's own error mark.
                   Assert.EndsWith("|There are missing Kill Points Values in rows 12", UpdateWith(11, 9, Nothing))
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateHoldsTheLimitsBeforeSendingAnything()
        Dim Start As Integer = Base.Log.Length
        Ui.Run(Sub()
                   ' LSL 1.44 equals row 4's USL, which is refused on the grid's error mark.
                   Assert.EndsWith("|The LSL value must be less then the USL value in row 4", UpdateWith(3, 5, 1.44))
                   ' A centre of mass of 5 lies outside 10-99 and is refused on ErrWarning.
                   Assert.StartsWith("Center Of Mass Value entered must be 10-99.|", UpdateWith(0, 8, 5.0))
               End Sub)
        ' Both refusals happen before any DOOR command goes out.
        Assert.DoesNotContain("<DOOR", Base.Log.Substring(Start))
    End Sub

    <Fact>
    Public Sub UpdateWantsTheFirstDoorOfEveryModelActive()
        ' The grid locks those boxes; a file can still bring one in unchecked.
        Dim FileName As String = Path.Combine(Base.Folder, "inactive.xml")
        ' The unchanged export is kept so the table can be restored after the altered file has
        ' been imported.
        Dim Original As String = Path.Combine(Base.Folder, "original.xml")
        Ui.Run(Sub()
                   Edit.ExportGWHIZFile(Original)
                   Dim Doc As XDocument = XDocument.Load(Original)
                   ' The eleventh Active element is row 10, the first row of channel 2.
                   Doc.Descendants("Active").ElementAt(10).Value = "false"
                   Doc.Save(FileName)
                   Edit.ImportGWHIZFile(FileName)
                   Assert.Equal("All First Models Doors mut be checked |", UpdateTable())
                   Edit.ImportGWHIZFile(Original)
                   ' Clearing row 5, the first row of channel 1, counts as unchecked and gives the
                   ' same refusal.
                   Assert.Equal("All First Models Doors mut be checked |", UpdateWith(5, 2, Nothing))
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateParametersSendsTheChoicesAndTheGaugeKeepsThem()
        Dim Start As Integer = Base.Log.Length
        Ui.Run(Sub()
                   CloseUploadMessages()
                   ' Items are chosen by their text; IndexOf gives -1 when an item is absent.
                   Edit.cmbForce.SelectedIndex = Edit.cmbForce.Items.IndexOf("Lbf(e)")
                   Edit.cmbParameters.SelectedIndex = Edit.cmbParameters.Items.IndexOf("Work(w)")
                   ' "a" is not a valid timeout, so the first click stops with an error on the
                   ' text box.
                   Edit.txtTimeOutGWHIZ.Text = "a"
                   Edit.btnUpdateGWHIZParameters_2.PerformClick()
                   Assert.StartsWith("Value entered must be in example format", Edit.ErrWarning.GetError(Edit.txtTimeOutGWHIZ))
                   Edit.txtTimeOutGWHIZ.Text = "3"
                   Edit.chkDescriptionText.Checked = False
                   Edit.chkSendGWHIZForce.Checked = False
                   Edit.chkSendGWHIZWork.Checked = True
                   Edit.chkDisplayGWHIZTime.Checked = False
                   Edit.chkDisplayGWHIZForce.Checked = True
                   Edit.btnUpdateGWHIZParameters_2.PerformClick()
                   ' All four error marks are empty after the second click.
                   Assert.Equal("", Edit.ErrWarning.GetError(Edit.txtTimeOutGWHIZ) & Edit.ErrWarning.GetError(Edit.cmbForce) & Edit.ErrWarning.GetError(Edit.chkSendGWHIZVel) & Edit.ErrWarning.GetError(Edit.chkDisplayGWHIZVel))
                   Assert.Equal("Global Parameter Update Complete. Please Exit Screen to Commit Changes.", Edit.lblCALNotice.Text)
                   Assert.Equal({"The upload to the Wireless G-WHIZ Gauge is complete."}, UploadMessages().Distinct())
                   CloseUploadMessages()
               End Sub)
        ' The velocity units were left as loaded and are sent as they are.
        Dim Log As String = LogSince(Start)
        ' The rejected "a" never reached the gauge.
        Assert.DoesNotContain("<TIMEOUT,a>", Log)
        Assert.Contains("<@:LGW000111<V_UNITS,m>", Log)
        ' Flags read time, (power), velocity, force, work: display 10100 loses time and gains
        ' force, giving 00110; send 10010 loses force and gains work, giving 10001.
        Assert.Contains("units F=e V=m param=w desc=0 timeout=3 display=00110 send=10001", Log)
    End Sub

    <Fact>
    Public Sub LoadDefaultsPutsTheFactoryTableBackOnTheGauge()
        Dim Start As Integer = Base.Log.Length
        ' A stray byte comes in with the reply of two points, so each of them is sent once more.
        Dim Echoes = Function() Base.Log.Substring(Start).Split({vbLf}, StringSplitOptions.None).Count(Function(l) l.Contains("DOOR echo"))
        ' On a worker thread: after the third and the eighth echo it sends "send X", each waiting
        ' up to a 120000 limit.
        Dim Stray = Task.Run(Sub()
                                 For Each Point As Integer In {3, 8}
                                     BaseStandIn.WaitFor(Function() Echoes() >= Point, 120000)
                                     Base.Operate("send X")
                                 Next
                             End Sub)
        Ui.Run(Sub()
                   CloseUploadMessages()
                   ' The "Reload Defaults" question is answered Cancel and every other question
                   ' OK, so this first click must send nothing.
                   W.Boxes.Answer = Function(Text) If(Text.Contains("Reload Defaults"), DialogResult.Cancel, DialogResult.OK)
                   Edit.btnLoadDefaults.PerformClick()
                   Assert.Empty(UploadMessages())
                   W.Boxes.Answer = Function(Text) DialogResult.OK
                   Edit.btnLoadDefaults.PerformClick()
                   Assert.Equal("Default Update Complete. Please Exit Screen to Commit Changes.", Edit.lblCALNotice.Text)
                   Assert.Equal({"The upload to the Wireless G-WHIZ Gauge is complete."}, UploadMessages().Distinct())
                   CloseUploadMessages()
               End Sub)
        Stray.Wait()
        ' The stray bytes were absorbed without a communication error box.
        Assert.False(W.Boxes.Saw("There was a problem with Communicating"))
        Dim Log As String = LogSince(Start)
        ' 50 doors plus one repeat for each of the two stray points gives 52 echoes.
        Assert.Equal(52, Log.Split({vbLf}, StringSplitOptions.None).Count(Function(l) l.Contains("DOOR echo")))
        ' Door 6 is back to LSL 0000 and USL 0144, undoing the values the update test sent.
        Assert.Contains("GW0001 door 6 = DOOR,1,DR  ,0,2,0000,0144,1,50,10,33", Log)
        Assert.Contains("model0=MD1 400  door0=DF  /A/0000", Log)
    End Sub

    <Fact>
    Public Sub DownloadCurveAsksTheGaugeForItsCurveAndShowsIt()
        Dim Start As Integer = Base.Log.Length
        Ui.Run(Sub()
                   Edit.btnDownloadCurve.PerformClick()
                   ' Single throws unless exactly one chart window is open; closing it below keeps
                   ' that true for later tests.
                   Dim Chart As dlgChartData = Application.OpenForms.OfType(Of dlgChartData).Single()
                   Assert.Equal("256 points", Chart.lblPoints.Text)
                   Chart.btnOK.PerformClick()
               End Sub)
        Assert.Contains("<@:LGW000113<DL_CURVES,v>", LogSince(Start))
    End Sub

    <Fact>
    Public Sub LoadModelsAgainReadsTheTableFromTheGaugeAgain()
        Dim Start As Integer = Base.Log.Length
        Ui.Run(Sub()
                   ' Both edits are overwritten by the reload: row 0's name and row 12's mass of
                   ' 9.
                   Sheet.SetValue(0, 1, "CHANGED")
                   Sheet.SetValue(12, 7, 9.0)
                   Edit.btnLoadModels.PerformClick()
                   Assert.Equal("DF  |MD1 400 |True|400 Hz Vpeak|False|0|1.44|1|50|10|0.33", TableRow(0))
                   Assert.Equal("PF  |MD3 400 |False|N/A|False|0|1.44|1|50|10|0.33", TableRow(12))
               End Sub)
        ' The read reaches the last channel, 9.
        Assert.Contains("<@:LGW000110<STRUCT,9>", Base.Log.Substring(Start))
    End Sub

    <Fact>
    Public Sub DownloadChartsOpensTheChartWhenTheGaugeSendsNothing()
        ' With the gauge silent nothing comes back; Finally wakes it even when an assertion fails.
        Base.Operate("set GW0001 awake 0")
        Try
            Ui.Run(Sub()
                       Using Choices As New Programing_Choices
                           Choices.Show()
                           ' Nothing in the program turns the button on; here it is on.
                           Choices.btnDownloadCharts.Enabled = True
                           Choices.btnDownloadCharts.PerformClick()
                           Dim Chart As dlgChartData = Application.OpenForms.OfType(Of dlgChartData).Single()
                           ' With no reply the chart still opens, showing 0 points.
                           Assert.Equal("0 points", Chart.lblPoints.Text)
                           Chart.btnOK.PerformClick()
                       End Using
                   End Sub)
        Finally
            Base.Operate("set GW0001 awake 1")
        End Try
    End Sub

End Class

''' <summary>Load Models on a G-WHIZ gauge window of its own while the stand-in gauge's STRUCT replies go
''' wrong for a while: each channel keeps its own five rows, and a channel that keeps failing ends the read.</summary>
Public Class GwhizLoadModelsTests

    ''' <summary>
    ''' Channel n is requested with this text followed by n and "&gt;".
    ''' </summary>
    Private Const Struct As String = "<@:LGW000110<STRUCT,"

    ''' <summary>Runs the Load Models button's handler on a new gauge window (on the UI thread) while Operate
    ''' plays the operator of the stand-in (on this thread, told whether the load is over), then Check.</summary>
    Private Shared Sub LoadModels(ByVal Setup As String, ByVal Operate As Action(Of BaseStandIn, Func(Of Boolean)), ByVal Check As Action(Of BaseStandIn, frmSearch, EditGages))
        ' Each test gets its own BaseStandIn and windows; Using disposes the base after the
        ' Finally below has closed the forms.
        Using Base As New BaseStandIn("usb")
            ' An empty Setup sends nothing.
            If Setup <> "" Then Base.Operate(Setup)
            ' Declared here so the lambdas can fill them and the Finally can close them.
            Dim Boxes As Dialogs = Nothing, Main As frmSearch = Nothing, Edit As EditGages = Nothing
            Ui.Run(Sub()
                       Boxes = New Dialogs
                       Main = BaseTests.Start(Boxes)
                       Edit = New EditGages
                   End Sub)
            Try
                ' Waits until the Log holds "<#C14", then 300 ms more, before the port is handed
                ' over.
                BaseStandIn.WaitFor(Function() Base.Log.Contains("<#C14"))
                Threading.Thread.Sleep(300)
                ' As a double-click on the gauge's row does: the main window lets go of the port and
                ' the gauge window opens it.
                Ui.Run(Sub()
                           Main.serialCOMDiscover.Close()
                           ' Module-level variables, set before the gauge window's port is opened.
                           Selected_COM_Port = "COM3"
                           EVDARIA_Wireless_Label = "GW0001"
                           Edit.SerialPortCOMControl()
                       End Sub)
                ' The handler is Private and is invoked by reflection with btnLoadModels as
                ' sender; Task.Run keeps this thread free to run Operate while the UI thread is
                ' busy in the handler.
                Dim Loading = Threading.Tasks.Task.Run(Sub() Ui.Run(Sub() GetType(EditGages).GetMethod("btnLoadModels_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Edit, New Object() {Edit.btnLoadModels, EventArgs.Empty})))
                ' Done tells Operate whether the handler has returned.
                Operate(Base, Function() Loading.IsCompleted)
                ' Wait rethrows anything the handler threw, wrapped in an AggregateException.
                Loading.Wait()
                Ui.Run(Sub() Check(Base, Main, Edit))
            Finally
                Ui.Run(Sub()
                           Edit.Dispose()
                           ' The unqualified serialCOMDiscover is closed only when it is set.
                           If serialCOMDiscover IsNot Nothing Then serialCOMDiscover.Close()
                           Main.Close()
                           Boxes.Dispose()
                       End Sub)
            End Try
        End Using
    End Sub

    ''' <summary>How many times the program asked for the channel.</summary>
    Private Shared Function Asked(ByVal Base As BaseStandIn, ByVal Channel As Integer) As Integer
        ' Counts Log lines holding " RX " and the request; the trailing ">" keeps channel 1 from
        ' matching channel 10 or above.
        Return Base.Log.Split(New Char() {ChrW(10)}).Count(Function(l) l.Contains(" RX ") AndAlso l.Contains(Struct & Channel & ">"))
    End Function

    Private Shared Function TableRow(ByVal Edit As EditGages, ByVal Row As Integer) As String
        Dim Sheet = Edit.GridSpread.ActiveSheet
        ' The same row text as GwhizTests.TableRow: columns 2 and 4 as True/False, the rest as
        ' shown text.
        Return String.Join("|", Enumerable.Range(0, 11).Select(Function(c) If(c = 2 OrElse c = 4, CStr(CBool(If(Sheet.GetValue(Row, c), False))), Sheet.GetText(Row, c))))
    End Function

    <Fact>
    Public Sub AChannelWithABadValueOnceIsReadAgainIntoItsOwnRows()
        ' Door 12 is the third row of channel 2; the gauge sends it right again once the program has it.
        LoadModels("set GW0001 door 12 usl 1x",
                   Sub(Base, Done)
                       ' Once channel 2 has been asked, door 12's bad USL from Setup is replaced.
                       BaseStandIn.WaitFor(Function() Base.Log.Contains("STRUCT,2 of GW0001"), 60000)
                       Base.Operate("set GW0001 door 12 usl 0000")
                   End Sub,
                   Sub(Base, Main, Edit)
                       ' Channel 2 was asked twice: once for the bad reply and once for the retry.
                       Assert.Equal(2, Asked(Base, 2))
                       ' Rows 11 and 12 belong to channel 2, rows 10 to 14, and are filled from
                       ' its second reply.
                       Assert.Equal("DR  |MD3 400 |False|N/A|False|0|1.44|1|50|10|0.33", TableRow(Edit, 11))
                       Assert.Equal("PF  |MD3 400 |False|N/A|False|0|1.44|1|50|10|0.33", TableRow(Edit, 12))
                       ' Row 15 opens channel 3, which was read as usual.
                       Assert.Equal("DF  |MD4 400 |True|400 Hz Vpeak|False|0|1.44|1|50|10|0.33", TableRow(Edit, 15))
                       Assert.Equal("LG  |MD10 100|False|N/A|False|0|1.5|1|50|10|0.33", TableRow(Edit, 49))
                       ' The retry ended well, so no "not recognized" status is shown.
                       Assert.DoesNotContain("not recognized", Main.SerialPortStatus.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AChannelThatDoesNotAnswerLeavesItsRowsAndTheNextChannelsKeepTheirs()
        LoadModels("",
                   Sub(Base, Done)
                       ' The gauge goes silent after channel 2 is asked and wakes once channel 3
                       ' has been asked twice.
                       BaseStandIn.WaitFor(Function() Base.Log.Contains("STRUCT,2 of GW0001"), 60000)
                       Base.Operate("set GW0001 awake 0")
                       BaseStandIn.WaitFor(Function() Asked(Base, 3) = 2, 60000)
                       Base.Operate("set GW0001 awake 1")
                   End Sub,
                   Sub(Base, Main, Edit)
                       ' Row 15, the first row of channel 3, stays as empty as the new window left
                       ' it.
                       Assert.Equal("", Edit.GridSpread.ActiveSheet.GetText(15, 1))
                       ' Channel 4 and later channels fill their rows once the gauge answers
                       ' again.
                       Assert.Equal("DF  |MD5 400 |True|400 Hz Vpeak|False|0|1.44|1|50|10|0.33", TableRow(Edit, 20))
                       Assert.Equal("LG  |MD10 100|False|N/A|False|0|1.5|1|50|10|0.33", TableRow(Edit, 49))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AChannelWhoseReplyKeepsTheWrongLengthEndsTheReadOnTheSecondTry()
        ' An empty field (door 7, channel 1) drops out of the split reply: 45 entries instead of 46.
        LoadModels("set GW0001 door 7 kill",
                   Sub(Base, Done)
                       ' Waits until the load ends or channel 1 has been asked four times, up to a
                       ' 60000 limit.
                       BaseStandIn.WaitFor(Function() Done() OrElse Asked(Base, 1) >= 4, 60000)
                       ' Sent right again, so that a read still retrying comes to an end.
                       Base.Operate("set GW0001 door 7 kill 10")
                   End Sub,
                   Sub(Base, Main, Edit)
                       ' Two tries at channel 1 end the read: channel 2 is never asked.
                       Assert.Equal(2, Asked(Base, 1))
                       Assert.Equal(0, Asked(Base, 2))
                       Assert.Equal(" The Wireless G-WHIZ Struct command not recognized. Please double click selected row again.", Main.SerialPortStatus.Text)
                   End Sub)
    End Sub

End Class
