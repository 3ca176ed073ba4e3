<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Programing_Choices
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Programing_Choices))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAssociate = New System.Windows.Forms.Button
        Me.btnDownloadCharts = New System.Windows.Forms.Button
        Me.btnZeroProbe = New System.Windows.Forms.Button
        Me.btnTestScreen = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(297, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select the following Actions with the Associated Gage."
        '
        'btnAssociate
        '
        Me.btnAssociate.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAssociate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssociate.Location = New System.Drawing.Point(87, 65)
        Me.btnAssociate.Name = "btnAssociate"
        Me.btnAssociate.Size = New System.Drawing.Size(127, 23)
        Me.btnAssociate.TabIndex = 1
        Me.btnAssociate.Text = "Edit Gage"
        Me.btnAssociate.UseVisualStyleBackColor = False
        '
        'btnDownloadCharts
        '
        Me.btnDownloadCharts.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnDownloadCharts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadCharts.Location = New System.Drawing.Point(87, 132)
        Me.btnDownloadCharts.Name = "btnDownloadCharts"
        Me.btnDownloadCharts.Size = New System.Drawing.Size(127, 23)
        Me.btnDownloadCharts.TabIndex = 2
        Me.btnDownloadCharts.Text = "Download Charts"
        Me.btnDownloadCharts.UseVisualStyleBackColor = False
        '
        'btnZeroProbe
        '
        Me.btnZeroProbe.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnZeroProbe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZeroProbe.Location = New System.Drawing.Point(87, 191)
        Me.btnZeroProbe.Name = "btnZeroProbe"
        Me.btnZeroProbe.Size = New System.Drawing.Size(127, 23)
        Me.btnZeroProbe.TabIndex = 3
        Me.btnZeroProbe.Text = "Zero Probe"
        Me.btnZeroProbe.UseVisualStyleBackColor = False
        '
        'btnTestScreen
        '
        Me.btnTestScreen.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnTestScreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestScreen.Location = New System.Drawing.Point(87, 258)
        Me.btnTestScreen.Name = "btnTestScreen"
        Me.btnTestScreen.Size = New System.Drawing.Size(127, 23)
        Me.btnTestScreen.TabIndex = 4
        Me.btnTestScreen.Text = "Test Screen"
        Me.btnTestScreen.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 309)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(324, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Programing_Choices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(324, 331)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnTestScreen)
        Me.Controls.Add(Me.btnZeroProbe)
        Me.Controls.Add(Me.btnDownloadCharts)
        Me.Controls.Add(Me.btnAssociate)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Programing_Choices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selections"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAssociate As System.Windows.Forms.Button
    Friend WithEvents btnDownloadCharts As System.Windows.Forms.Button
    Friend WithEvents btnZeroProbe As System.Windows.Forms.Button
    Friend WithEvents btnTestScreen As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
End Class
