Imports System.IO
Imports System.Xml
Imports Wireless_Interface
Imports Xunit

Public Class DataTests

    ''' <summary>
    ''' Every one of the eleven properties is compared, record by record and in order, so a reader
    ''' that drops, reorders or mistypes a field fails here.
    ''' </summary>
    <Fact>
    Public Sub ModelTableWrittenAsXmlReadsBackAsTheSameRecords()
        Dim Table As New RequestedDataCollection
        ' The Single arguments (the ! suffix) are whole numbers or quarters, such as 0.5, 2.75 and
        ' -1.5. These are exact in binary, so exact equality after the trip through text is a fair
        ' check.
        Table.Add("Door 1", "MD1", True, "1.25", False, 0.5!, 2.75!, 31.5!, 12.25!, "3", "0.02")
        Table.Add("Door 2", "MD2", False, "0.8", True, -1.5!, 1.5!, 40!, 10!, "5", "0.04")

        Dim Text As New StringWriter
        Dim Writer As New XmlTextWriter(Text)
        Writer.WriteStartDocument()
        ' WriteXML runs between a PartfileData start and end element, so the text has a single
        ' root and ReadXML gets a well-formed document.
        Writer.WriteStartElement("PartfileData")
        Table.WriteXML(Writer)
        Writer.WriteEndElement()
        Writer.WriteEndDocument()
        ' Flush comes before Text.ToString; otherwise buffered output could be missing from the
        ' string.
        Writer.Flush()

        Dim Copy As New RequestedDataCollection
        Copy.ReadXML(New XmlTextReader(New StringReader(Text.ToString)))

        Assert.Equal(2, Copy.Count)
        For i As Integer = 0 To 1
            Assert.Equal(Table(i).Description, Copy(i).Description)
            Assert.Equal(Table(i).Models, Copy(i).Models)
            Assert.Equal(Table(i).Active, Copy(i).Active)
            Assert.Equal(Table(i).Velocity, Copy(i).Velocity)
            Assert.Equal(Table(i).Slider, Copy(i).Slider)
            Assert.Equal(Table(i).LSL, Copy(i).LSL)
            Assert.Equal(Table(i).USL, Copy(i).USL)
            Assert.Equal(Table(i).Mass, Copy(i).Mass)
            Assert.Equal(Table(i).CofMass, Copy(i).CofMass)
            Assert.Equal(Table(i).KillPoints, Copy(i).KillPoints)
            Assert.Equal(Table(i).TmConst, Copy(i).TmConst)
        Next
    End Sub

    <Fact>
    Public Sub ProgramingChoicesOpensWithDownloadChartsOff()
        Ui.Run(Sub()
                   Using Choices As New Programing_Choices
                       ' Show raises the form's Load, so the assertion sees the button after
                       ' loading rather than only as designed.
                       Choices.Show()
                       Assert.False(Choices.btnDownloadCharts.Enabled)
                   End Using
               End Sub)
    End Sub

End Class
