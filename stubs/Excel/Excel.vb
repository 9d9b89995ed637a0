' Stand-in for Excel's interop assembly (Microsoft.Office.Interop.Excel), which no registry serves
' and which needs Excel itself. It holds one sheet of cells in memory with only the members the
' add-in calls; the host program in stubs/ExcelHost fills the sheet from a CSV file and shows it.

Public Class Application
    Public ActiveWorkbook As Workbook
    ''' <summary>The cells selected on the host's grid.</summary>
    Public Selection As Range

    ''' <summary>Raised by Goto, on the caller's thread; the host makes the cell current.</summary>
    Public Event GotoCell(cell As Range)

    Public Sub [Goto](cell As Range)
        RaiseEvent GotoCell(cell)
    End Sub
End Class

Public Class Workbook
    Public ActiveSheet As Worksheet
End Class

Public Class Worksheet
    Public ReadOnly Application As Application
    Friend ReadOnly Values As New Dictionary(Of (Integer, Integer), Object)
    Friend ReadOnly Colors As New Dictionary(Of (Integer, Integer), Integer)

    ''' <summary>Raised when a cell's fill changes, on the caller's thread.</summary>
    Public Event ColorChanged(row As Integer, column As Integer)

    Public Sub New(app As Application)
        Application = app
    End Sub

    Friend Sub SetColor(row As Integer, column As Integer, colorIndex As Integer)
        Colors((row, column)) = colorIndex
        RaiseEvent ColorChanged(row, column)
    End Sub

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, 1048576, 16384)
        End Get
    End Property

    ''' <summary>The smallest block holding every cell with a value; A1 on an empty sheet.</summary>
    Public ReadOnly Property UsedRange As Range
        Get
            If Values.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
            Return New Range(Me, Values.Keys.Min(Function(k) k.Item1), Values.Keys.Min(Function(k) k.Item2),
                             Values.Keys.Max(Function(k) k.Item1), Values.Keys.Max(Function(k) k.Item2))
        End Get
    End Property

    ''' <summary>A cell or block by A1-style addresses, such as Range("C2") or Range("B1", "B9").</summary>
    Public Function Range(cell1 As String, Optional cell2 As String = Nothing) As Range
        Dim first = ParseAddress(cell1), last = ParseAddress(If(cell2, cell1))
        Return New Range(Me, first.Item1, first.Item2, last.Item1, last.Item2)
    End Function

    Private Shared Function ParseAddress(address As String) As (Integer, Integer)
        Dim column As Integer = 0, i As Integer = 0
        address = address.Trim().ToUpperInvariant()
        Do While i < address.Length AndAlso Char.IsLetter(address(i))
            column = column * 26 + AscW(address(i)) - 64
            i += 1
        Loop
        Return (Integer.Parse(address.Substring(i)), column)
    End Function
End Class

Public Class Range
    Friend ReadOnly Sheet As Worksheet
    Friend ReadOnly Row1, Column1, Row2, Column2 As Integer
    Private ReadOnly countOf As String

    Friend Sub New(sheet As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer, Optional countOf As String = "Cells")
        Me.Sheet = sheet
        Me.Row1 = row1 : Me.Column1 = column1 : Me.Row2 = row2 : Me.Column2 = column2
        Me.countOf = countOf
    End Sub

    Public ReadOnly Property Row As Integer
        Get
            Return Row1
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return Column1
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Sheet, Row1, Column1, Row2, Column2, "Rows")
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Sheet, Row1, Column1, Row2, Column2, "Columns")
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Select Case countOf
                Case "Rows" : Return Row2 - Row1 + 1
                Case "Columns" : Return Column2 - Column1 + 1
                Case Else : Return (Row2 - Row1 + 1) * (Column2 - Column1 + 1)
            End Select
        End Get
    End Property

    ''' <summary>The cell at a row and column counted from this range's first cell; below 1 is no cell.</summary>
    Default Public ReadOnly Property Item(row As Integer, column As Integer) As Range
        Get
            If row < 1 Or column < 1 Then Return Nothing
            Return New Range(Sheet, Row1 + row - 1, Column1 + column - 1, Row1 + row - 1, Column1 + column - 1)
        End Get
    End Property

    ''' <summary>The first cell's value: text, or a Double for text that reads as a number.</summary>
    Public Property Value As Object
        Get
            Dim cellValue As Object = Nothing
            Sheet.Values.TryGetValue((Row1, Column1), cellValue)
            Return cellValue
        End Get
        Set(newValue As Object)
            Sheet.Values((Row1, Column1)) = newValue
        End Set
    End Property

    ''' <summary>The first cell's value as shown.</summary>
    Public ReadOnly Property Text As String
        Get
            Return Convert.ToString(Value)
        End Get
    End Property

    Public ReadOnly Property Interior As Interior
        Get
            Return New Interior(Me)
        End Get
    End Property

    Public ReadOnly Property Application As Application
        Get
            Return Sheet.Application
        End Get
    End Property
End Class

Public Class Interior
    Private ReadOnly cells As Range

    Friend Sub New(cells As Range)
        Me.cells = cells
    End Sub

    ''' <summary>The fill as an index into Excel's palette: 4 is green, 0 none. Setting fills every cell.</summary>
    Public Property ColorIndex As Integer
        Get
            Dim index As Integer = 0
            cells.Sheet.Colors.TryGetValue((cells.Row1, cells.Column1), index)
            Return index
        End Get
        Set(index As Integer)
            For r As Integer = cells.Row1 To cells.Row2
                For c As Integer = cells.Column1 To cells.Column2
                    cells.Sheet.SetColor(r, c, index)
                Next
            Next
        End Set
    End Property
End Class
