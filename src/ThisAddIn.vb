Imports System.IO
Imports Microsoft.Office.Interop

''' <summary>
''' The add-in class that Excel creates and starts with its Application.
''' </summary>
Public Class ThisAddIn
    Public ReadOnly Application As Excel.Application

    Public Sub New(application As Excel.Application)
        Me.Application = application
    End Sub

    Public Sub ThisAddIn_Startup()
        Globals.ThisAddIn = Me
        strAppDataPath = Path.GetDirectoryName(GetType(ThisAddIn).Assembly.Location) & Path.DirectorySeparatorChar
    End Sub
End Class

''' <summary>
''' The add-in's running objects; Visual Basic's own Globals module is not this one.
''' </summary>
Friend NotInheritable Class Globals
    Friend Shared ThisAddIn As ThisAddIn
End Class
