' Stand-in for Excel, a host program that is not here: CreateObject finds it by its ProgId. It holds
' the cells of each sheet as Excel would, and when it is made visible it writes every sheet to
' standard output, row by row and tab-separated. Only the members the program calls are here.
<Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Public ReadOnly Property Workbooks As New ExcelWorkbooks

    Public WriteOnly Property Visible As Boolean
        Set(ByVal value As Boolean)
            If Not value Then Exit Property
            For Each book As ExcelWorkbook In Workbooks.Items
                For Each sheet As ExcelWorksheet In book.Sheets
                    sheet.Print()
                Next
            Next
        End Set
    End Property
End Class

Public Class ExcelWorkbooks
    Friend ReadOnly Items As New List(Of ExcelWorkbook)

    Public Function Add() As ExcelWorkbook
        Items.Add(New ExcelWorkbook)
        Return Items(Items.Count - 1)
    End Function
End Class

Public Class ExcelWorkbook
    Friend ReadOnly Sheets As New List(Of ExcelWorksheet) From {New ExcelWorksheet}

    Public ReadOnly Property Worksheets(ByVal index As Integer) As ExcelWorksheet
        Get
            Return Sheets(index - 1)
        End Get
    End Property
End Class

Public Class ExcelWorksheet
    Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)

    ''' <summary>Cells(row, column) is one cell; Cells with no arguments is the whole sheet.</summary>
    Public Property Cells(Optional ByVal row As Integer = 0, Optional ByVal column As Integer = 0) As Object
        Get
            Return New ExcelRange(Me, row, column, If(row = 0, Integer.MaxValue, 1), If(column = 0, Integer.MaxValue, 1))
        End Get
        Set(ByVal value As Object)
            CType(Cells(row, column), ExcelRange).Value = value
        End Set
    End Property

    Public ReadOnly Property Range(ByVal cell As String) As ExcelRange
        Get
            Dim match As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(cell.ToUpper, "^([A-Z])(\d+)$")
            Return New ExcelRange(Me, CInt(match.Groups(2).Value), Asc(match.Groups(1).Value) - Asc("A") + 1, 1, 1)
        End Get
    End Property

    Friend Sub Print()
        Dim lint_rows, lint_columns As Integer
        For Each key As Tuple(Of Integer, Integer) In Values.Keys
            lint_rows = Math.Max(lint_rows, key.Item1)
            lint_columns = Math.Max(lint_columns, key.Item2)
        Next
        For r As Integer = 1 To lint_rows
            Dim cells(lint_columns - 1) As String
            For c As Integer = 1 To lint_columns
                Dim value As Object = Nothing
                Values.TryGetValue(Tuple.Create(r, c), value)
                cells(c - 1) = Convert.ToString(value)
            Next
            Console.WriteLine(String.Join(vbTab, cells))
        Next
    End Sub
End Class

Public Class ExcelRange
    Private ReadOnly mobj_sheet As ExcelWorksheet
    Private ReadOnly mint_row, mint_column, mint_rows, mint_columns As Integer

    Friend Sub New(ByVal sheet As ExcelWorksheet, ByVal row As Integer, ByVal column As Integer, ByVal rows As Integer, ByVal columns As Integer)
        mobj_sheet = sheet
        mint_row = Math.Max(row, 1)
        mint_column = Math.Max(column, 1)
        mint_rows = rows
        mint_columns = columns
    End Sub

    Public Function Resize(ByVal rows As Integer, ByVal columns As Integer) As ExcelRange
        Return New ExcelRange(mobj_sheet, mint_row, mint_column, rows, columns)
    End Function

    Public ReadOnly Property EntireColumn As ExcelRange
        Get
            Return New ExcelRange(mobj_sheet, 1, mint_column, Integer.MaxValue, mint_columns)
        End Get
    End Property

    ''' <summary>Widths are for the screen, and this stand-in draws none.</summary>
    Public Sub AutoFit()
    End Sub

    ''' <summary>
    ''' A two-dimensional array fills the range cell by cell; any other value goes to the first cell.
    ''' A leading apostrophe marks a value as text and is not kept.
    ''' </summary>
    Public WriteOnly Property Value As Object
        Set(ByVal value As Object)
            Dim values As Array = TryCast(value, Array)
            If values Is Nothing OrElse values.Rank <> 2 Then values = New Object(0, 0) {{value}}
            For r As Integer = 0 To Math.Min(mint_rows, values.GetLength(0)) - 1
                For c As Integer = 0 To Math.Min(mint_columns, values.GetLength(1)) - 1
                    Dim cell As Object = values.GetValue(r, c)
                    If TypeOf cell Is String AndAlso CStr(cell).StartsWith("'") Then cell = CStr(cell).Substring(1)
                    mobj_sheet.Values(Tuple.Create(mint_row + r, mint_column + c)) = cell
                Next
            Next
        End Set
    End Property
End Class
