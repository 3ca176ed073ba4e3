''' <summary>
''' Asks the gauge for its curve when it opens, as Programing_Choices' Download Charts does, and
''' shows what comes back in TempChartArray, one line a point; lines that hold no number (a
''' heading, say) are passed over.
''' </summary>
Public Class dlgChartData

    Private Points As New List(Of Single)

    Private Sub dlgChartData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Point As Single
        serialCOMDiscover.Write("<@:L" & EVDARIA_Wireless_Label & "13<DL_CURVES," & "v" & ">")
        Threading.Thread.Sleep(6000)
        TempChartArray = serialCOMDiscover.ReadExisting.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Points.Clear()
        For Each Line As String In TempChartArray
            If Single.TryParse(Line.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Point) Then
                Points.Add(Point)
            End If
        Next
        lblPoints.Text = Points.Count & " points"
        picChart.Invalidate()
    End Sub

    Private Sub picChart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picChart.Paint
        If Points.Count < 2 Then Exit Sub
        Dim Low As Single = Points.Min, High As Single = Points.Max
        If High = Low Then High = Low + 1
        Dim Line(Points.Count - 1) As PointF
        For i As Integer = 0 To Points.Count - 1
            Line(i) = New PointF(i * (picChart.Width - 1) / (Points.Count - 1), (picChart.Height - 1) * (High - Points(i)) / (High - Low))
        Next
        e.Graphics.DrawLines(Pens.Blue, Line)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
