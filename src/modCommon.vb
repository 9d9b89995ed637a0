Imports System.IO

''' <summary>
''' State shared by the add-in's windows, and the error reporting they all use.
''' </summary>
Module modCommon
    'SMS WEBSITE ACCOUNT, SET BY frmLogin
    Public strHostName As String = ""
    Public strUserID As String = ""
    Public strPassword As String = ""
    ''' <summary>
    ''' The add-in's own folder, ending in a separator; set by ThisAddIn at startup.
    ''' </summary>
    Public strAppDataPath As String = ""
    'OPEN WINDOWS, CLEARED WHEN THEY ARE DISPOSED
    Public frmLoginInstance As frmLogin
    Public frmWAMsgInstance As frmSendWA
    Private ReadOnly objLogLock As New Object

    Public Sub ReportError()
        MsgBox("Error " & Err.Number & " : " & Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Appends a time-stamped line, with the current error when there is one, to ErrorLog.txt in
    ''' strAppDataPath. Worker threads log too, so the writes take turns.
    ''' </summary>
    Public Sub LogError(strText As String)
        Dim strLine As String = Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & " " & strText
        If Err.Number <> 0 Then strLine &= " - Error " & Err.Number & " : " & Err.Description
        SyncLock objLogLock
            File.AppendAllText(strAppDataPath & "ErrorLog.txt", strLine & vbCrLf)
        End SyncLock
    End Sub
End Module
