<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgChartData
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picChart = New System.Windows.Forms.PictureBox
        Me.lblPoints = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.picChart.BackColor = System.Drawing.Color.White
        Me.picChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChart.Location = New System.Drawing.Point(12, 12)
        Me.picChart.Size = New System.Drawing.Size(460, 260)
        Me.lblPoints.Location = New System.Drawing.Point(12, 285)
        Me.lblPoints.Size = New System.Drawing.Size(300, 20)
        Me.btnOK.Location = New System.Drawing.Point(397, 280)
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.Text = "OK"
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(484, 315)
        Me.Controls.Add(Me.picChart)
        Me.Controls.Add(Me.lblPoints)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Curve Data"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents picChart As System.Windows.Forms.PictureBox
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
