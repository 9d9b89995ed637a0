' Preview form that closes on Cancel or Escape and, on load, hides its logo unless the host name
' matches one fixed host.
Option Explicit On

Public Class frmPreviewSMS

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmPreviewSMS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPreviewSMS_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any other host name, including an empty one, hides the logo; on a match the logo keeps
        ' its existing visibility.
        If Not strHostName = "www.sms-provider.example" Then
            picLogo.Visible = False
        End If
    End Sub
End Class
