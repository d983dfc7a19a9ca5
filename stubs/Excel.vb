' Stand-in for Excel automation (Microsoft.Office.Interop.Excel; the host program is not here): a
' workbook keeps the cell values the code writes, and when the code shows Excel (Visible = True)
' each workbook is written as a CSV file "BookN.csv" into the folder named by the environment
' variable OFFICE_STANDIN_DIR, else the temporary folder. Formatting calls are accepted and ignored.
Imports System.IO
Imports System.Text

''' <summary>The cells of one sheet (row and column numbers as given) and their CSV file.</summary>
Friend Class StandInSheet
    Private ReadOnly Cells As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))

    Friend Sub SetValue(row As Integer, col As Integer, value As Object)
        SyncLock Cells
            If Not Cells.ContainsKey(row) Then Cells(row) = New SortedDictionary(Of Integer, String)
            Cells(row)(col) = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
        End SyncLock
    End Sub

    Friend Function GetValue(row As Integer, col As Integer) As String
        SyncLock Cells
            If Cells.ContainsKey(row) AndAlso Cells(row).ContainsKey(col) Then Return Cells(row)(col)
        End SyncLock
        Return Nothing
    End Function

    ''' <summary>Writes rows firstRow.. and columns firstCol.. up to the last cell used.</summary>
    Friend Sub WriteCsv(path As String, firstRow As Integer, firstCol As Integer)
        Dim sb As New StringBuilder
        SyncLock Cells
            Dim lastRow = If(Cells.Count = 0, firstRow - 1, Cells.Keys.Max())
            Dim lastCol = If(Cells.Count = 0, firstCol - 1, Cells.Values.Where(Function(r) r.Count > 0).Select(Function(r) r.Keys.Max()).DefaultIfEmpty(firstCol - 1).Max())
            For r = firstRow To lastRow
                Dim fields As New List(Of String)
                For c = firstCol To lastCol
                    Dim v As String = Nothing
                    If Cells.ContainsKey(r) AndAlso Cells(r).ContainsKey(c) Then v = Cells(r)(c)
                    fields.Add(Quote(If(v, "")))
                Next
                sb.Append(String.Join(",", fields)).Append(vbCrLf)
            Next
        End SyncLock
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.WriteAllText(path, sb.ToString(), New UTF8Encoding(True))
        Console.WriteLine("Spreadsheet written to " & path)
    End Sub

    Private Shared Function Quote(v As String) As String
        If v.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return v
        Return """" & v.Replace("""", """""") & """"
    End Function

    Friend Shared Function OutputFolder() As String
        Dim dir = Environment.GetEnvironmentVariable("OFFICE_STANDIN_DIR")
        If String.IsNullOrEmpty(dir) Then dir = IO.Path.GetTempPath()
        Return dir
    End Function
End Class

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    Public Class Application
        Private Shared BookCounter As Integer
        Private _Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Friend Function NextBookName() As String
            Return "Book" & Threading.Interlocked.Increment(BookCounter)
        End Function

        ''' <summary>The cells of the active sheet of the last workbook added.</summary>
        Public ReadOnly Property Cells As Range
            Get
                If Workbooks.Count = 0 Then Throw New InvalidOperationException("No workbook is open.")
                Return Workbooks.Last.ActiveSheet.Cells
            End Get
        End Property

        ''' <summary>Showing Excel writes every workbook to its CSV file so the result can be read.</summary>
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                If value Then
                    For Each b In Workbooks.Books
                        b.WriteFile()
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly App As Application
        Friend ReadOnly Books As New List(Of Workbook)
        Friend Sub New(app As Application)
            Me.App = app
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Books.Count
            End Get
        End Property
        Friend ReadOnly Property Last As Workbook
            Get
                Return Books(Books.Count - 1)
            End Get
        End Property
        Public Function Add() As Workbook
            Dim b As New Workbook(App.NextBookName())
            Books.Add(b)
            Return b
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Name As String
        Public ReadOnly Property ActiveSheet As Worksheet
        Friend Sub New(name As String)
            Me.Name = name
            ActiveSheet = New Worksheet("Sheet1")
        End Sub
        Friend Sub WriteFile()
            ActiveSheet.Store.WriteCsv(IO.Path.Combine(StandInSheet.OutputFolder(), Name & ".csv"), 1, 1)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Store As New StandInSheet
        Public Property Name As String
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property
        ''' <summary>A range given by its corner cells in A1 notation.</summary>
        Public Function Range(cell1 As Object, Optional cell2 As Object = Nothing) As Range
            Dim rc = ParseA1(CStr(cell1))
            Return New Range(Me, rc.Item1, rc.Item2)
        End Function
        Private Shared Function ParseA1(a1 As String) As Tuple(Of Integer, Integer)
            Dim col = 0, i = 0
            a1 = a1.Replace("$", "").ToUpperInvariant()
            While i < a1.Length AndAlso Char.IsLetter(a1(i))
                col = col * 26 + (AscW(a1(i)) - AscW("A"c) + 1)
                i += 1
            End While
            Return Tuple.Create(CInt(a1.Substring(i)), col)
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
        Public Property Size As Object
    End Class

    ''' <summary>Cells from a top-left corner; Item(row, column) counts from that corner, 1-based.</summary>
    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Row As Integer
        Private ReadOnly Col As Integer
        Public ReadOnly Property Font As New Font
        Public Property HorizontalAlignment As Object
        Friend Sub New(sheet As Worksheet, row As Integer, col As Integer)
            Me.Sheet = sheet
            Me.Row = row
            Me.Col = col
        End Sub
        Default Public Property Item(rowIndex As Object, Optional columnIndex As Object = Nothing) As Object
            Get
                Return Sheet.Store.GetValue(Row + CInt(rowIndex) - 1, Col + CInt(If(columnIndex, 1)) - 1)
            End Get
            Set(value As Object)
                Sheet.Store.SetValue(Row + CInt(rowIndex) - 1, Col + CInt(If(columnIndex, 1)) - 1, value)
            End Set
        End Property
        ''' <summary>Column widths are not kept.</summary>
        Public Function AutoFit() As Object
            Return True
        End Function
    End Class
End Namespace
