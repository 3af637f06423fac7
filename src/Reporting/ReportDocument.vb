Imports System.Drawing.Printing

Namespace FenlaBex.Reporting
''' <summary>
''' A report laid out as a table: a title block, column headings, the rows and an optional totals
''' row, continued over as many pages as the rows need.
''' </summary>
Public Class ReportDocument
    Inherits PrintDocument

#Region " Declarations "

    Private ReadOnly _columns As New List(Of ReportColumn)
    Private ReadOnly _rows As New List(Of String())
    Private _totals As String()
    Private _nextRow As Integer
    Private _pageNumber As Integer
    Private _printedAt As DateTime

    Private ReadOnly _titleFont As New Font("Arial", 14.0!, FontStyle.Bold)
    Private ReadOnly _subTitleFont As New Font("Arial", 10.0!, FontStyle.Regular)
    Private ReadOnly _headingFont As New Font("Arial", 9.0!, FontStyle.Bold)
    Private ReadOnly _bodyFont As New Font("Arial", 9.0!, FontStyle.Regular)

#End Region

#Region " Properties "

    Public Property Title As String = ""
    Public Property SubTitle As String = ""

    ''' <summary>
    ''' Text printed below the last row, e.g. the number of rows.
    ''' </summary>
    Public Property Note As String = ""

    Public ReadOnly Property Columns As List(Of ReportColumn)
        Get
            Return _columns
        End Get
    End Property

    Public ReadOnly Property Rows As List(Of String())
        Get
            Return _rows
        End Get
    End Property

    ''' <summary>
    ''' Cells of the totals row; Nothing prints no totals row.
    ''' </summary>
    Public Property Totals As String()
        Get
            Return _totals
        End Get
        Set(ByVal value As String())
            _totals = value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Function AddColumn(ByVal caption As String, ByVal width As Single, Optional ByVal alignRight As Boolean = False) As ReportColumn
        Dim column As New ReportColumn With {.Caption = caption, .Width = width, .AlignRight = alignRight}
        _columns.Add(column)
        Return column
    End Function

    Public Sub AddRow(ByVal ParamArray cells() As String)
        _rows.Add(cells)
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        ' Every run, preview or print, starts again at the first row.
        _nextRow = 0
        _pageNumber = 0
        _printedAt = DateTime.Now
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim g As Graphics = e.Graphics
        Dim area As RectangleF = e.MarginBounds
        Dim y As Single = area.Top
        _pageNumber += 1

        ' Title block on every page
        g.DrawString(Title, _titleFont, Brushes.Black, area.Left, y)
        y += _titleFont.GetHeight(g) + 2
        If SubTitle.Length > 0 Then
            g.DrawString(SubTitle, _subTitleFont, Brushes.Black, area.Left, y)
            y += _subTitleFont.GetHeight(g)
        End If
        y += 8

        ' Column headings
        Dim lineHeight As Single = _bodyFont.GetHeight(g) + 3
        DrawCells(g, ColumnCaptions(), _headingFont, area, y)
        y += _headingFont.GetHeight(g) + 2
        g.DrawLine(Pens.Black, area.Left, y, area.Right, y)
        y += 3

        ' Rows while they fit; the footer keeps one line free.
        Dim bottom As Single = area.Bottom - lineHeight
        While _nextRow < _rows.Count AndAlso y + lineHeight <= bottom
            DrawCells(g, _rows(_nextRow), _bodyFont, area, y)
            y += lineHeight
            _nextRow += 1
        End While

        Dim finished As Boolean = (_nextRow >= _rows.Count)
        If finished Then
            ' The totals and the note need two lines; when they do not fit they go on a new page.
            If y + 2 * lineHeight + 4 > bottom AndAlso (_totals IsNot Nothing OrElse Note.Length > 0) AndAlso y > area.Top + 100 Then
                finished = False
            Else
                If _totals IsNot Nothing Then
                    g.DrawLine(Pens.Black, area.Left, y + 1, area.Right, y + 1)
                    y += 4
                    DrawCells(g, _totals, _headingFont, area, y)
                    y += lineHeight
                End If
                If Note.Length > 0 Then
                    g.DrawString(Note, _bodyFont, Brushes.Black, area.Left, y + 4)
                End If
            End If
        End If

        ' Footer
        Dim footer As String = "Printed " & _printedAt.ToString("dd/MM/yyyy HH:mm") & "    Page " & _pageNumber.ToString()
        g.DrawString(footer, _bodyFont, Brushes.Gray, area.Left, area.Bottom)

        e.HasMorePages = Not finished
    End Sub

    ''' <summary>
    ''' Lays the report out on page images (A4 at 100 dots per inch, the units of a printer page)
    ''' without a printer; the preview window shows these.
    ''' </summary>
    Public Function RenderPages() As List(Of Bitmap)
        Const PageWidth As Integer = 827
        Const PageHeight As Integer = 1169
        Const Margin As Integer = 60
        Dim pages As New List(Of Bitmap)
        Dim pageBounds As New Rectangle(0, 0, PageWidth, PageHeight)
        Dim marginBounds As New Rectangle(Margin, Margin, PageWidth - 2 * Margin, PageHeight - 2 * Margin - 20)
        OnBeginPrint(New PrintEventArgs())
        Dim more As Boolean = True
        While more
            Dim page As New Bitmap(PageWidth, PageHeight)
            page.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                Dim e As New PrintPageEventArgs(g, marginBounds, pageBounds, Nothing)
                OnPrintPage(e)
                more = e.HasMorePages
            End Using
            pages.Add(page)
        End While
        Return pages
    End Function

    Private Function ColumnCaptions() As String()
        Dim captions(_columns.Count - 1) As String
        For index As Integer = 0 To _columns.Count - 1
            captions(index) = _columns(index).Caption
        Next
        Return captions
    End Function

    ''' <summary>
    ''' Draws one line of cells; each column takes its share of the page width.
    ''' </summary>
    Private Sub DrawCells(ByVal g As Graphics, ByVal cells() As String, ByVal font As Font, ByVal area As RectangleF, ByVal y As Single)
        Dim totalWidth As Single = 0
        For Each column As ReportColumn In _columns
            totalWidth += column.Width
        Next
        Dim x As Single = area.Left
        For index As Integer = 0 To _columns.Count - 1
            Dim column As ReportColumn = _columns(index)
            Dim width As Single = area.Width * column.Width / totalWidth
            If cells IsNot Nothing AndAlso index < cells.Length AndAlso Not String.IsNullOrEmpty(cells(index)) Then
                Using format As New StringFormat(StringFormatFlags.NoWrap)
                    format.Trimming = StringTrimming.EllipsisCharacter
                    format.Alignment = If(column.AlignRight, StringAlignment.Far, StringAlignment.Near)
                    g.DrawString(cells(index), font, Brushes.Black, New RectangleF(x + 2, y, width - 4, font.GetHeight(g) + 2), format)
                End Using
            End If
            x += width
        Next
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            _titleFont.Dispose()
            _subTitleFont.Dispose()
            _headingFont.Dispose()
            _bodyFont.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class

''' <summary>
''' A column of a ReportDocument; Width is relative to the other columns.
''' </summary>
Public Class ReportColumn
    Public Property Caption As String = ""
    Public Property Width As Single = 1
    Public Property AlignRight As Boolean
End Class
End Namespace
