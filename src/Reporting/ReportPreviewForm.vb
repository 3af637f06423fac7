Imports FenlaBex.Base
Imports MicroFour.StrataFrame.Messaging

Namespace FenlaBex.Reporting
''' <summary>
''' Print preview window of a report: its pages one below the other, with Print and Close.
''' The pages are drawn without a printer, so the preview works where none is installed.
''' </summary>
Public Class ReportPreviewForm

    Private Const PageScale As Single = 0.8!

    Private ReadOnly _document As ReportDocument
    Private _pages As List(Of Bitmap)

    Public Sub New(ByVal document As ReportDocument)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _document = document
        Me.Text = "Print Preview - " & document.DocumentName
    End Sub

    ''' <summary>
    ''' Number of pages the preview shows.
    ''' </summary>
    Public ReadOnly Property PageCount() As Integer
        Get
            If _pages Is Nothing Then Return 0
            Return _pages.Count
        End Get
    End Property

    Private Sub ReportPreviewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _pages = _document.RenderPages()
        Dim y As Integer = 10
        For Each page As Bitmap In _pages
            Dim box As New PictureBox()
            box.BackColor = Color.White
            box.BorderStyle = BorderStyle.FixedSingle
            box.SizeMode = PictureBoxSizeMode.Zoom
            box.Size = New Size(CInt(page.Width * PageScale), CInt(page.Height * PageScale))
            box.Location = New Point(10, y)
            box.Image = page
            uxPages.Controls.Add(box)
            y += box.Height + 10
        Next
        uxPageCount.Text = _pages.Count.ToString() & If(_pages.Count = 1, " page", " pages")
    End Sub

    Private Sub uxPrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxPrintButton.Click
        ' Printing needs an installed printer; without one the error is shown and the preview stays.
        Try
            _document.Print()
        Catch ex As Exception
            MessageForm.ShowMessageByKey(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(ErrorCodes.Default), "Error in printing report. " & ex.Message)
        End Try
    End Sub

    Private Sub uxCloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCloseButton.Click
        Me.Close()
    End Sub

    Private Sub ReportPreviewForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ReportPreviewForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _pages IsNot Nothing Then
            For Each page As Bitmap In _pages
                page.Dispose()
            Next
        End If
    End Sub

End Class
End Namespace
