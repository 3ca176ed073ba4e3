''' <summary>
''' Shows the result of a G-WHIZ upload from _MessageUpload. Its callers create it and some set
''' _MessageUpload just after, so it shows itself, and reads the flag, once their handler is done.
''' </summary>
Public Class dlgUploadMessage

    Private WithEvents ShowTimer As New Timer With {.Interval = 1}

    Public Sub New()
        InitializeComponent()
        ShowTimer.Start()
    End Sub

    Private Sub ShowTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowTimer.Tick
        ShowTimer.Stop()
        If Not Visible Then Show()
    End Sub

    Private Sub dlgUploadMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _MessageUpload Then
            lblMessage.Text = "The upload to the Wireless G-WHIZ Gauge is complete."
        Else
            lblMessage.Text = "The upload to the Wireless G-WHIZ Gauge failed. Please try again."
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
