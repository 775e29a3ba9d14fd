' Excel の代わりの簡単なスタブ(stand-in)。本物の Excel ではなく、ClsExcelOut と FormMain が
' 遅延バインディングで呼ぶメンバーだけを持つ。セルはメモリに保持し、SaveAs はシートごとに
' シート名の行と、1行目からの各行をタブ区切りにした UTF-8 のテキストを書く。
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("Excel.Application")>
Public Class Application

    Public ReadOnly Property Workbooks As New Workbooks()

    ''' <summary>
    ''' Quit does nothing in this stub, whereas Excel's Quit ends the application.
    ''' </summary>
    Public Sub Quit()
    End Sub

End Class

Public Class Workbooks

    Public Function Add() As Workbook
        Return New Workbook()
    End Function

End Class

Public Class Workbook

    Private ReadOnly m_sheets As Worksheet() = {New Worksheet("Sheet1"), New Worksheet("Sheet2"), New Worksheet("Sheet3")}

    Public ReadOnly Property Worksheets(ByVal name As String) As Worksheet
        Get
            Return m_sheets.First(Function(sheet) sheet.m_strName = name)
        End Get
    End Property

    ''' <summary>
    ''' Excel writes a workbook file in the format given by the name. This stub writes plain text
    ''' even when the name ends in .xls.
    ''' </summary>
    Public Sub SaveAs(ByVal path As String)
        Using writer As New StreamWriter(path, False, New UTF8Encoding(False))
            For Each sheet As Worksheet In m_sheets.Where(Function(s) s.m_values.Count > 0)
                writer.WriteLine(sheet.m_strName)
                Dim iRowMax As Integer = sheet.m_values.Keys.Max(Function(cell) cell.Item1)
                Dim iColumnMax As Integer = sheet.m_values.Keys.Max(Function(cell) cell.Item2)
                For iRow As Integer = 1 To iRowMax
                    Dim row As Integer = iRow
                    writer.WriteLine(String.Join(vbTab, Enumerable.Range(1, iColumnMax).Select(Function(column) sheet.GetValue(row, column))))
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Close does nothing here, whereas Excel closes the workbook.
    ''' </summary>
    Public Sub Close()
    End Sub

End Class

Public Class Worksheet

    Friend ReadOnly m_strName As String
    ' 値のあるセルと罫線((行, 列) → 値)
    Friend ReadOnly m_values As New Dictionary(Of (Integer, Integer), Object)
    Friend ReadOnly m_lineStyles As New Dictionary(Of (Integer, Integer), Object)

    Friend Sub New(ByVal name As String)
        m_strName = name
    End Sub

    Friend Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
        Dim value As Object = Nothing
        m_values.TryGetValue((row, column), value)
        Return value
    End Function

    Public Sub Activate()
    End Sub

    Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
        Get
            Return New Range(Me, row, column, row, column)
        End Get
    End Property

    ''' <summary>Range(セル, セル) か Range("A1")</summary>
    Public ReadOnly Property Range(ByVal cell1 As Object, Optional ByVal cell2 As Object = Nothing) As Range
        Get
            If TypeOf cell1 Is String Then
                ' Only a single-cell address such as "A1" is parsed. Excel also accepts areas such
                ' as "A1:C3", which make Integer.Parse throw here.
                Dim address As String = CStr(cell1).ToUpperInvariant()
                Dim letters As String = New String(address.TakeWhile(AddressOf Char.IsLetter).ToArray())
                Dim column As Integer = letters.Aggregate(0, Function(sum, letter) sum * 26 + AscW(letter) - AscW("A"c) + 1)
                Dim row As Integer = Integer.Parse(address.Substring(letters.Length))
                Return New Range(Me, row, column, row, column)
            End If
            Dim first As Range = cell1
            Dim last As Range = If(cell2, cell1)
            Return New Range(Me, first.m_iRow1, first.m_iColumn1, last.m_iRow2, last.m_iColumn2)
        End Get
    End Property

End Class

Public Class Range

    Friend ReadOnly m_sheet As Worksheet
    Friend ReadOnly m_iRow1, m_iColumn1, m_iRow2, m_iColumn2 As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal column1 As Integer, ByVal row2 As Integer, ByVal column2 As Integer)
        m_sheet = sheet
        m_iRow1 = row1
        m_iColumn1 = column1
        m_iRow2 = row2
        m_iColumn2 = column2
    End Sub

    Friend Iterator Function Cells() As IEnumerable(Of (Integer, Integer))
        For row As Integer = m_iRow1 To m_iRow2
            For column As Integer = m_iColumn1 To m_iColumn2
                Yield (row, column)
            Next
        Next
    End Function

    ''' <summary>
    ''' 左上のセルの値。配列を設定すると1行目の左から順にセルへ入り、範囲を超える要素は捨てる。
    ''' 空文字列か Nothing を設定したセルは空になる。
    ''' </summary>
    Public Property Value As Object
        Get
            ' For a multi-cell range, Excel returns a two-dimensional array. This stub returns
            ' only the top-left value.
            Return m_sheet.GetValue(m_iRow1, m_iColumn1)
        End Get
        Set(ByVal newValue As Object)
            Dim values As Array = TryCast(newValue, Array)
            For Each cell In Cells()
                Dim cellValue As Object = newValue
                If values IsNot Nothing Then
                    Dim index As Integer = cell.Item2 - m_iColumn1
                    ' Excel repeats a one-dimensional array on every row of the range and writes
                    ' #N/A past its end. This stub fills only the first row and skips the extra
                    ' cells.
                    If cell.Item1 <> m_iRow1 OrElse index >= values.Length Then Continue For
                    cellValue = values.GetValue(index)
                End If
                If cellValue Is Nothing OrElse "".Equals(cellValue) Then
                    m_sheet.m_values.Remove(cell)
                Else
                    m_sheet.m_values(cell) = cellValue
                End If
            Next
        End Set
    End Property

    Public ReadOnly Property Borders As New Borders(Me)

    Public Sub Activate()
    End Sub

End Class

Public Class Borders

    Private ReadOnly m_range As Range

    Friend Sub New(ByVal range As Range)
        m_range = range
    End Sub

    ''' <summary>範囲の左上のセルの罫線。設定すると範囲のすべてのセルに引く。</summary>
    Public Property LineStyle As Object
        Get
            Dim style As Object = Nothing
            m_range.m_sheet.m_lineStyles.TryGetValue((m_range.m_iRow1, m_range.m_iColumn1), style)
            Return style
        End Get
        Set(ByVal newStyle As Object)
            For Each cell In m_range.Cells()
                m_range.m_sheet.m_lineStyles(cell) = newStyle
            Next
        End Set
    End Property

End Class
