' Stand-in for OpenOffice automation (CreateObject("com.sun.star.ServiceManager"); the host program is
' not here). Under Mono, Visual Basic's CreateObject makes the class whose ProgId fits, from the
' assemblies beside the program: ServiceManager below. A new Calc document keeps the cell values the
' code writes (setFormula) and, one second after the last change (or when the program ends), is
' written as a CSV file "Untitled N.csv" into the folder named by OFFICE_STANDIN_DIR, else the
' temporary folder. The code reaches these classes by late binding.
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace com.sun.star
    <ProgId("com.sun.star.ServiceManager")>
    Public Class ServiceManager
        Public Function createInstance(serviceName As String) As Object
            If serviceName = "com.sun.star.frame.Desktop" Then Return New Desktop()
            Throw New COMException("Service " & serviceName & " is not available.")
        End Function
    End Class

    Public Class Desktop
        Private Shared DocCounter As Integer
        Public Function loadComponentFromURL(url As String, targetFrameName As String, searchFlags As Integer, arguments As Object()) As Object
            If url = "private:factory/scalc" Then Return New SpreadsheetDocument("Untitled " & Interlocked.Increment(DocCounter))
            Throw New COMException("Only new Calc documents (private:factory/scalc) can be opened.")
        End Function
    End Class

    Public Class SpreadsheetDocument
        Friend ReadOnly Title As String
        Private ReadOnly Sheets As New Spreadsheets(Me)
        Private ReadOnly SaveTimer As Timer
        Private Dirty As Boolean

        Friend Sub New(title As String)
            Me.Title = title
            SaveTimer = New Timer(Sub(state) Save(), Nothing, Timeout.Infinite, Timeout.Infinite)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e) Save()
        End Sub

        Public Function getSheets() As Spreadsheets
            Return Sheets
        End Function

        Friend Sub Changed()
            Dirty = True
            SaveTimer.Change(1000, Timeout.Infinite)
        End Sub

        Private Sub Save()
            SyncLock Me
                If Not Dirty Then Exit Sub
                Dirty = False
                Sheets.Items(0).Store.WriteCsv(IO.Path.Combine(StandInSheet.OutputFolder(), Title & ".csv"), 0, 0)
            End SyncLock
        End Sub
    End Class

    Public Class Spreadsheets
        Friend ReadOnly Items As New List(Of Spreadsheet)
        Friend Sub New(doc As SpreadsheetDocument)
            Items.Add(New Spreadsheet(doc, "Sheet1"))
        End Sub
        Public Function getByIndex(index As Integer) As Spreadsheet
            Return Items(index)
        End Function
    End Class

    Public Class Spreadsheet
        Friend ReadOnly Store As New StandInSheet
        Friend ReadOnly Doc As SpreadsheetDocument
        Public Property Name As String
        Friend Sub New(doc As SpreadsheetDocument, name As String)
            Me.Doc = doc
            Me.Name = name
        End Sub
        ''' <summary>Column and row count from 0.</summary>
        Public Function getCellByPosition(column As Integer, row As Integer) As Cell
            Return New Cell(Me, column, row)
        End Function
    End Class

    Public Class Cell
        Private ReadOnly Sheet As Spreadsheet
        Private ReadOnly Column As Integer
        Private ReadOnly Row As Integer
        Friend Sub New(sheet As Spreadsheet, column As Integer, row As Integer)
            Me.Sheet = sheet
            Me.Column = column
            Me.Row = row
        End Sub
        Public Sub setFormula(formula As Object)
            Sheet.Store.SetValue(Row, Column, formula)
            Sheet.Doc.Changed()
        End Sub
    End Class
End Namespace
