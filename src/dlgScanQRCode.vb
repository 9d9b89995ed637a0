Imports System.IO

''' <summary>
''' Shows the messaging API's QR code to scan, and closes with OK once the API reports the link.
''' </summary>
Public Class dlgScanQRCode

    Private Async Sub dlgScanQRCode_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim tResp As WAProAPI.TxnRespWithQRCode = Await WAProAPI.APIMethods.GetQRCodeAsync()
        If tResp.success Then
            picQRCode.Image = Image.FromStream(New MemoryStream(Convert.FromBase64String(tResp.data)))
        Else
            lblStatus.Text = tResp.Error?.message
        End If
        tmrCheckConnection.Start()
    End Sub

    Private Sub tmrCheckConnection_Tick(sender As Object, e As EventArgs) Handles tmrCheckConnection.Tick
        If WAProAPI.APIMethods.GetConnectionState().connected Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub dlgScanQRCode_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tmrCheckConnection.Stop()
    End Sub

End Class
