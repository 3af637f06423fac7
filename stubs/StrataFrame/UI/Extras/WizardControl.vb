' Stand-in for the StrataFrame wizard control: pages shown one at a time under a painted header,
' with Back, Next and Finish buttons in a footer; NextClicked can redirect or cancel a move.

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace MicroFour.StrataFrame.UI

    ''' <summary>
    ''' Welcome pages paint their WelcomePageImage in a band on the left.
    ''' </summary>
    Public Enum WizardPageType
        Standard = 0
        Welcome = 1
    End Enum

    ''' <summary>
    ''' What the forward button of a page does: move to the next page or finish the wizard.
    ''' </summary>
    Public Enum WizardPageNavigationType
        [Next] = 0
        Finish = 1
    End Enum

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

#Region " NextBackEventArgs "

    Public Class NextBackEventArgs
        Inherits EventArgs

        Private _currentPage As WizardPage
        Private _nextPageToLoad As WizardPage

        Public Sub New(ByVal currentPage As WizardPage, ByVal nextPageToLoad As WizardPage)
            _currentPage = currentPage
            _nextPageToLoad = nextPageToLoad
        End Sub

        ''' <summary>
        ''' The page being left.
        ''' </summary>
        Public ReadOnly Property CurrentPage() As WizardPage
            Get
                Return _currentPage
            End Get
        End Property

        ''' <summary>
        ''' The page the wizard moves to; a handler may point it at another page.
        ''' </summary>
        Public Property NextPageToLoad() As WizardPage
            Get
                Return _nextPageToLoad
            End Get
            Set(ByVal value As WizardPage)
                _nextPageToLoad = value
            End Set
        End Property

        ''' <summary>
        ''' Set to True to stay on the current page.
        ''' </summary>
        Public Property CancelNavigation As Boolean = False

    End Class

#End Region

#Region " WizardPageCollection "

    Public Class WizardPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of WizardPage)

        Public Sub AddRange(ByVal pages() As WizardPage)
            For Each page As WizardPage In pages
                Me.Add(page)
            Next
        End Sub

    End Class

#End Region

#Region " WizardPage "

    ''' <summary>
    ''' One page of a WizardControl: a panel with a gradient background. Load is raised each time
    ''' the wizard shows the page.
    ''' </summary>
    <ToolboxItem(False)> _
    Public Class WizardPage
        Inherits Global.System.Windows.Forms.Panel
        Implements ISupportInitialize

        Private _drawWatermarkWithinLeftArea As Boolean = False
        Private _gradientBegin As Color = SystemColors.ControlLightLight
        Private _gradientEnd As Color = SystemColors.Control
        Private _headerDetailText As String = String.Empty
        Private _headerTitle As String = String.Empty
        Private _headerImage As Image
        Private _pageDescription As String = String.Empty
        Private _pageType As MicroFour.StrataFrame.UI.WizardPageType = MicroFour.StrataFrame.UI.WizardPageType.Standard
        Private _navigationType As MicroFour.StrataFrame.UI.WizardPageNavigationType = MicroFour.StrataFrame.UI.WizardPageNavigationType.Next
        Private _propertyToLocalize As String = String.Empty
        Private _separatorGradientBegin As Color = Color.White
        Private _separatorGradientEnd As Color = SystemColors.ControlDark
        Private _watermarkAlignment As ContentAlignment = ContentAlignment.BottomRight
        Private _watermarkImage As Image
        Private _watermarkImageOffset As Integer = 0
        Private _watermarkOpacityPercent As Integer = 100
        Private _welcomePageImage As Image

        ' Width of the left band of a welcome page.
        Friend Const WelcomeAreaWidth As Integer = 180

        ''' <summary>
        ''' Raised each time the wizard shows this page.
        ''' </summary>
        Public Event Load As EventHandler

        Public Sub New()
            MyBase.New()
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

#Region " Properties "

        Public Property DrawWatermarkWithinLeftArea() As Boolean
            Get
                Return _drawWatermarkWithinLeftArea
            End Get
            Set(ByVal value As Boolean)
                _drawWatermarkWithinLeftArea = value
                Me.Invalidate()
            End Set
        End Property

        Public Property GradientBegin() As Color
            Get
                Return _gradientBegin
            End Get
            Set(ByVal value As Color)
                _gradientBegin = value
                Me.Invalidate()
            End Set
        End Property

        Public Property GradientEnd() As Color
            Get
                Return _gradientEnd
            End Get
            Set(ByVal value As Color)
                _gradientEnd = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Header detail line; when empty the wizard's DefaultHeaderDetailText shows.
        ''' </summary>
        Public Property HeaderDetailText() As String
            Get
                Return _headerDetailText
            End Get
            Set(ByVal value As String)
                _headerDetailText = If(value, String.Empty)
                Me.OnHeaderChanged()
            End Set
        End Property

        ''' <summary>
        ''' Header title; when empty the wizard's DefaultHeaderTitle shows.
        ''' </summary>
        Public Property HeaderTitle() As String
            Get
                Return _headerTitle
            End Get
            Set(ByVal value As String)
                _headerTitle = If(value, String.Empty)
                Me.OnHeaderChanged()
            End Set
        End Property

        ''' <summary>
        ''' Header image; when Nothing the wizard's DefaultHeaderImage shows.
        ''' </summary>
        Public Property HeaderImage() As Image
            Get
                Return _headerImage
            End Get
            Set(ByVal value As Image)
                _headerImage = value
                Me.OnHeaderChanged()
            End Set
        End Property

        ''' <summary>
        ''' Shown in the wizard's footer while the page is current.
        ''' </summary>
        Public Property PageDescription() As String
            Get
                Return _pageDescription
            End Get
            Set(ByVal value As String)
                _pageDescription = If(value, String.Empty)
                Me.OnHeaderChanged()
            End Set
        End Property

        Public Property PageType() As MicroFour.StrataFrame.UI.WizardPageType
            Get
                Return _pageType
            End Get
            Set(ByVal value As MicroFour.StrataFrame.UI.WizardPageType)
                _pageType = value
                Me.Invalidate()
            End Set
        End Property

        Public Property NavigationType() As MicroFour.StrataFrame.UI.WizardPageNavigationType
            Get
                Return _navigationType
            End Get
            Set(ByVal value As MicroFour.StrataFrame.UI.WizardPageNavigationType)
                _navigationType = value
                Me.OnHeaderChanged()
            End Set
        End Property

        <Browsable(False)> _
        Public Property ParentContainer As IContainerControl

        Public Property PropertyToLocalize() As String
            Get
                Return _propertyToLocalize
            End Get
            Set(ByVal value As String)
                _propertyToLocalize = If(value, String.Empty)
            End Set
        End Property

        Public Property SeparatorGradientBegin() As Color
            Get
                Return _separatorGradientBegin
            End Get
            Set(ByVal value As Color)
                _separatorGradientBegin = value
                Me.OnHeaderChanged()
            End Set
        End Property

        Public Property SeparatorGradientEnd() As Color
            Get
                Return _separatorGradientEnd
            End Get
            Set(ByVal value As Color)
                _separatorGradientEnd = value
                Me.OnHeaderChanged()
            End Set
        End Property

        Public Property WatermarkAlignment() As ContentAlignment
            Get
                Return _watermarkAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                _watermarkAlignment = value
                Me.Invalidate()
            End Set
        End Property

        Public Property WatermarkImage() As Image
            Get
                Return _watermarkImage
            End Get
            Set(ByVal value As Image)
                _watermarkImage = value
                Me.Invalidate()
            End Set
        End Property

        Public Property WatermarkImageOffset() As Integer
            Get
                Return _watermarkImageOffset
            End Get
            Set(ByVal value As Integer)
                _watermarkImageOffset = value
                Me.Invalidate()
            End Set
        End Property

        Public Property WatermarkOpacityPercent() As Integer
            Get
                Return _watermarkOpacityPercent
            End Get
            Set(ByVal value As Integer)
                _watermarkOpacityPercent = Math.Max(0, Math.Min(100, value))
                Me.Invalidate()
            End Set
        End Property

        Public Property WelcomePageImage() As Image
            Get
                Return _welcomePageImage
            End Get
            Set(ByVal value As Image)
                _welcomePageImage = value
                Me.Invalidate()
            End Set
        End Property

#End Region

#Region " Methods "

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub RaiseLoad()
            Me.OnLoad(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnLoad(ByVal e As EventArgs)
            RaiseEvent Load(Me, e)
        End Sub

        Private Sub OnHeaderChanged()
            Dim wizard As WizardControl = TryCast(Me.Parent, WizardControl)
            If wizard IsNot Nothing Then wizard.OnPageHeaderChanged(Me)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim r As Rectangle = Me.ClientRectangle
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(r, _gradientBegin, _gradientEnd, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, r)
            End Using

            Dim area As Rectangle = r
            If _pageType = MicroFour.StrataFrame.UI.WizardPageType.Welcome Then
                Dim leftArea As New Rectangle(0, 0, Math.Min(WelcomeAreaWidth, r.Width), r.Height)
                If _welcomePageImage IsNot Nothing Then
                    e.Graphics.DrawImage(_welcomePageImage, leftArea)
                End If
                If _drawWatermarkWithinLeftArea Then area = leftArea
            End If
            If _watermarkImage IsNot Nothing Then
                Me.DrawWatermark(e.Graphics, area)
            End If
        End Sub

        Private Sub DrawWatermark(ByVal g As Graphics, ByVal area As Rectangle)
            Dim size As Size = _watermarkImage.Size
            size.Width = Math.Min(size.Width, Math.Max(1, area.Width - _watermarkImageOffset))
            size.Height = Math.Min(size.Height, Math.Max(1, area.Height - _watermarkImageOffset))
            Dim x As Integer
            Dim y As Integer
            Select Case _watermarkAlignment
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    x = area.Left + _watermarkImageOffset
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x = area.Left + (area.Width - size.Width) \ 2
                Case Else
                    x = area.Right - size.Width - _watermarkImageOffset
            End Select
            Select Case _watermarkAlignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    y = area.Top + _watermarkImageOffset
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    y = area.Top + (area.Height - size.Height) \ 2
                Case Else
                    y = area.Bottom - size.Height - _watermarkImageOffset
            End Select
            Dim target As New Rectangle(x, y, size.Width, size.Height)
            If _watermarkOpacityPercent >= 100 Then
                g.DrawImage(_watermarkImage, target)
            Else
                Dim matrix As New System.Drawing.Imaging.ColorMatrix()
                matrix.Matrix33 = _watermarkOpacityPercent / 100.0!
                Using attributes As New System.Drawing.Imaging.ImageAttributes()
                    attributes.SetColorMatrix(matrix)
                    g.DrawImage(_watermarkImage, target, 0, 0, _watermarkImage.Width, _watermarkImage.Height, GraphicsUnit.Pixel, attributes)
                End Using
            End If
        End Sub

#End Region

    End Class

#End Region

#Region " WizardControl "

    ''' <summary>
    ''' Shows the pages of PageCollection one at a time, in order, under a header (title, detail,
    ''' image of the current page) and above a footer with Back, Next and Finish.
    ''' </summary>
    Public Class WizardControl
        Inherits Global.System.Windows.Forms.Panel
        Implements ISupportInitialize

#Region " Private Fields "

        Private Const HeaderHeight As Integer = 60
        Private Const FooterHeight As Integer = 45

        Private _pages As New WizardPageCollection
        Private _currentPage As WizardPage
        Private _history As New Stack(Of WizardPage)
        Private _initializing As Boolean = False
        Private _started As Boolean = False

        Private _defaultHeaderDetailText As String = String.Empty
        Private _defaultHeaderImage As Image
        Private _defaultHeaderTitle As String = String.Empty
        Private _footerGradientBegin As Color = SystemColors.Control
        Private _footerGradientEnd As Color = SystemColors.Control
        Private _headerDetailFont As New Font("Tahoma", 8.25!, FontStyle.Regular)
        Private _headerImageLeft As Integer = 5
        Private _headerImageLocation As HeaderImagePosition = HeaderImagePosition.TopLeft
        Private _headerTitleFont As New Font("Tahoma", 9.75!, FontStyle.Bold)
        Private _separatorGradientBegin As Color = Color.White
        Private _separatorGradientEnd As Color = SystemColors.ControlDark

        Private WithEvents _backButton As Global.System.Windows.Forms.Button
        Private WithEvents _nextButton As Global.System.Windows.Forms.Button
        Private WithEvents _finishButton As Global.System.Windows.Forms.Button

#End Region

#Region " Events "

        ''' <summary>
        ''' Raised before the wizard moves forward; the handler may change NextPageToLoad or set
        ''' CancelNavigation.
        ''' </summary>
        Public Event NextClicked(ByVal e As NextBackEventArgs)

        ''' <summary>
        ''' Raised when Finish is clicked on a finish page (or the last page).
        ''' </summary>
        Public Event FinishClicked()

#End Region

#Region " Constructors "

        Public Sub New()
            MyBase.New()
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            Me.Padding = New Padding(0, HeaderHeight, 0, FooterHeight)
            Me.Size = New Size(500, 360)

            _backButton = Me.CreateButton("uxBackButton", "< &Back")
            _nextButton = Me.CreateButton("uxNextButton", "&Next >")
            _finishButton = Me.CreateButton("uxFinishButton", "&Finish")
            Me.LayoutButtons()
            Me.UpdateButtons()
        End Sub

        Private Function CreateButton(ByVal name As String, ByVal text As String) As Global.System.Windows.Forms.Button
            Dim button As New Global.System.Windows.Forms.Button
            button.Name = name
            button.Text = text
            button.Size = New Size(80, 25)
            button.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            button.UseVisualStyleBackColor = True
            Me.Controls.Add(button)
            Return button
        End Function

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' The pages in the order they are shown.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property PageCollection() As WizardPageCollection
            Get
                Return _pages
            End Get
        End Property

        ''' <summary>
        ''' The page on show.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property CurrentPage() As WizardPage
            Get
                Return _currentPage
            End Get
        End Property

        Public Property DefaultHeaderDetailText() As String
            Get
                Return _defaultHeaderDetailText
            End Get
            Set(ByVal value As String)
                _defaultHeaderDetailText = If(value, String.Empty)
                Me.Invalidate()
            End Set
        End Property

        Public Property DefaultHeaderImage() As Image
            Get
                Return _defaultHeaderImage
            End Get
            Set(ByVal value As Image)
                _defaultHeaderImage = value
                Me.Invalidate()
            End Set
        End Property

        Public Property DefaultHeaderTitle() As String
            Get
                Return _defaultHeaderTitle
            End Get
            Set(ByVal value As String)
                _defaultHeaderTitle = If(value, String.Empty)
                Me.Invalidate()
            End Set
        End Property

        Public Property FooterGradientBegin() As Color
            Get
                Return _footerGradientBegin
            End Get
            Set(ByVal value As Color)
                _footerGradientBegin = value
                Me.Invalidate()
            End Set
        End Property

        Public Property FooterGradientEnd() As Color
            Get
                Return _footerGradientEnd
            End Get
            Set(ByVal value As Color)
                _footerGradientEnd = value
                Me.Invalidate()
            End Set
        End Property

        Public Property HeaderDetailFont() As Font
            Get
                Return _headerDetailFont
            End Get
            Set(ByVal value As Font)
                If value IsNot Nothing Then _headerDetailFont = value
                Me.Invalidate()
            End Set
        End Property

        Public Property HeaderImageLeft() As Integer
            Get
                Return _headerImageLeft
            End Get
            Set(ByVal value As Integer)
                _headerImageLeft = value
                Me.Invalidate()
            End Set
        End Property

        Public Property HeaderImageLocation() As HeaderImagePosition
            Get
                Return _headerImageLocation
            End Get
            Set(ByVal value As HeaderImagePosition)
                _headerImageLocation = value
                Me.Invalidate()
            End Set
        End Property

        Public Property HeaderTitleFont() As Font
            Get
                Return _headerTitleFont
            End Get
            Set(ByVal value As Font)
                If value IsNot Nothing Then _headerTitleFont = value
                Me.Invalidate()
            End Set
        End Property

        <Browsable(False)> _
        Public Property ParentContainer As IContainerControl

        Public Property SeparatorGradientBegin() As Color
            Get
                Return _separatorGradientBegin
            End Get
            Set(ByVal value As Color)
                _separatorGradientBegin = value
                Me.Invalidate()
            End Set
        End Property

        Public Property SeparatorGradientEnd() As Color
            Get
                Return _separatorGradientEnd
            End Get
            Set(ByVal value As Color)
                _separatorGradientEnd = value
                Me.Invalidate()
            End Set
        End Property

        Public Property ShowHelpButton As Boolean = False

        Public Property ShowPageNumbersInDesigner As Boolean = False

#End Region

#Region " Initialization "

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ' Only the first page shows until the wizard starts.
            For Each page As WizardPage In _pages
                page.Visible = (page Is Me.FirstPage())
            Next
        End Sub

        Private Function FirstPage() As WizardPage
            If _pages.Count = 0 Then Return Nothing
            Return _pages(0)
        End Function

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Me.StartWizard()
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Me.Visible Then Me.StartWizard()
        End Sub

        ' Shows the first page once, when the control is first created (the form is showing).
        Private Sub StartWizard()
            If _started OrElse _pages.Count = 0 Then Return
            _started = True
            For Each page As WizardPage In _pages
                If page.Parent IsNot Me Then
                    page.Dock = DockStyle.Fill
                    Me.Controls.Add(page)
                End If
            Next
            _history.Clear()
            Me.ShowPage(_pages(0))
        End Sub

#End Region

#Region " Navigation "

        ''' <summary>
        ''' Moves forward: NextClicked may redirect or cancel the move.
        ''' </summary>
        Public Sub GoNext()
            If _currentPage Is Nothing Then Me.StartWizard()
            If _currentPage Is Nothing Then Return
            Dim index As Integer = _pages.IndexOf(_currentPage)
            If index < 0 OrElse index >= _pages.Count - 1 Then Return
            If _currentPage.NavigationType = MicroFour.StrataFrame.UI.WizardPageNavigationType.Finish Then Return
            Dim e As New NextBackEventArgs(_currentPage, _pages(index + 1))
            RaiseEvent NextClicked(e)
            If e.CancelNavigation OrElse e.NextPageToLoad Is Nothing Then Return
            _history.Push(_currentPage)
            Me.ShowPage(e.NextPageToLoad)
        End Sub

        ''' <summary>
        ''' Moves back to the page the wizard came from.
        ''' </summary>
        Public Sub GoBack()
            If _currentPage Is Nothing OrElse _history.Count = 0 Then Return
            Me.ShowPage(_history.Pop())
        End Sub

        ''' <summary>
        ''' Raises FinishClicked when the current page can finish.
        ''' </summary>
        Public Sub Finish()
            If Not Me.CanFinish() Then Return
            RaiseEvent FinishClicked()
        End Sub

        Private Function CanFinish() As Boolean
            If _currentPage Is Nothing Then Return False
            Return _currentPage.NavigationType = MicroFour.StrataFrame.UI.WizardPageNavigationType.Finish OrElse _
                _pages.IndexOf(_currentPage) = _pages.Count - 1
        End Function

        Private Sub ShowPage(ByVal page As WizardPage)
            If page.Parent IsNot Me Then
                page.Dock = DockStyle.Fill
                Me.Controls.Add(page)
            End If
            _currentPage = page
            Me.SuspendLayout()
            page.Visible = True
            page.BringToFront()
            For Each other As WizardPage In _pages
                If other IsNot page Then other.Visible = False
            Next
            Me.ResumeLayout(True)
            Me.UpdateButtons()
            Me.Invalidate()
            page.RaiseLoad()
            ' Focus the first control of the page, or the forward button.
            If Not page.SelectNextControl(Nothing, True, True, True, False) Then
                If _nextButton.Enabled AndAlso _nextButton.Visible Then
                    _nextButton.Focus()
                ElseIf _finishButton.Enabled Then
                    _finishButton.Focus()
                End If
            End If
        End Sub

        Private Sub UpdateButtons()
            Dim index As Integer = If(_currentPage Is Nothing, -1, _pages.IndexOf(_currentPage))
            Dim canFinish As Boolean = Me.CanFinish()
            _backButton.Enabled = _history.Count > 0
            _nextButton.Enabled = index >= 0 AndAlso index < _pages.Count - 1 AndAlso Not canFinish
            _finishButton.Enabled = canFinish
            Dim form As Global.System.Windows.Forms.Form = Me.FindForm()
            If form IsNot Nothing AndAlso (form.AcceptButton Is Nothing OrElse form.AcceptButton Is _nextButton OrElse form.AcceptButton Is _finishButton) Then
                form.AcceptButton = If(canFinish, _finishButton, _nextButton)
            End If
        End Sub

        Friend Sub OnPageHeaderChanged(ByVal page As WizardPage)
            If page Is _currentPage Then
                Me.UpdateButtons()
                Me.Invalidate()
            End If
        End Sub

        Private Sub OnBackButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _backButton.Click
            Me.GoBack()
        End Sub

        Private Sub OnNextButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _nextButton.Click
            Me.GoNext()
        End Sub

        Private Sub OnFinishButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _finishButton.Click
            Me.Finish()
        End Sub

#End Region

#Region " Layout and Painting "

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Me.LayoutButtons()
            Me.Invalidate()
        End Sub

        ' Also after scaling, which moves the buttons with the rest of the controls.
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Me.LayoutButtons()
        End Sub

        Private Sub LayoutButtons()
            If _finishButton Is Nothing Then Return
            Dim top As Integer = Me.ClientSize.Height - FooterHeight + (FooterHeight - _finishButton.Height) \ 2
            Dim x As Integer = Me.ClientSize.Width - 10 - _finishButton.Width
            _finishButton.Location = New Point(x, top)
            x -= 10 + _nextButton.Width
            _nextButton.Location = New Point(x, top)
            x -= 2 + _backButton.Width
            _backButton.Location = New Point(x, top)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim width As Integer = Me.ClientSize.Width
            If width <= 0 Then Return

            ' Header.
            Dim header As New Rectangle(0, 0, width, HeaderHeight)
            g.FillRectangle(Brushes.White, header)
            Dim image As Image = _defaultHeaderImage
            Dim title As String = _defaultHeaderTitle
            Dim detail As String = _defaultHeaderDetailText
            Dim sepBegin As Color = _separatorGradientBegin
            Dim sepEnd As Color = _separatorGradientEnd
            Dim description As String = String.Empty
            If _currentPage IsNot Nothing Then
                If _currentPage.HeaderImage IsNot Nothing Then image = _currentPage.HeaderImage
                If _currentPage.HeaderTitle.Length > 0 Then title = _currentPage.HeaderTitle
                If _currentPage.HeaderDetailText.Length > 0 Then detail = _currentPage.HeaderDetailText
                sepBegin = _currentPage.SeparatorGradientBegin
                sepEnd = _currentPage.SeparatorGradientEnd
                description = _currentPage.PageDescription
            End If

            Dim textLeft As Integer = 10
            Dim textRight As Integer = width - 10
            If image IsNot Nothing Then
                Dim size As Integer = HeaderHeight - 12
                Dim imageRect As Rectangle
                Select Case _headerImageLocation
                    Case HeaderImagePosition.TopRight
                        imageRect = New Rectangle(width - _headerImageLeft - size, 6, size, size)
                        textRight = imageRect.Left - 6
                    Case Else
                        imageRect = New Rectangle(_headerImageLeft, 6, size, size)
                        textLeft = imageRect.Right + 8
                End Select
                g.DrawImage(image, imageRect)
            End If
            Dim textWidth As Integer = Math.Max(1, textRight - textLeft)
            TextRenderer.DrawText(g, title, _headerTitleFont, New Rectangle(textLeft, 6, textWidth, 18), Color.Black, _
                TextFormatFlags.Left Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            TextRenderer.DrawText(g, detail, _headerDetailFont, New Rectangle(textLeft + 8, 24, Math.Max(1, textWidth - 8), HeaderHeight - 28), Color.Black, _
                TextFormatFlags.Left Or TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            Dim separator As New Rectangle(0, HeaderHeight - 3, width, 3)
            Using brush As New LinearGradientBrush(separator, sepBegin, sepEnd, LinearGradientMode.Horizontal)
                g.FillRectangle(brush, separator)
            End Using

            ' Footer.
            Dim footer As New Rectangle(0, Me.ClientSize.Height - FooterHeight, width, FooterHeight)
            If footer.Height > 0 Then
                Using brush As New LinearGradientBrush(footer, _footerGradientBegin, _footerGradientEnd, LinearGradientMode.Vertical)
                    g.FillRectangle(brush, footer)
                End Using
                Dim descriptionLeft As Integer = 10
                Dim descriptionRect As New Rectangle(descriptionLeft, footer.Top, Math.Max(1, _backButton.Left - descriptionLeft - 10), footer.Height)
                TextRenderer.DrawText(g, description, Me.Font, descriptionRect, _
                    If(_footerGradientBegin.GetBrightness() < 0.5!, Color.White, Color.Black), _
                    TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End If
        End Sub

#End Region

    End Class

#End Region

End Namespace
