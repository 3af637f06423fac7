' Stand-in for the Janus tab control: a TabControl whose pages carry an image and report the
' previous page when the selection changes.
Imports System.ComponentModel

Namespace Janus.Windows.UI

    Public Enum Office2007ColorScheme
        Blue = 0
        Silver = 1
        Black = 2
        Custom = 3
    End Enum

End Namespace

Namespace Janus.Windows.UI.Tab

    Public Enum TabVisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        VS2005 = 3
    End Enum

    Public Enum PageBorder
        [Default] = 0
        None = 1
    End Enum

    Public Class TabEventArgs
        Inherits EventArgs

        Private ReadOnly _page As UITabPage
        Private ReadOnly _previousPage As UITabPage

        Public Sub New(ByVal page As UITabPage, ByVal previousPage As UITabPage)
            _page = page
            _previousPage = previousPage
        End Sub

        Public ReadOnly Property Page As UITabPage
            Get
                Return _page
            End Get
        End Property

        ''' <summary>The page selected before; Nothing on the first selection.</summary>
        Public ReadOnly Property PreviousPage As UITabPage
            Get
                Return _previousPage
            End Get
        End Property
    End Class

    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _images As New ImageList()
        Private _lastPage As UITabPage

        Public Event SelectedTabChanged As EventHandler(Of TabEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _images.ColorDepth = ColorDepth.Depth32Bit
            Me.ImageList = _images
        End Sub

        Public Property ImageSize As Size
            Get
                Return _images.ImageSize
            End Get
            Set(ByVal value As Size)
                _images.ImageSize = value
            End Set
        End Property

        ''' <summary>
        ''' These appearance settings are only stored, and nothing in this stub draws with them; the
        ''' Janus tab control paints its tabs and borders according to them.
        ''' </summary>
        Public Property FlatBorderColor As Color = Color.Empty
        Public Property Office2007ColorScheme As Janus.Windows.UI.Office2007ColorScheme = Janus.Windows.UI.Office2007ColorScheme.Blue
        Public Property PageBorder As PageBorder = PageBorder.Default
        Public Property TabStripOffset As Integer
        Public Property VisualStyle As TabVisualStyle = TabVisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        Friend Sub ShowPageImage(ByVal page As UITabPage)
            If page.Image Is Nothing Then
                page.ImageIndex = -1
            Else
                _images.Images.Add(page.Image)
                page.ImageIndex = _images.Images.Count - 1
            End If
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page As UITabPage = TryCast(e.Control, UITabPage)
            If page IsNot Nothing AndAlso page.Image IsNot Nothing Then ShowPageImage(page)
            ReportSelection()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            ReportSelection()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            ReportSelection()
        End Sub

        ''' <summary>Raises SelectedTabChanged when the selected page differs from the one last reported.</summary>
        Private Sub ReportSelection()
            Dim page As UITabPage = TryCast(Me.SelectedTab, UITabPage)
            If page IsNot Nothing AndAlso page IsNot _lastPage Then
                Dim previous As UITabPage = _lastPage
                _lastPage = page
                RaiseEvent SelectedTabChanged(Me, New TabEventArgs(page, previous))
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UITabPage
        Inherits TabPage

        Private _image As Image

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                Dim tab As UITab = TryCast(Me.Parent, UITab)
                If tab IsNot Nothing Then tab.ShowPageImage(Me)
            End Set
        End Property

        ''' <summary>True when this page is the selected page of its tab control.</summary>
        Public Property Selected As Boolean
            Get
                Dim tab As TabControl = TryCast(Me.Parent, TabControl)
                Return tab IsNot Nothing AndAlso tab.SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                Dim tab As TabControl = TryCast(Me.Parent, TabControl)
                If value AndAlso tab IsNot Nothing Then tab.SelectedTab = Me
            End Set
        End Property
    End Class

End Namespace
