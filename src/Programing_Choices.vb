Imports System.IO.Ports
Imports System.Exception

Public Class Programing_Choices

    Private Sub Programing_Choices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnDownloadCharts.Enabled = False 'At Load on Form this button won't activate since no part file exists in DB
    End Sub

    Private Sub btnDownloadCharts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadCharts.Click

        'Firstly, Set Channel back to the Original frequency
        serialCOMDiscover.Write("<#C" & OriginaBaseRFChannel)
        Dim BoxWithDatalabel As String = EVDARIA_Wireless_Label

        ' The channel command and the curve request go out on the same port; this pause keeps them
        ' apart.
        Threading.Thread.Sleep(500)

        serialCOMDiscover.Write("<@:L" & BoxWithDatalabel & "13<DL_CURVES," & "v" & ">") ' Request the Charts data from the Probe Arm

        ' ReadExisting returns only what has already arrived, so this wait is all the time the
        ' probe gets to send every curve. It blocks the form's thread for six seconds.
        Threading.Thread.Sleep(6000)

        Dim ChartData As String = serialCOMDiscover.ReadExisting

        ' RemoveEmptyEntries drops blank lines, so indexes count only non-empty lines.
        TempChartArray = ChartData.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

        ' Line 256 is read only when the reply has at least 257 non-empty lines; a shorter or late
        ' reply leaves Value empty, and the chart dialog still opens.
        Dim Value As String = If(TempChartArray.Length > 256, TempChartArray(256), String.Empty)

        Dim DlGData As New dlgChartData

        DlGData.Show()
    End Sub


    Private Sub btnZeroProbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZeroProbe.Click
        'Must be in dlffrg view prior to clicking this button, otherwise you won't enter Zero Function

        MessageBox.Show("Please find the Masterblock and place inside. Zero Process will start after the OK button is confirmed.", "Zero Probe Confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)


    End Sub

    Private Sub btnAssociate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssociate.Click

    End Sub
End Class


'=====================================================================
'                Short Class file for the SENSOR Arm
'Many Small classes would cover all the properites of the SENSOR Arm,
'river Mast, counterweight, or any other features of the CMM
'======================================================================
Public Class RequestedDataCollection
    Inherits CollectionBase
    Public Sub Add(ByVal Data As Data)
        Me.List.Add(Data)

    End Sub
    ''' <summary>
    ''' Builds a Data record from the given fields, appends it, and returns the same instance.
    ''' </summary>
    Public Function Add(ByVal Description As String, _
                        ByVal Model As String, ByVal Active As Boolean, _
                        ByVal Velocity As String, ByVal Slider As Boolean, _
                        ByVal LSL As Single, ByVal USL As Single, _
                        ByVal Mass As Single, ByVal CofMass As Single, ByVal KillPoints As String, _
                        ByVal TmConst As String) ' This Function will add data that was required by the probe
        Dim Record As New Data
        Record.Description = Description
        Record.Models = Model
        Record.Active = Active
        Record.Velocity = Velocity
        Record.Slider = Slider
        Record.LSL = LSL
        Record.USL = USL
        Record.Mass = Mass
        Record.CofMass = CofMass
        Record.KillPoints = KillPoints
        Record.TmConst = TmConst

        ' Resolves to the Add(Data) overload.
        Me.Add(Record)
        Return Record

    End Function


    Public Sub Remove(ByVal Data As Data)
        Me.List.Remove(Data)
    End Sub

    Default Public Property Item(ByVal index As Integer) As Data
        Get
            Return Me.List.Item(index)
        End Get
        Set(ByVal value As Data)
            List.Item(index) = value
        End Set
    End Property


    ''' <summary>
    ''' Wraps all records in one "Data" element; the caller starts and ends the document.
    ''' </summary>
    Public Sub WriteXML(ByVal writer As System.Xml.XmlTextWriter)
        'Beginning of file element
        writer.WriteStartElement("Data")

        'write each medium for the file
        For Each Data As Data In InnerList
            Data.WriteXML(writer)
        Next

        writer.WriteEndElement()

    End Sub
    Public Sub ReadXML(ByVal reader As System.Xml.XmlTextReader)
        ' Appends to any records already held. Reads to the end unless a "PartfileData" end tag
        ' comes first.
        Do While reader.Read
            Select Case reader.NodeType
                Case Xml.XmlNodeType.Element
                    Select Case reader.Name
                        Case "Data"
                            Dim Data As New Data
                            Data.ReadXML(reader)
                            Add(Data)
                    End Select
                Case Xml.XmlNodeType.EndElement
                    Select Case reader.Name
                        Case "PartfileData"
                            Exit Do
                    End Select
            End Select

        Loop
    End Sub


End Class
