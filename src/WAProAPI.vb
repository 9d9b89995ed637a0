Imports System.Net
Imports Newtonsoft.Json

Namespace WAProAPI

    ''' <summary>
    ''' Calls to the local messaging API under BaseURL. A request that fails (no server, bad answer)
    ''' comes back as a failed response carrying the error's message, never as an exception.
    ''' </summary>
    Public Class APIMethods
        Public Shared BaseURL As String = "http://localhost:3000/"

        Public Shared Function GetConnectionState() As TxnRespWithConnectionState
            Return Request(Of TxnRespWithConnectionState)("GET", "connectionState")
        End Function

        Public Shared Function GetQRCodeAsync() As Task(Of TxnRespWithQRCode)
            Return Task.Run(Function() Request(Of TxnRespWithQRCode)("GET", "qrCode"))
        End Function

        Public Shared Function GetChatsAsync() As Task(Of TxnRespWithChatDetails)
            Return Task.Run(Function() Request(Of TxnRespWithChatDetails)("GET", "chats"))
        End Function

        Public Shared Function SendTextMessageAsync(strMobileNo As String, sendMsgJson As SendTextMsgJson) As Task(Of TxnRespWithSendMessageDtls)
            Return Task.Run(Function() Request(Of TxnRespWithSendMessageDtls)("POST", "sendText/" & Uri.EscapeDataString(strMobileNo), sendMsgJson))
        End Function

        Public Shared Function SendMediaMessageAsync(strMobileNo As String, sendMediaJson As SendMediaMsgJson) As Task(Of TxnRespWithSendMessageDtls)
            Return Task.Run(Function() Request(Of TxnRespWithSendMessageDtls)("POST", "sendMedia/" & Uri.EscapeDataString(strMobileNo), sendMediaJson))
        End Function

        ''' <summary>
        ''' Asks the API to end and reopen its session. With blnShowMsg, strMsg (or the API's error)
        ''' is shown under strTitle.
        ''' </summary>
        Public Shared Sub RestartWhatsAppService(blnShowMsg As Boolean, strMsg As String, strTitle As String)
            Dim resp = Request(Of TxnResp)("POST", "restart")
            If blnShowMsg Then
                MsgBox(If(resp.success, strMsg, resp.Error?.message), MsgBoxStyle.Information, strTitle)
            End If
        End Sub

        Private Shared Function Request(Of T As {TxnResp, New})(strMethod As String, strPath As String, Optional body As Object = Nothing) As T
            Try
                Using client As New WebClient With {.Encoding = Text.Encoding.UTF8}
                    Dim strResp As String
                    If strMethod = "GET" Then
                        strResp = client.DownloadString(BaseURL & strPath)
                    Else
                        client.Headers(HttpRequestHeader.ContentType) = "application/json"
                        strResp = client.UploadString(BaseURL & strPath, strMethod, JsonConvert.SerializeObject(body))
                    End If
                    Return JsonConvert.DeserializeObject(Of T)(strResp)
                End Using
            Catch ex As Exception
                Return New T With {.success = False, .Error = New ResponseError With {.message = ex.Message}}
            End Try
        End Function
    End Class

    Public Class ResponseError
        Public message As String
    End Class

    Public Class TxnResp
        Public success As Boolean
        Public [Error] As ResponseError
    End Class

    Public Class TxnRespWithConnectionState
        Inherits TxnResp
        Public connected As Boolean
    End Class

    ''' <summary>
    ''' data is a PNG image of the QR code to scan, in base64.
    ''' </summary>
    Public Class TxnRespWithQRCode
        Inherits TxnResp
        Public data As String
    End Class

    Public Class TxnRespWithChatDetails
        Inherits TxnResp
        Public data As List(Of ChatDetails)
    End Class

    ''' <summary>
    ''' Properties, not fields, because dlgSelectWAContacts binds its grid to them.
    ''' </summary>
    Public Class ChatDetails
        Public Property contactName As String
        Public Property phoneNumber As String
        Public Property isGroup As Boolean
        Public Property unreadMessages As Integer
    End Class

    Public Class TxnRespWithSendMessageDtls
        Inherits TxnResp
    End Class

    Public Class SendTextMsgJson
        Public text As String
    End Class

    Public Class SendMediaMsgJson
        Public base64data As String
        Public mimeType As String
        Public caption As String
        Public filename As String
    End Class

End Namespace
