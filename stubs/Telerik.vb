' Stand-in for the Telerik WinForms controls (outside code no registry serves): each class is a
' plain WinForms control or form with only the members the programs call. RadLabel shows its
' HTML-like markup as plain text, RadGridView binds a list and raises CellFormatting and
' HyperlinkOpening, RadPageView switches pages. Themes are not drawn.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Telerik.WinControls
    Public Enum ElementVisibility
        Visible
        Hidden
        Collapsed
    End Enum

    Public Class RadControl
        Public Shared Property EnableDpiScaling As Boolean = True
    End Class

    ''' <summary>Keeps the names of the theme packages loaded; a missing package file is ignored.</summary>
    Public Class ThemeResolutionService
        Private Shared ReadOnly Loaded As New List(Of String)
        Public Shared Function LoadPackageFile(path As String) As Boolean
            If Not IO.File.Exists(path) Then Return False
            Loaded.Add(IO.Path.GetFileNameWithoutExtension(path))
            Return True
        End Function
        Public Shared Sub ApplyThemeToControlTree(control As Control, themeName As String)
        End Sub
    End Class

    ''' <summary>A visual element: only its visibility is kept, applied to the control it stands for.</summary>
    Public Class RadElement
        Friend Target As Control
        Friend Changed As Action
        Public ReadOnly Children As New List(Of RadElement)
        Private _Visibility As ElementVisibility
        Public Property ApplyShapeToControl As Boolean
        Public Property StretchVertically As Boolean
        Public Property Visibility As ElementVisibility
            Get
                Return _Visibility
            End Get
            Set(value As ElementVisibility)
                _Visibility = value
                If Target IsNot Nothing Then Target.Visible = (value = ElementVisibility.Visible)
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class
End Namespace

Namespace Telerik.WinControls.UI
    Public Class RadForm
        Inherits Form
        Implements ISupportInitialize
        Public Event Initialized As EventHandler
        Public ReadOnly Property RootElement As New RadElement
        Public Property ThemeName As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RaiseEvent Initialized(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A label whose text may hold simple HTML markup; the tags are not shown.</summary>
    Public Class RadLabel
        Inherits Label
        Implements ISupportInitialize
        Public Sub New()
            AutoSize = True
        End Sub
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = Net.WebUtility.HtmlDecode(Regex.Replace(If(value, ""), "<[^>]*>", ""))
            End Set
        End Property
        Public Property TextAlignment As ContentAlignment
            Get
                Return TextAlign
            End Get
            Set(value As ContentAlignment)
                TextAlign = value
            End Set
        End Property
        Public Property ThemeName As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadButton
        Inherits Button
        Implements ISupportInitialize
        Public Property ThemeName As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize
        Public ReadOnly Property RootElement As New RadElement
        Public Property NullText As String
        Public Property ThemeName As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DoubleBufferedTableLayoutPanel
        Inherits TableLayoutPanel
        Public Sub New()
            DoubleBuffered = True
        End Sub
    End Class

    Public Class RadMenuItem
        Inherits ToolStripMenuItem
    End Class

    Public Class RadDropDownButton
        Inherits Button
        Implements ISupportInitialize
        Public ReadOnly Property Items As New List(Of RadMenuItem)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum StripViewButtons
        None = 0
        All = -1
    End Enum

    ''' <summary>The strip of page headers; collapsing its first child hides the tab headers.</summary>
    Public Class RadPageViewStripElement
        Inherits RadElement
        Public Property StripButtons As StripViewButtons
    End Class

    Public Class RadPageViewPage
        Inherits TabPage
        Public Property ItemSize As SizeF
    End Class

    ''' <summary>Pages on a TabControl; SelectedPage switches the shown page.</summary>
    Public Class RadPageView
        Inherits TabControl
        Implements ISupportInitialize
        Private ReadOnly Strip As New RadPageViewStripElement
        Public Sub New()
            Strip.Children.Add(New RadElement With {.Changed = AddressOf HideHeaders})
        End Sub
        Private Sub HideHeaders()
            Appearance = TabAppearance.FlatButtons
            ItemSize = New Size(0, 1)
            SizeMode = TabSizeMode.Fixed
        End Sub
        Public ReadOnly Property ViewElement As RadElement
            Get
                Return Strip
            End Get
        End Property
        Public Function GetChildAt(index As Integer) As RadElement
            Return Strip
        End Function
        Public Property DefaultPage As RadPageViewPage
        Public Property SelectedPage As RadPageViewPage
            Get
                Return TryCast(SelectedTab, RadPageViewPage)
            End Get
            Set(value As RadPageViewPage)
                SelectedTab = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
