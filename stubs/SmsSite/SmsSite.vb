' Stand-in for the SMS website on which the user has an account, which can't be had here. Accounts
' come from a file, one "userID,password,balance,dynamicSenderID(0|1)" a line, and a changed password
' lasts while it runs. Answers are plain text.
' Run: SmsSite.exe [port, default 8090] [accounts file, default accounts.csv beside it]
Imports System.IO
Imports System.Net

Public Class SmsSiteServer
    Inherits StandInServer

    ''' <summary>Each account's fields by user ID: user ID, password, balance, dynamic sender ID.</summary>
    Private ReadOnly accounts As New Dictionary(Of String, String())

    Public Sub New(port As Integer, accountsFile As String)
        MyBase.New(port, "text/plain")
        For Each line As String In File.ReadAllLines(accountsFile).Where(Function(l) l.Trim() <> "")
            Dim fields As String() = line.Split(","c).Select(Function(f) f.Trim()).ToArray()
            accounts(fields(0)) = fields
        Next
    End Sub

    Protected Overrides Function Answer(request As HttpListenerRequest, body As String) As String
        Dim query = request.QueryString
        Dim account As String() = Nothing
        accounts.TryGetValue(If(query("ID"), ""), account)
        Select Case request.Url.AbsolutePath.ToLowerInvariant()
            Case "/sms.aspx"
                If account Is Nothing OrElse account(1) <> query("Pwd") Then Return "Invalid User ID or Password"
                Return If(query("IsDynamicSenderID") = "CHECK", account(3), account(2))
            Case "/client/changepassword.aspx"
                If account Is Nothing OrElse account(1) <> query("OldPwd") Then Return "Existing Password is incorrect. Please retry"
                account(1) = query("NewPwd")
                Return "Password Change Successful."
            Case Else
                Return Nothing
        End Select
    End Function
End Class

Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8090)
        Dim server As New SmsSiteServer(port, If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.csv")))
        server.Start()
        Console.WriteLine("SMS website stand-in: type localhost:" & port & " as the Host Name.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
