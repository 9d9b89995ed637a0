Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Newtonsoft.Json.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test's run of the add-in: the Excel host started on a sheet, a messaging API stand-in on a
''' free port that the registry points the add-in at, and a watcher that answers, in order, the modal
''' windows the add-in opens. An unexpected window is cancelled and recorded, so no test hangs.
''' </summary>
Public Class Session
    Implements IDisposable

    Public Const SampleSheet As String = "Name,Mobile,Amount|Asha Rao,9876543210,1500.5|Vikram Shah,,820|Meena Iyer,9988776655,2300"
    Public ReadOnly Host As ExcelHost.HostWindow
    Public ReadOnly Api As MessagingApi.MessagingApiServer
    Public ReadOnly ApiUrl As String
    ''' <summary>Texts of the message boxes answered, and titles of the other windows.</summary>
    Public ReadOnly Seen As New ConcurrentQueue(Of String)
    Private ReadOnly answers As New ConcurrentQueue(Of Action(Of Form))
    Private ReadOnly watcher As New Thread(AddressOf Watch) With {.IsBackground = True}
    Private running As Boolean = True

    Public Sub New(Optional sheet As String = SampleSheet, Optional linked As Boolean = True)
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Registry.CurrentUser.DeleteSubKeyTree("Software\JalviDex", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Contoso Traders", False)
        strHostName = "" : strUserID = "" : strPassword = ""
        ApiUrl = "http://localhost:" & FreePort() & "/"
        Api = New MessagingApi.MessagingApiServer(New Uri(ApiUrl).Port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "contacts.csv"))
        Api.Start()
        If linked Then Call Post("scan")
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WAProAPIBaseUrl", ApiUrl)
        Dim csv As String = Path.GetTempFileName()
        File.WriteAllText(csv, sheet.Replace("|", vbLf))
        Host = New ExcelHost.HostWindow(csv)
        Host.Show()
        watcher.Start()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Function Post(strPath As String) As String
        Using client As New WebClient()
            Return client.UploadString(ApiUrl & strPath, "")
        End Using
    End Function

    ''' <summary>Every message the messaging API stand-in accepted.</summary>
    Public Function Messages() As JArray
        Using client As New WebClient()
            Return JArray.Parse(client.DownloadString(ApiUrl & "messages"))
        End Using
    End Function

    ''' <summary>The send form, opened as the ribbon's WhatsApp button opens it.</summary>
    Public Function SendForm() As frmSendWA
        Host.Ribbon.btnWhatsApp.PerformClick()
        Return frmWAMsgInstance
    End Function

    ''' <summary>Answers the next modal windows in order: each action runs on the watcher's thread.</summary>
    Public Sub Expect(ParamArray handlers As Action(Of Form)())
        For Each handler In handlers
            answers.Enqueue(handler)
        Next
    End Sub

    ''' <summary>Records a message box's text and closes it with the given button.</summary>
    Public Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.Invoke(Sub()
                                   Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   Seen.Enqueue(If(text Is Nothing, f.Text, CStr(text?.GetValue(f))))
                                   f.DialogResult = result
                               End Sub)
    End Function

    ''' <summary>Types into an input box and presses OK.</summary>
    Public Function Type(strText As String) As Action(Of Form)
        Return Sub(f) f.Invoke(Sub()
                                   Seen.Enqueue(f.Text)
                                   f.Controls.OfType(Of TextBox)().First().Text = strText
                                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                               End Sub)
    End Function

    ''' <summary>Waits on the watcher's thread until a condition read on the window's thread holds.</summary>
    Public Shared Sub Poll(f As Form, condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until CBool(f.Invoke(condition))
            If Now > deadline Then Throw New TimeoutException("The window never got ready.")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Waits on the test's thread, pumping its messages so the add-in's worker can reach the forms.</summary>
    Public Shared Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            Assert.True(Now < deadline, "Timed out waiting.")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A key as the keyboard delivers it: key down, its character, key up.</summary>
    Public Shared Sub Press(target As Control, key As Keys, chr As Char)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        wndProc.Invoke(target, {Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero)})
        wndProc.Invoke(target, {Message.Create(target.Handle, &H102, New IntPtr(AscW(chr)), IntPtr.Zero)})
        wndProc.Invoke(target, {Message.Create(target.Handle, &H101, New IntPtr(key), IntPtr.Zero)})
    End Sub

    Private Sub Watch()
        Dim handled As New HashSet(Of Form)
        Do While running
            Thread.Sleep(50)
            Dim dialog As Form = Nothing
            Try
                dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f))
            Catch ex As Exception
                Continue Do ' the list changed while it was read
            End Try
            If dialog Is Nothing Then Continue Do
            handled.Add(dialog)
            Dim handler As Action(Of Form) = Nothing
            If Not answers.TryDequeue(handler) Then
                Seen.Enqueue("Unexpected window: " & dialog.Text)
                handler = Reply(DialogResult.Cancel)
            End If
            Try
                handler(dialog)
            Catch ex As Exception
                Seen.Enqueue("Answer failed: " & ex.Message)
                dialog.Invoke(Sub() dialog.DialogResult = DialogResult.Cancel)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        running = False
        watcher.Join()
        frmWAMsgInstance?.Dispose()
        frmLoginInstance?.Dispose()
        Host.Dispose()
        Api.Dispose()
    End Sub
End Class
