Imports System.Xml

''' <summary>
''' One G-WHIZ model record of RequestedDataCollection. WriteXML writes it as a "Data" element
''' holding one element a field; ReadXML reads those fields back until that element ends.
''' </summary>
Public Class Data
    ''' <summary>
    ''' The eleven fields, in this order, match grid columns 0 to 10 of the model table that
    ''' ExportGWHIZFile reads and ImportGWHIZFile fills.
    ''' </summary>
    Public Description As String
    Public Models As String
    Public Active As Boolean
    Public Velocity As String
    Public Slider As Boolean
    Public LSL As Single
    Public USL As Single
    Public Mass As Single
    Public CofMass As Single
    Public KillPoints As String
    Public TmConst As String

    Public Sub WriteXML(ByVal writer As XmlTextWriter)
        writer.WriteStartElement("Data")
        writer.WriteElementString("Description", Description)
        writer.WriteElementString("Models", Models)
        ' XmlConvert writes Booleans as "true" or "false" and Singles in invariant culture, so the
        ' file reads back the same whatever the machine's regional decimal separator.
        writer.WriteElementString("Active", XmlConvert.ToString(Active))
        writer.WriteElementString("Velocity", Velocity)
        writer.WriteElementString("Slider", XmlConvert.ToString(Slider))
        writer.WriteElementString("LSL", XmlConvert.ToString(LSL))
        writer.WriteElementString("USL", XmlConvert.ToString(USL))
        writer.WriteElementString("Mass", XmlConvert.ToString(Mass))
        writer.WriteElementString("CofMass", XmlConvert.ToString(CofMass))
        writer.WriteElementString("KillPoints", KillPoints)
        writer.WriteElementString("TmConst", TmConst)
        writer.WriteEndElement()
    End Sub

    Public Sub ReadXML(ByVal reader As XmlTextReader)
        ' A field whose element is absent keeps its current value, and unknown element names are
        ' skipped.
        Do While reader.Read
            ' The end tag is tested first, so reading stops at this record's end and leaves any
            ' following Data element for the caller.
            If reader.NodeType = XmlNodeType.EndElement AndAlso reader.Name = "Data" Then Exit Do
            If reader.NodeType = XmlNodeType.Element Then
                Select Case reader.Name
                    Case "Description" : Description = reader.ReadString
                    Case "Models" : Models = reader.ReadString
                    ' ToBoolean accepts only "true", "false", "1" or "0". Any other text throws,
                    ' and ReadXML does not catch it.
                    Case "Active" : Active = XmlConvert.ToBoolean(reader.ReadString)
                    Case "Velocity" : Velocity = reader.ReadString
                    Case "Slider" : Slider = XmlConvert.ToBoolean(reader.ReadString)
                    ' Empty or non-numeric text makes ToSingle throw, so a blank limit in the file
                    ' stops the read here.
                    Case "LSL" : LSL = XmlConvert.ToSingle(reader.ReadString)
                    Case "USL" : USL = XmlConvert.ToSingle(reader.ReadString)
                    Case "Mass" : Mass = XmlConvert.ToSingle(reader.ReadString)
                    Case "CofMass" : CofMass = XmlConvert.ToSingle(reader.ReadString)
                    Case "KillPoints" : KillPoints = reader.ReadString
                    Case "TmConst" : TmConst = reader.ReadString
                End Select
            End If
        Loop
    End Sub
End Class
