Imports System.Windows.Forms
Imports Wireless_Interface
Imports Xunit

''' <summary>The main window's start and base jobs, against the stand-in base.</summary>
Public Class BaseTests

    Friend Shared Function Start(ByVal Boxes As Dialogs) As frmSearch
        Return Ui.StartMainWindow()
    End Function

    <Fact>
    Public Sub StartFindsTheUsbBaseAndShowsItsDetails()
        Using Base As New BaseStandIn("usb")
            Base.Operate("set id BS0999")
            Base.Operate("set channel 17")
            OnMainWindow(Sub(Main, Boxes)
                Assert.Contains("COM3", Main.cboCOMPort.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                Assert.Equal("BS0999", Main.lblBaseStationID.Text)
                Assert.Equal("17", Main.lblBaseRFChannel.Text)
                Assert.Equal("MC-USB-00417", Main.lblbaseserial.Text)
                Assert.True(Main.btnChangeChannel.Enabled)
                Assert.False(Main.cboCOMPort.Enabled)
            End Sub)
            ' The detection channel goes out once the base is read; closing restores the base.
            BaseStandIn.WaitFor(Function() Base.Log.Contains("<RN"))
            ' Contains searches the whole log, so this checks only that the command went out, not
            ' when.
            Assert.Contains("<#C14", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub StartFindsTheGageWayBase()
        Using Base As New BaseStandIn("gageway")
            Base.Operate("set pan 3C4D")
            OnMainWindow(Sub(Main, Boxes)
                Assert.Equal("3C4D", Main.lblBasePANID.Text)
                Assert.Equal("GW-TX1", Main.lblBaseModel.Text)
                ' The PAN text 3C4D is kept as two bytes in written order: 0x3C, then 0x4D.
                Assert.Equal(New Byte() {&H3C, &H4D}, Send_PAN_ID_Original_HEX)
                Assert.True(Main.btnDisconnectBase.Enabled)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AScanOnWhichNoBaseAnswersSaysSoAndCancelCloses()
        ' With no device and DialogResult.Cancel passed to OnMainWindow, the test expects the
        ' no-base message and a disposed window.
        Using Base As New BaseStandIn(Nothing)
            OnMainWindow(Sub(Main, Boxes)
                Ui.Pump(300)
                Assert.True(Boxes.Saw("No active Wireless Base was found"))
                Assert.True(Main.IsDisposed)
            End Sub, DialogResult.Cancel)
        End Using
    End Sub

    <Fact>
    Public Sub APortChosenByHandFindsTheBaseThatWasOffAtStart()
        ' The window starts while no device answers, so the ID label stays a dash. StartDevice
        ' then brings up a base, and picking COM3 by hand must read it.
        Using Base As New BaseStandIn(Nothing)
            OnMainWindow(Sub(Main, Boxes)
                Assert.True(Boxes.Saw("There was a problem locating the Wireless Base COM Port"))
                Assert.Equal("-", Main.lblBaseStationID.Text)
                Base.StartDevice("usb")
                Main.cboCOMPort.SelectedIndex = Main.cboCOMPort.Items.IndexOf("COM3")
                Assert.Equal("MC-USB-00417", Main.lblbaseserial.Text)
                Assert.Equal("BS0417", Main.lblBaseStationID.Text)
                Assert.False(Main.cboCOMPort.Enabled)
            End Sub, DialogResult.Retry)
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectRestoresTheBaseAndClosesThePort()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Main.btnDisconnectBase.PerformClick()
                Assert.False(Main.serialCOMDiscover.IsOpen)
                Assert.Equal("NONE", Main.cboCOMPort.Text)
                Assert.True(Main.btnFindButton2.Enabled)
            End Sub)
            BaseStandIn.WaitFor(Function() Base.Log.Contains("<W"))
            ' The order is checked only in the log after the first <#C15, so start-up traffic
            ' cannot satisfy it.
            Dim Sent As String = Base.Log.Substring(Base.Log.IndexOf("<#C15"))
            Assert.True(Sent.IndexOf("<PTX>") < Sent.IndexOf("<RN") AndAlso Sent.IndexOf("<RN") < Sent.IndexOf("<W"))
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectAfterChangeChannelClosedThePortStillDisconnects()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Main.btnChangeChannel.PerformClick()
                ' Single fails unless exactly one channel form is open, and the port is expected
                ' to be closed while it is.
                Dim Channel As frmChannelUpdate = Application.OpenForms.OfType(Of frmChannelUpdate)().Single()
                Assert.False(Main.serialCOMDiscover.IsOpen)
                Main.btnDisconnectBase.PerformClick()
                Assert.Equal("NONE", Main.cboCOMPort.Text)
                Assert.True(Main.btnFindButton2.Enabled)
                Assert.False(Main.grpGlobalOutput.Enabled)
                ' The form is closed here so it does not stay open into later tests.
                Channel.Close()
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OutputFormatIsSentAndTheBaseKeepsIt()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Main.rdoOption2_GlobalOutput.Checked = True
                Main.btnChangeOutputFormat.PerformClick()
                Assert.True(Boxes.Saw("Updated Global Output"))
            End Sub)
            BaseStandIn.WaitFor(Function() Base.Log.Contains("<@F06"))
            Base.Operate("show")
            Assert.Contains("format=F06", Base.Log)
        End Using
    End Sub

    <Fact>
    Public Sub BreakIsSentOnlyWhenConfirmed()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                ' The break command carries this GageID, as the string matched below contains
                ' L01234.
                GageID = "L01234"
                Main.TabBaseStation.SelectedTab = Main.TabWirelessSetup
                ' This click comes before Boxes.Answer is set to OK, so under the Cancel given to
                ' OnMainWindow it must send nothing.
                Main.btnBreakCommand.PerformClick()
                Boxes.Answer = Function(Text) DialogResult.OK
                Main.btnBreakCommand.PerformClick()
                Assert.True(Main.INFOCommandSent)
            End Sub, DialogResult.Cancel)
            BaseStandIn.WaitFor(Function() Base.Log.Contains("<BREAK>"))
            Dim Log As String = Base.Log
            ' Equal first and last positions mean the break command appears exactly once, so the
            ' cancelled click sent none.
            Assert.Equal(Log.IndexOf("<@:LL0123407<BREAK>"), Log.LastIndexOf("<@:LL0123407<BREAK>"))
        End Using
    End Sub

End Class
