''' <summary>
''' Shows the result of a G-WHIZ upload, taken from _MessageUpload when its caller creates it.
''' </summary>
Public Class dlgUploadMessage

    Public Sub New()
        InitializeComponent()
        If _MessageUpload Then
            lblMessage.Text = "The upload to the Wireless G-WHIZ Gauge is complete."
        Else
            lblMessage.Text = "The upload to the Wireless G-WHIZ Gauge failed. Please try again."
        End If
        Me.Show()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
