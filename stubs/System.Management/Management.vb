' Stand-in for WMI (System.Management), whose queries throw under Mono. It has only the members
' frmSearch.DiscoverIndicatorCOMPort calls, and answers the Win32_PnPEntity query with the serial
' devices the program can really open here: each COMn file (a port or a link to one) in the
' working folder, which is where Mono opens a PortName such as "COM3", named as a USB serial port.
' The assembly has its own name, so the program binds to it and not to Mono's System.Management.
Imports System.Collections
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly Query As String

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            Query = queryString
        End Sub

        ''' <summary>The devices whose Name is LIKE the query's pattern (% stands for any text).</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim Found As New ManagementObjectCollection
            Dim Pattern As Match = Regex.Match(Query, "Name\s+LIKE\s+'([^']*)'", RegexOptions.IgnoreCase)
            Dim NameLike As New Regex("^" & Regex.Escape(If(Pattern.Success, Pattern.Groups(1).Value, "%")).Replace("%", ".*") & "$")
            For Each PortFile As String In Directory.GetFiles(Directory.GetCurrentDirectory(), "COM*")
                Dim PortName As String = Path.GetFileName(PortFile)
                Dim DeviceName As String = "USB Serial Port (" & PortName & ")"
                If Regex.IsMatch(PortName, "^COM\d+$") AndAlso NameLike.IsMatch(DeviceName) Then
                    Found.Add(New ManagementObject(DeviceName))
                End If
            Next
            Return Found
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable
        Private ReadOnly Items As New ArrayList

        Friend Sub Add(ByVal Item As ManagementObject)
            Items.Add(Item)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly Name As String

        Friend Sub New(ByVal DeviceName As String)
            Name = DeviceName
        End Sub

        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            If propertyName = "Name" Then Return Name
            Return Nothing
        End Function
    End Class

End Namespace
