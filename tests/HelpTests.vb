Imports System.IO
Imports System.Windows.Forms
Imports Wireless_Interface
Imports Xunit

''' <summary>The Help menu of the main window.</summary>
Public Class HelpTests

    Private Shared Function Item(ByVal Main As frmSearch, ByVal Name As String) As ToolStripMenuItem
        Return CType(Main.HelpToolStripMenuItem.DropDownItems(Name), ToolStripMenuItem)
    End Function

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Item(Main, "mnuAbout").PerformClick()
                Dim About As frmHelp = Application.OpenForms.OfType(Of frmHelp)().Single()
                Assert.Equal("Wireless Interface", About.lblProduct.Text)
                Assert.Contains(Main.lblSoftwareVersion.Text, About.lblVersion.Text)
                Assert.Equal("1.0.0.0", Main.lblSoftwareVersion.Text)
                About.btnOK.PerformClick()
                Assert.True(About.IsDisposed)
            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Website and manual are handed to the system to open (Process.Start); Mono here has no
    ''' opener for an address or a document, so it refuses both, which shows that each item tried.
    ''' </summary>
    <Fact>
    Public Sub WebsiteAndManualAreHandedToTheSystemToOpen()
        Using Base As New BaseStandIn("usb")
            OnMainWindow(Sub(Main, Boxes)
                Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(New Uri(GetType(frmSearch).Assembly.CodeBase).LocalPath), "UserManual.html")))
                Assert.Throws(Of System.ComponentModel.Win32Exception)(Sub() Item(Main, "mnuEVDARIAWebsite").PerformClick())
                Assert.Throws(Of System.ComponentModel.Win32Exception)(Sub() Item(Main, "mnuWUManual").PerformClick())
            End Sub)
        End Using
    End Sub

End Class
