''' <summary>
''' Diagnostics (Ctrl+F12 on the main window): while it is open, Hot_Key_Pushed keeps UpdateGrid
''' off the port, and this window shows what arrives on the main window's port and writes the
''' commands typed into it.
''' </summary>
Public Class frmDiagnostic

    Private Function Port() As System.IO.Ports.SerialPort
        Return frmSearch.serialCOMDiscover
    End Function

    Private Sub frmDiagnostic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrRead.Start()
    End Sub

    Private Sub tmrRead_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRead.Tick
        If IsNothing(Port) OrElse Not Port.IsOpen Then Exit Sub
        Dim Received As String = Port.ReadExisting()
        If Received <> String.Empty Then txtTraffic.AppendText(Received.Replace(vbCr, vbCrLf))
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Port.Write(txtCommand.Text)
        txtTraffic.AppendText(">> " & txtCommand.Text & vbCrLf)
    End Sub

    Private Sub frmDiagnostic_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Hot_Key_Pushed = False
    End Sub

End Class
