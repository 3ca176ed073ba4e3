''' <summary>
''' Lets the user choose the base's new RF channel. OK records it in RF_Selected and
''' WirelessBase_RF_CH_Changed and has the main window scan again, which sends the channel to the
''' base; Cancel has it scan on the channel it had.
''' </summary>
Public Class frmChannelUpdate

    Public frmMain As frmSearch

    Private Sub frmChannelUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Channel As Integer = 11 To 26
            cboChannel.Items.Add(Channel.ToString)
        Next
        cboChannel.Text = BaseRFChannel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        RF_Selected = cboChannel.Text
        WirelessBase_RF_CH_Changed = True
        Me.Close()
        frmMain.btnFindButton_Click(Nothing, Nothing)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        frmMain.btnFindButton_Click(Nothing, Nothing)
    End Sub

End Class
