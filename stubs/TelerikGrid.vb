' Stand-in for the Telerik grid (outside code no registry serves): RadGridView shows the rows of
' the list given as DataSource in a DataGridView, one cell per column bound by property name,
' raises CellFormatting for every cell it shows and HyperlinkOpening when a link cell is clicked.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls.UI
    Public Enum GridViewAutoSizeColumnsMode
        None
        Fill
    End Enum
    Public Enum GridViewSelectionMode
        CellSelect
        FullRowSelect
    End Enum
    Public Enum GridViewClipboardCopyMode
        Disable
        Enabled
        EnableWithoutHeaderText
    End Enum

    Public Class TableViewDefinition
    End Class

    Public Class GridViewTemplate
        Implements ISupportInitialize
        Public Property ViewDefinition As TableViewDefinition
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GridTableElement
        Public Property AlternatingRowColor As Color = Color.WhiteSmoke
    End Class

    Public Class GridViewDataColumn
        Public Property HeaderText As String
        Public Property FieldName As String
        Public Property WrapText As Boolean
        Public Property Index As Integer = -1
        Public Sub New(headerText As String, fieldName As String)
            Me.HeaderText = headerText
            Me.FieldName = fieldName
        End Sub
    End Class
    Public Class GridViewTextBoxColumn
        Inherits GridViewDataColumn
        Public Sub New(headerText As String, fieldName As String)
            MyBase.New(headerText, fieldName)
        End Sub
    End Class
    Public Class GridViewHyperlinkColumn
        Inherits GridViewDataColumn
        Public Sub New(headerText As String, fieldName As String)
            MyBase.New(headerText, fieldName)
        End Sub
    End Class

    Public Class GridViewColumnCollection
        Inherits Collection(Of GridViewDataColumn)
        Protected Overrides Sub InsertItem(index As Integer, item As GridViewDataColumn)
            MyBase.InsertItem(index, item)
            For i = 0 To Count - 1
                Me(i).Index = i
            Next
        End Sub
    End Class

    Public Class GridViewRowInfo
        Public ReadOnly Property DataBoundItem As Object
        Public ReadOnly Property Index As Integer
        Public Sub New(item As Object, index As Integer)
            DataBoundItem = item
            Me.Index = index
        End Sub
    End Class

    Public Class GridCellElement
        Public Property Text As String
        Public Property IsElementVisible As Boolean = True
    End Class

    Public Class CellFormattingEventArgs
        Inherits EventArgs
        Public ReadOnly Property CellElement As New GridCellElement
        Public Property Row As GridViewRowInfo
        Public Property Column As GridViewDataColumn
        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return Column.Index
            End Get
        End Property
    End Class

    Public Class HyperlinkOpeningEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Row As GridViewRowInfo
        Public ReadOnly Property Column As GridViewDataColumn
        Public Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class RadGridView
        Inherits UserControl
        Implements ISupportInitialize
        Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .BackgroundColor = SystemColors.Window}
        Private _DataSource As Object
        Public Event CellFormatting(sender As Object, e As CellFormattingEventArgs)
        Public Event HyperlinkOpening(sender As Object, e As HyperlinkOpeningEventArgs)
        Public ReadOnly Property MasterTemplate As New GridViewTemplate
        Public ReadOnly Property TableElement As New GridTableElement
        Public ReadOnly Property Columns As New GridViewColumnCollection
        Public ReadOnly Property Rows As New List(Of GridViewRowInfo)
        Public Property AllowColumnReorder As Boolean
        Public Property EnableHotTracking As Boolean
        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
        Public Property SelectionMode As GridViewSelectionMode
        Public Property AllowDeleteRow As Boolean
        Public Property AllowDragToGroup As Boolean
        Public Property AllowEditRow As Boolean
        Public Property AllowRowHeaderContextMenu As Boolean
        Public Property EnableAnalytics As Boolean
        Public Property EnableCustomDrawing As Boolean
        Public Property EnableGrouping As Boolean
        Public Property [ReadOnly] As Boolean = True
        Public Property ShowCellErrors As Boolean
        Public Property ShowFilteringRow As Boolean
        Public Property ShowGroupPanel As Boolean
        Public Property ShowNoDataText As Boolean
        Public Property ShowRowErrors As Boolean
        Public Property ShowRowHeaderColumn As Boolean
        Public Property EnableFiltering As Boolean
        Public Property EnableCustomFiltering As Boolean
        Public Property MultiSelect As Boolean
        Public Property ClipboardCopyMode As GridViewClipboardCopyMode
        Public Property ShowColumnHeaders As Boolean = True
        Public Property EnableAlternatingRowColor As Boolean
        Public Property AllowRowResize As Boolean
        Public Property AutoSizeRows As Boolean
        Public Property VirtualMode As Boolean
        Public Property Focusable As Boolean = True

        Public Sub New()
            Controls.Add(Grid)
            AddHandler Grid.CellContentClick, AddressOf Grid_CellContentClick
        End Sub

        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                Bind()
            End Set
        End Property

        ''' <summary>Builds the shown rows from the bound list, each cell's text passed through CellFormatting.</summary>
        Private Sub Bind()
            Grid.Columns.Clear()
            Rows.Clear()
            For Each c In Columns
                Dim gc As DataGridViewColumn = If(TypeOf c Is GridViewHyperlinkColumn, New DataGridViewLinkColumn, New DataGridViewTextBoxColumn)
                gc.HeaderText = c.HeaderText
                If c.WrapText Then gc.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Grid.Columns.Add(gc)
            Next
            Grid.ColumnHeadersVisible = ShowColumnHeaders
            If EnableAlternatingRowColor Then Grid.AlternatingRowsDefaultCellStyle.BackColor = TableElement.AlternatingRowColor
            Dim items = TryCast(_DataSource, IEnumerable)
            If items Is Nothing OrElse Columns.Count = 0 Then Exit Sub
            For Each item In items
                Dim row As New GridViewRowInfo(item, Rows.Count)
                Rows.Add(row)
                Dim texts As New List(Of Object)
                For Each c In Columns
                    Dim p = TypeDescriptor.GetProperties(item).Find(c.FieldName, True)
                    Dim v = If(p Is Nothing, Nothing, p.GetValue(item))
                    Dim e As New CellFormattingEventArgs With {.Row = row, .Column = c}
                    e.CellElement.Text = If(v Is Nothing, "", v.ToString())
                    RaiseEvent CellFormatting(Me, e)
                    texts.Add(e.CellElement.Text)
                Next
                Grid.Rows.Add(texts.ToArray())
            Next
        End Sub

        Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= Rows.Count OrElse e.ColumnIndex < 0 Then Exit Sub
            If TypeOf Columns(e.ColumnIndex) IsNot GridViewHyperlinkColumn Then Exit Sub
            RaiseEvent HyperlinkOpening(Me, New HyperlinkOpeningEventArgs(Rows(e.RowIndex), Columns(e.ColumnIndex)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
