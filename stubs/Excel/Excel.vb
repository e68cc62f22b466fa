''' <summary>
''' Stand-in for Excel's interop assembly (Microsoft.Office.Interop.Excel), which is not to be had
''' here: only the types and members that the program's Excel output uses. It keeps each sheet's
''' cell values and writes them on SaveAs as tab-separated text, struck-through characters between
''' "~~" and "~~". Other formatting (fonts, colours, borders, sizes, alignment) is taken and
''' dropped, and Visible shows nothing.
''' </summary>
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class Application
    Public Property Visible As Boolean
    Public Property SheetsInNewWorkbook As Integer = 1
    Public ReadOnly Property Workbooks As Workbooks
    ' Cells, Range, Columns and Rows act on this sheet: the first sheet of the last added book.
    Friend ActiveSheet As Worksheet

    Public Sub New()
        Workbooks = New Workbooks(Me)
    End Sub

    ''' <summary>Gets the cell as a Range; assigning sets the cell's value.</summary>
    Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
        Get
            Return New Range(ActiveSheet, row, column, row, column)
        End Get
        Set(ByVal value As Object)
            ActiveSheet.Values((row, column)) = value
            ' As in Excel, a new value drops the formatting of its characters.
            ActiveSheet.Struck.Remove((row, column))
        End Set
    End Property

    ''' <summary>The rectangle that holds both ranges.</summary>
    Public Function Range(ByVal cell1 As Range, ByVal cell2 As Range) As Range
        Return New Range(ActiveSheet, Math.Min(cell1.Row1, cell2.Row1), Math.Min(cell1.Column1, cell2.Column1),
                         Math.Max(cell1.Row2, cell2.Row2), Math.Max(cell1.Column2, cell2.Column2))
    End Function

    Public Function Columns(ByVal index As Integer) As Range
        Return New Range(ActiveSheet, 1, index, Integer.MaxValue, index)
    End Function

    Public Function Rows(ByVal index As Integer) As Range
        Return New Range(ActiveSheet, index, 1, index, Integer.MaxValue)
    End Function
End Class

Public Class Workbooks
    Private ReadOnly app As Application

    Friend Sub New(ByVal app As Application)
        Me.app = app
    End Sub

    Public Function Add() As Workbook
        Dim book As New Workbook(app.SheetsInNewWorkbook)
        app.ActiveSheet = book.Sheets(1)
        Return book
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Sheets As New Sheets

    Friend Sub New(ByVal count As Integer)
        For i As Integer = 1 To count
            Sheets.List.Add(New Worksheet With {.Name = "Sheet" & i})
        Next
    End Sub

    ''' <summary>Writes every sheet as a line "[name]" and then its rows, cells split by tabs.</summary>
    Public Sub SaveAs(ByVal fileName As String, Optional ByVal arg2 As Object = Nothing, Optional ByVal arg3 As Object = Nothing,
                      Optional ByVal arg4 As Object = Nothing, Optional ByVal arg5 As Object = Nothing,
                      Optional ByVal arg6 As Object = Nothing, Optional ByVal accessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
        Using writer As New IO.StreamWriter(fileName, False, New Text.UTF8Encoding(False))
            For Each sheet As Worksheet In Sheets.List
                sheet.WriteTo(writer)
            Next
        End Using
    End Sub
End Class

Public Class Sheets
    Friend ReadOnly List As New List(Of Worksheet)

    ''' <summary>1-based, as in Excel.</summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
        Get
            Return List(index - 1)
        End Get
    End Property
End Class

Public Class Worksheet
    Public Property Name As String
    Friend ReadOnly Values As New Dictionary(Of (Integer, Integer), Object)
    ''' <summary>Each cell's struck-through characters: 1-based start and length.</summary>
    Friend ReadOnly Struck As New Dictionary(Of (Integer, Integer), List(Of (Integer, Integer)))

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Me, 1, 1, Integer.MaxValue, Integer.MaxValue)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return Rows
        End Get
    End Property

    ''' <summary>A cell holding a tab, line break or quote is put in quotes, its quotes doubled.</summary>
    Friend Sub WriteTo(ByVal writer As IO.TextWriter)
        writer.WriteLine("[" & Name & "]")
        If Values.Count = 0 Then Return
        Dim lastRow As Integer = Values.Keys.Max(Function(k) k.Item1)
        Dim lastColumn As Integer = Values.Keys.Max(Function(k) k.Item2)
        For row As Integer = 1 To lastRow
            Dim fields(lastColumn - 1) As String
            For column As Integer = 1 To lastColumn
                Dim text As String = New Range(Me, row, column, row, column).Text
                Dim ranges As List(Of (Integer, Integer)) = Nothing
                If Struck.TryGetValue((row, column), ranges) Then
                    For Each r In ranges.OrderByDescending(Function(x) x.Item1)
                        Dim first As Integer = Math.Min(r.Item1 - 1, text.Length)
                        Dim last As Integer = Math.Min(first + r.Item2, text.Length)
                        text = text.Insert(last, "~~").Insert(first, "~~")
                    Next
                End If
                If text.IndexOfAny({ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, """"c}) >= 0 Then
                    text = """" & text.Replace("""", """""") & """"
                End If
                fields(column - 1) = text
            Next
            writer.WriteLine(String.Join(ControlChars.Tab, fields))
        Next
    End Sub
End Class

Public Class Range
    Private ReadOnly sheet As Worksheet
    Friend ReadOnly Row1, Column1, Row2, Column2 As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal column1 As Integer, ByVal row2 As Integer, ByVal column2 As Integer)
        Me.sheet = sheet
        Me.Row1 = row1
        Me.Column1 = column1
        Me.Row2 = row2
        Me.Column2 = column2
    End Sub

    Public ReadOnly Property Font As New Font
    Public ReadOnly Property Interior As New Interior
    Public Property MergeCells As Boolean
    Public Property HorizontalAlignment As Integer
    Public Property VerticalAlignment As Integer
    Public Property ColumnWidth As Double
    Public Property RowHeight As Double

    Public ReadOnly Property Borders(ByVal index As XlBordersIndex) As Border
        Get
            Return New Border
        End Get
    End Property

    ''' <summary>The value of the first cell as text ("" when empty).</summary>
    Public ReadOnly Property Text As String
        Get
            Dim value As Object = Nothing
            sheet.Values.TryGetValue((Row1, Column1), value)
            Return If(value Is Nothing, "", value.ToString())
        End Get
    End Property

    Public Function Characters(ByVal start As Integer, ByVal length As Integer) As Characters
        Return New Characters(sheet, Row1, Column1, start, length)
    End Function

    Public Sub AutoFit()
    End Sub
End Class

Public Class Characters
    Public ReadOnly Property Font As New Font

    Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal start As Integer, ByVal length As Integer)
        Font.StruckThrough = Sub()
                                 If Not sheet.Struck.ContainsKey((row, column)) Then sheet.Struck((row, column)) = New List(Of (Integer, Integer))
                                 sheet.Struck((row, column)).Add((start, length))
                             End Sub
    End Sub
End Class

Public Class Font
    Public Property Name As String
    Public Property Size As Double
    Public Property Color As Integer
    ' Set on the font of some characters: records them as struck through.
    Friend StruckThrough As Action
    Private strike As Boolean

    Public Property Strikethrough As Boolean
        Get
            Return strike
        End Get
        Set(ByVal value As Boolean)
            strike = value
            If value AndAlso StruckThrough IsNot Nothing Then StruckThrough()
        End Set
    End Property
End Class

Public Class Interior
    Public Property Color As Integer
End Class

Public Class Border
    Public Property Weight As XlBorderWeight
    Public Property LineStyle As XlLineStyle
End Class

Public Enum Constants
    xlCenter = -4108
    xlLeft = -4131
    xlTop = -4160
End Enum

Public Enum XlBordersIndex
    xlEdgeLeft = 7
    xlEdgeTop = 8
    xlEdgeBottom = 9
    xlEdgeRight = 10
    xlInsideVertical = 11
End Enum

Public Enum XlBorderWeight
    xlThin = 2
    xlMedium = -4138
End Enum

Public Enum XlLineStyle
    xlDot = -4118
    xlLineStyleNone = -4142
End Enum

Public Enum XlSaveAsAccessMode
    xlNoChange = 1
End Enum
