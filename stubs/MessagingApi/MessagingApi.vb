' Stand-in for the local messaging API (a messenger session served over HTTP), which can't be had
' here. It is unlinked until POST scan (the phone's scan of the QR code), checks numbers, decodes
' media, records every accepted message (GET messages) and lists chats from a contacts file, one
' "name,phoneNumber,isGroup(0|1),unreadMessages" a line, then each number messaged since start.
' Run: MessagingApi.exe [port, default 3000] [contacts file, default contacts.csv beside it]
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports QRCoder

Public Class MessagingApiServer
    Inherits StandInServer

    Private ReadOnly contacts As New List(Of Object)
    Private ReadOnly messages As New List(Of Object)
    Private linked As Boolean = False
    ''' <summary>The session's token, which the QR code carries; each restart makes a new one.</summary>
    Private token As String = Guid.NewGuid().ToString()

    Public Sub New(port As Integer, contactsFile As String)
        MyBase.New(port, "application/json")
        For Each line As String In File.ReadAllLines(contactsFile).Where(Function(l) l.Trim() <> "")
            Dim fields As String() = line.Split(","c)
            contacts.Add(Chat(fields(0), fields(1), fields(2).Trim() = "1", CInt(fields(3))))
        Next
    End Sub

    Private Shared Function Chat(name As String, number As String, isGroup As Boolean, unread As Integer) As Object
        Return New With {.contactName = name, .phoneNumber = number, .isGroup = isGroup, .unreadMessages = unread}
    End Function

    Private Shared Function Failure(message As String) As Object
        Return New With {.success = False, .error = New With {.message = message}}
    End Function

    Protected Overrides Function Answer(request As HttpListenerRequest, body As String) As String
        Dim path As String() = request.Url.AbsolutePath.Trim("/"c).Split({"/"c}, 2)
        Dim result As Object
        Select Case request.HttpMethod & " " & path(0)
            Case "GET connectionState"
                result = New With {.connected = linked}
            Case "GET qrCode"
                If linked Then Return JsonConvert.SerializeObject(Failure("The session is already linked."))
                Using qr As QRCodeData = New QRCodeGenerator().CreateQrCode(token, QRCodeGenerator.ECCLevel.Q)
                    result = New With {.success = True, .data = Convert.ToBase64String(New PngByteQRCode(qr).GetGraphic(8))}
                End Using
            Case "POST scan"
                linked = True
                result = New With {.success = True}
            Case "GET chats"
                Dim known As New HashSet(Of String)(contacts.Select(Function(c) CStr(c.phoneNumber)))
                Dim messaged = messages.Select(Function(m) CStr(m.number)).Distinct().Where(Function(n) Not known.Contains(n))
                result = New With {.success = True, .data = contacts.Concat(messaged.Select(Function(n) Chat(n, n, False, 0)))}
            Case "POST sendText", "POST sendMedia"
                result = Send(path(0) = "sendMedia", Uri.UnescapeDataString(path(1)), JObject.Parse(body))
            Case "POST restart"
                token = Guid.NewGuid().ToString()
                result = New With {.success = True}
            Case "GET messages"
                result = messages
            Case Else
                Return Nothing
        End Select
        Return JsonConvert.SerializeObject(result)
    End Function

    Private Function Send(isMedia As Boolean, number As String, message As JObject) As Object
        If Not linked Then Return Failure("The session is not linked: scan the QR code first.")
        If Not Regex.IsMatch(number, "^\+?[0-9]{10,15}$") Then Return Failure("Invalid phone number: " & number)
        Dim text As String = CStr(message(If(isMedia, "caption", "text")))
        Dim size As Integer = 0
        If isMedia Then
            Try
                size = Convert.FromBase64String(CStr(message("base64data"))).Length
            Catch ex As Exception
                Return Failure("base64data does not decode: " & ex.Message)
            End Try
        ElseIf String.IsNullOrEmpty(text) Then
            Return Failure("The message text is empty.")
        End If
        Dim messageId As String = Guid.NewGuid().ToString("N")
        messages.Add(New With {.number = number, .text = text, .filename = CStr(message("filename")),
                               .mimeType = CStr(message("mimeType")), .size = size, .messageId = messageId})
        Return New With {.success = True, .data = New With {.messageId = messageId}}
    End Function
End Class

Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 3000)
        Dim server As New MessagingApiServer(port, If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "contacts.csv")))
        server.Start()
        Console.WriteLine("Messaging API stand-in on http://localhost:" & port & "/ - POST /scan links the session.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
