<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnostic
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtTraffic = New System.Windows.Forms.TextBox
        Me.txtCommand = New System.Windows.Forms.TextBox
        Me.btnSend = New System.Windows.Forms.Button
        Me.tmrRead = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.txtTraffic.Location = New System.Drawing.Point(12, 12)
        Me.txtTraffic.Multiline = True
        Me.txtTraffic.ReadOnly = True
        Me.txtTraffic.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTraffic.Size = New System.Drawing.Size(460, 300)
        Me.txtCommand.Location = New System.Drawing.Point(12, 323)
        Me.txtCommand.Size = New System.Drawing.Size(379, 20)
        Me.btnSend.Location = New System.Drawing.Point(397, 321)
        Me.btnSend.Size = New System.Drawing.Size(75, 25)
        Me.btnSend.Text = "Send"
        Me.tmrRead.Interval = 500
        Me.AcceptButton = Me.btnSend
        Me.ClientSize = New System.Drawing.Size(484, 355)
        Me.Controls.Add(Me.txtTraffic)
        Me.Controls.Add(Me.txtCommand)
        Me.Controls.Add(Me.btnSend)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diagnostics"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents txtTraffic As System.Windows.Forms.TextBox
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents tmrRead As System.Windows.Forms.Timer
End Class
