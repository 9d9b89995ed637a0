''' <summary>
''' Edits the messaging API's base URL, stored in the registry and used from then on.
''' </summary>
Public Class dlgWASettings

    Private Sub dlgWASettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtBaseURL.Text = WAProAPI.APIMethods.BaseURL
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WAProAPIBaseUrl", txtBaseURL.Text)
        WAProAPI.APIMethods.BaseURL = txtBaseURL.Text
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
