' Stands in for Microsoft Excel, the host program that CreateObject("Excel.Application") starts
' through COM. Workbooks are kept in memory and SaveAs / Save write Excel 97-2003 (.xls, BIFF8)
' files through NPOI.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Xl = Microsoft.Office.Interop.Excel

Namespace Global.ExcelHost

    ''' <summary>The application object that CreateObject("Excel.Application") makes.</summary>
    <ComVisible(True), ProgId("Excel.Application")>
    Public Class ExcelApplication
        Implements Xl.Application

        Private ReadOnly _books As New ExcelWorkbooks()

        ''' <summary>
        ''' Neither flag is read in this stub, and SaveAs overwrites an existing file without
        ''' asking, unlike Excel, which asks first while these are True.
        ''' </summary>
        Public Property AlertBeforeOverwriting As Boolean = True Implements Xl.Application.AlertBeforeOverwriting
        Public Property DisplayAlerts As Boolean = True Implements Xl.Application.DisplayAlerts

        Public ReadOnly Property Workbooks As Xl.Workbooks Implements Xl.Application.Workbooks
            Get
                Return _books
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Xl.Workbook Implements Xl.Application.ActiveWorkbook
            Get
                Return _books.Active
            End Get
        End Property

        ' Open workbooks are dropped unsaved.
        Public Sub Quit() Implements Xl.Application.Quit
            _books.Close()
        End Sub
    End Class

    ''' <summary>The open workbooks; the last one added is the active one.</summary>
    Public Class ExcelWorkbooks
        Implements Xl.Workbooks

        Private ReadOnly _list As New List(Of ExcelWorkbook)

        Friend ReadOnly Property Active As ExcelWorkbook
            Get
                Return If(_list.Count = 0, Nothing, _list(_list.Count - 1))
            End Get
        End Property

        ' A new workbook with one empty sheet.
        Public Function Add() As Xl.Workbook Implements Xl.Workbooks.Add
            Dim wb As New ExcelWorkbook(Me)
            _list.Add(wb)
            Return wb
        End Function

        Public Function Add(Template As Object) As Xl.Workbook Implements Xl.Workbooks.Add
            ' Template is ignored here, unlike Excel, which bases the new workbook on the given
            ' file or template.
            Return Add()
        End Function

        Public Sub Close() Implements Xl.Workbooks.Close
            _list.Clear()
        End Sub

        Friend Sub Remove(wb As ExcelWorkbook)
            _list.Remove(wb)
        End Sub

        Default Public ReadOnly Property _Default(Index As Object) As Xl.Workbook Implements Xl.Workbooks._Default
            Get
                ' Only a 1-based number works here; Excel also accepts a workbook's name, which
                ' CInt cannot convert.
                Return _list(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>A workbook of one worksheet, written to disk as .xls.</summary>
    Public Class ExcelWorkbook
        Implements Xl.Workbook

        Private ReadOnly _owner As ExcelWorkbooks
        Private ReadOnly _sheet As New ExcelWorksheet()
        Private _path As String

        Friend Sub New(owner As ExcelWorkbooks)
            _owner = owner
        End Sub

        Public ReadOnly Property ActiveSheet As Object Implements Xl._Workbook.ActiveSheet
            Get
                Return _sheet
            End Get
        End Property

        ' Closes without saving, as the export passes no SaveChanges.
        Public Sub Close(SaveChanges As Object, Filename As Object, RouteWorkbook As Object) Implements Xl._Workbook.Close
            ' Even SaveChanges True saves nothing here, unlike Excel, which then saves the
            ' workbook.
            _owner.Remove(Me)
        End Sub

        Public Sub Save() Implements Xl._Workbook.Save
            If _path Is Nothing Then Throw New COMException("The workbook has no file yet; use SaveAs first.")
            _sheet.WriteXls(_path)
        End Sub

        Public Sub SaveAs(Filename As Object, FileFormat As Object) Implements Xl.Workbook.SaveAs
            ' FileFormat is ignored, so the file is always .xls whatever the format or extension,
            ' unlike Excel.
            _path = Path.GetFullPath(CStr(Filename))
            Save()
        End Sub

        Public Sub SaveAs(Filename As Object, FileFormat As Object, Password As Object,
                          WriteResPassword As Object, ReadOnlyRecommended As Object,
                          CreateBackup As Object, AccessMode As Xl.XlSaveAsAccessMode,
                          ConflictResolution As Object, AddToMru As Object,
                          TextCodepage As Object, TextVisualLayout As Object,
                          Local As Object) Implements Xl._Workbook.SaveAs
            SaveAs(Filename, FileFormat)
        End Sub
    End Class

    ''' <summary>A worksheet; cells are kept by row and column (1-based).</summary>
    Public Class ExcelWorksheet
        Implements Xl.Worksheet

        Friend ReadOnly CellMap As New Dictionary(Of Point, ExcelCell)
        Private ReadOnly _autoFit As New SortedSet(Of Integer)

        Public ReadOnly Property Cells As Xl.Range Implements Xl.Worksheet.Cells
            Get
                Return New ExcelRange(Me)
            End Get
        End Property

        Public ReadOnly Property Columns As Xl.Range Implements Xl.Worksheet.Columns
            Get
                Return New ExcelRange(Me)
            End Get
        End Property

        Friend Function Cell(row As Integer, col As Integer) As ExcelCell
            Dim key As New Point(col, row)
            If Not CellMap.ContainsKey(key) Then CellMap(key) = New ExcelCell()
            Return CellMap(key)
        End Function

        ' Marks the used columns for autosizing when the file is written.
        Friend Sub AutoFit()
            For Each key In CellMap.Keys
                _autoFit.Add(key.X)
            Next
        End Sub

        Friend Sub WriteXls(target As String)
            Dim book As New HSSFWorkbook()
            Dim sheet As ISheet = book.CreateSheet("Sheet1")
            For Each pair In CellMap
                Dim r As IRow = If(sheet.GetRow(pair.Key.Y - 1), sheet.CreateRow(pair.Key.Y - 1))
                Dim cell As ICell = r.CreateCell(pair.Key.X - 1)
                ' Every value is stored as a text cell, so numbers and dates become text and
                ' NumberFormat does not act on them, unlike Excel.
                cell.SetCellValue(If(pair.Value.Value, "").ToString())
                cell.CellStyle = StyleFor(book, pair.Value)
            Next
            For Each col In _autoFit
                sheet.AutoSizeColumn(col - 1)
            Next
            Using stream As New FileStream(target, FileMode.Create)
                book.Write(stream)
            End Using
        End Sub

        ' The cell's formats as an .xls style.
        Private Shared Function StyleFor(book As HSSFWorkbook, c As ExcelCell) As ICellStyle
            Dim st As ICellStyle = book.CreateCellStyle()
            If c.NumberFormat IsNot Nothing Then st.DataFormat = book.CreateDataFormat().GetFormat(c.NumberFormat)
            If c.Font.Bold Then
                Dim f As IFont = book.CreateFont()
                f.Boldweight = FontBoldWeight.Bold
                st.SetFont(f)
            End If
            ' Excel numbers its alignments 1 general, 2 left, 3 center, 4 right; NPOI from 0.
            st.Alignment = CType(c.HorizontalAlignment - 1, NPOI.SS.UserModel.HorizontalAlignment)
            Return st
        End Function
    End Class

    ''' <summary>The cells or columns of a worksheet. Its default property reads and writes cells.</summary>
    Public Class ExcelRange
        Implements Xl.Range

        Private ReadOnly _sheet As ExcelWorksheet

        Friend Sub New(sheet As ExcelWorksheet)
            _sheet = sheet
        End Sub

        Public Function AutoFit() As Object Implements Xl.Range.AutoFit
            _sheet.AutoFit()
            Return True
        End Function

        ' Cells(row, col) gives the cell; setting it stores the value.
        Default Public Property _Default(RowIndex As Object, ColumnIndex As Object) As Object Implements Xl.Range._Default
            Get
                Return _sheet.Cell(CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(value As Object)
                _sheet.Cell(CInt(RowIndex), CInt(ColumnIndex)).Value = value
            End Set
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _sheet.CellMap.Values.GetEnumerator()
        End Function
    End Class

    ''' <summary>One cell: its value and its formats.</summary>
    Public Class ExcelCell
        Friend Value As Object
        Public ReadOnly Property Font As New ExcelFont
        Public Property NumberFormat As String
        Public Property HorizontalAlignment As Integer = 1
    End Class

    Public Class ExcelFont
        Public Property Bold As Boolean
    End Class

End Namespace
