''' <summary>
''' The add-in's ribbon group that the host shows: SMS opens the login window, WhatsApp the send form.
''' </summary>
Public Class Ribbon1
    Inherits FlowLayoutPanel

    Friend WithEvents btnSMS As New Button With {.Text = "SMS", .AutoSize = True}
    Friend WithEvents btnWhatsApp As New Button With {.Text = "WhatsApp", .AutoSize = True}

    Public Sub New()
        AutoSize = True
        Controls.AddRange({btnSMS, btnWhatsApp})
    End Sub

    Private Sub btnSMS_Click(sender As Object, e As EventArgs) Handles btnSMS.Click
        If frmLoginInstance Is Nothing Then
            frmLoginInstance = New frmLogin
        End If
        frmLoginInstance.Show()
        frmLoginInstance.BringToFront()
    End Sub

    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        If frmWAMsgInstance Is Nothing Then
            frmWAMsgInstance = New frmSendWA
        End If
        frmWAMsgInstance.Show()
        frmWAMsgInstance.BringToFront()
    End Sub
End Class
