' Stand-in for Excel as the add-in's host program, since Excel can't run here: it opens the CSV file
' named on its command line as the active sheet, shows it in a grid, creates and starts the add-in
' (ThisAddIn) and shows the add-in's ribbon buttons (Ribbon1). Nothing more of Excel is played.
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.FileIO
Imports SMSExcel2016AddIn

Public Class HostWindow
    Inherits Form

    Public ReadOnly ExcelApp As New Excel.Application
    Public ReadOnly Ribbon As New Ribbon1 With {.Dock = DockStyle.Top}
    Public WithEvents Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Private WithEvents Sheet As New Excel.Worksheet(ExcelApp)
    Private WithEvents App As Excel.Application = ExcelApp

    ''' <summary>
    ''' Loads the CSV file into the sheet as Excel does: text that reads as a number is held as a Double.
    ''' </summary>
    Public Sub New(strCsvPath As String)
        Text = Path.GetFileName(strCsvPath) & " - Excel"
        ExcelApp.ActiveWorkbook = New Excel.Workbook With {.ActiveSheet = Sheet}
        Using parser As New TextFieldParser(strCsvPath) With {.Delimiters = {","}}
            Do Until parser.EndOfData
                Dim intRow As Integer = parser.LineNumber
                Dim fields As String() = parser.ReadFields()
                For intCol As Integer = 1 To fields.Length
                    Dim dblValue As Double
                    If Double.TryParse(fields(intCol - 1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dblValue) Then
                        Sheet.Cells(intRow, intCol).Value = dblValue
                    ElseIf fields(intCol - 1) <> "" Then
                        Sheet.Cells(intRow, intCol).Value = fields(intCol - 1)
                    End If
                Next
            Loop
        End Using
        Dim used As Excel.Range = Sheet.UsedRange
        Grid.ColumnCount = used.Column + used.Columns.Count - 1
        Grid.RowCount = used.Row + used.Rows.Count - 1
        For intCol As Integer = 1 To Grid.ColumnCount
            Grid.Columns(intCol - 1).HeaderText = Address(1, intCol).TrimEnd("1"c)
            For intRow As Integer = 1 To Grid.RowCount
                Grid.Rows(intRow - 1).HeaderCell.Value = intRow.ToString()
                Grid(intCol - 1, intRow - 1).Value = Sheet.Cells(intRow, intCol).Text
            Next
        Next
        Controls.Add(Grid)
        Controls.Add(Ribbon)
        Size = New Size(800, 500)
        ExcelApp.Selection = Sheet.Range("A1")
        Dim addIn As New ThisAddIn(ExcelApp)
        addIn.ThisAddIn_Startup()
    End Sub

    Private Shared Function Address(intRow As Integer, intCol As Integer) As String
        Dim strLetters As String = ""
        Do While intCol > 0
            strLetters = ChrW(65 + (intCol - 1) Mod 26) & strLetters
            intCol = (intCol - 1) \ 26
        Loop
        Return strLetters & intRow
    End Function

    Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs) Handles Grid.SelectionChanged
        If Grid.SelectedCells.Count = 0 Then Exit Sub
        Dim cells = Grid.SelectedCells.Cast(Of DataGridViewCell)()
        ExcelApp.Selection = Sheet.Range(Address(cells.Min(Function(c) c.RowIndex) + 1, cells.Min(Function(c) c.ColumnIndex) + 1),
                                         Address(cells.Max(Function(c) c.RowIndex) + 1, cells.Max(Function(c) c.ColumnIndex) + 1))
    End Sub

    ''' <summary>The add-in's worker thread changes fills and goes to cells: both are marshalled to the grid's thread.</summary>
    Private Sub Sheet_ColorChanged(intRow As Integer, intCol As Integer) Handles Sheet.ColorChanged
        If Grid.InvokeRequired Then
            Grid.Invoke(Sub() Sheet_ColorChanged(intRow, intCol))
        ElseIf intRow <= Grid.RowCount And intCol <= Grid.ColumnCount Then
            Grid(intCol - 1, intRow - 1).Style.BackColor = If(Sheet.Cells(intRow, intCol).Interior.ColorIndex = 4, Color.Lime, Color.Empty)
            Grid.InvalidateCell(intCol - 1, intRow - 1)
        End If
    End Sub

    Private Sub App_GotoCell(cell As Excel.Range) Handles App.GotoCell
        If Grid.InvokeRequired Then
            Grid.Invoke(Sub() App_GotoCell(cell))
        ElseIf cell.Row <= Grid.RowCount And cell.Column <= Grid.ColumnCount Then
            Grid.CurrentCell = Grid(cell.Column - 1, cell.Row - 1)
        End If
    End Sub
End Class

Module Program
    <STAThread>
    Sub Main(args As String())
        ' As on Windows, an add-in's unhandled error shows the exception dialog; Mono would end the host.
        AddHandler Application.ThreadException, Sub(sender, e) Call New ThreadExceptionDialog(e.Exception).ShowDialog()
        Application.Run(New HostWindow(args(0)))
    End Sub
End Module
