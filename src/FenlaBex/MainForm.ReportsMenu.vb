' Builds and drives the themed reports menu and the main form's load, show and close handling.
' Each menu item's Key joins Grp, Sub and Key with colons, and FindReportRow splits it back to
' find the matching row in the second table of _dataSet, which supplies the report code and help
' text. Arrow keys move a "TopItem" marker, kept in a sub-link's GroupKey and shown by a green
' bullet, through the active group's sub-links, wrapping into the next or previous group at either
' end. Enter or a click runs the marked or clicked report through ReportEngine. Closing may offer
' a backup, and it either saves SelectionBO or cancels the close.
Imports System.Collections.ObjectModel
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Messaging
Imports FenlaBex.Business
Imports FenlaBex.Base
Imports FenlaBex.Reporting

Namespace FenlaBex
Partial Public Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region " Properties "
#End Region

#Region " Global key definitions "
#End Region

#Region " Menu Reports Data "

#Region " Themed Menu design methods "

    ''' <summary>
    ''' Builds one menu entry from a report map row; null columns become empty strings, so a row
    ''' with no Sub still yields a key such as "A::B".
    ''' </summary>
    Private Function CreateMenuItem(ByVal reportRow As DataRowView) As ThemedLinkMenuItem
        Dim groupMenuItem As New ThemedLinkMenuItem
        With groupMenuItem
            .ItemType = LinkMenuItemType.Item
            .GroupKey = GTS.Library.Common.NullSafeString(reportRow("Grp"), "")
            ' The key has three colon-separated parts to match the Grp,Sub,Key sort used by
            ' FindReportRow, so Grp "A", Sub "S" and Key "B" give "A:S:B".
            .Key = GTS.Library.Common.NullSafeString(reportRow("Grp"), "") & ":" & GTS.Library.Common.NullSafeString(reportRow("Sub"), "") & ":" & GTS.Library.Common.NullSafeString(reportRow("Key"), "")
            .Title = GTS.Library.Common.NullSafeString(reportRow("Title"), "")
            .Visible = True
            .Enabled = True
        End With
        Return groupMenuItem
    End Function

    Private Sub ReportsMenuGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportsThemedLinkMenu.GotFocus
        Dim groupMenuItem As ThemedLinkMenuItem = ReportsThemedLinkMenu.ActiveItem
    End Sub

    ''' <summary>
    ''' Returns the active group's sub-link whose GroupKey is "TopItem", which is the marker set by
    ''' keyboard navigation and by RunSelectedReport; returns Nothing if no group is active or
    ''' nothing is marked.
    ''' </summary>
    Private Function GetSelectedSubItem() As ThemedLinkMenuItem
        If ReportsThemedLinkMenu.ActiveItem Is Nothing Then Return Nothing
        Dim groupMenuItem As ThemedLinkMenuItem = ReportsThemedLinkMenu.ActiveItem
        Dim index As Integer = -1
        For Each childMenuItem As ThemedLinkMenuItem In groupMenuItem.SubLinks()
            If childMenuItem.GroupKey = "TopItem" Then
                index = groupMenuItem.SubLinks.IndexOf(childMenuItem)
                Exit For
            End If
        Next
        If index > -1 Then
            Return groupMenuItem.SubLinks(index)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Handles Enter and the Up/Down arrows for the reports menu, moving the "TopItem" marker and
    ''' refreshing the help text for the newly marked report.
    ''' </summary>
    Private Sub ReportsMenuPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ReportsThemedLinkMenu.PreviewKeyDown
        ' set focus to where it should be
        Dim primaryItem As ThemedLinkMenuItem = Nothing
        Dim GroupKey As Integer = -1
        Dim SubKey As Integer = -1
        Dim RootKey As Integer = -1
        ' Nothing to navigate before any report items have been loaded.
        If _reportMenuItems.Count = 0 Then Return
        ' Makes the first group active when none is, so the arrow handling below always has an
        ' ActiveItem to work from.
        If ReportsThemedLinkMenu.ActiveItem Is Nothing Then ReportsThemedLinkMenu.ItemCollection(0).State = LinkMenuItemState.Active
        If e.KeyCode = Keys.Enter Then
            ' run the report highlighted
            RunSelectedReport(GetSelectedSubItem)
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            primaryItem = ReportsThemedLinkMenu.ActiveItem
            ' Both candidates are worked out first; the group index is only used when the sub
            ' index reports -1, meaning the move ran past the end of the current group.
            RootKey = GetNextTopIndex(primaryItem, e)
            SubKey = GetNextSubIndex(primaryItem, e)
            If SubKey > -1 Then
                For Each menuItem As ThemedLinkMenuItem In ReportsThemedLinkMenu.ActiveItem.SubLinks
                    menuItem.State = LinkMenuItemState.Normal
                Next
            Else
                ' have we jumped to a new root
                If GroupKey <> RootKey And RootKey > -1 Then
                    For Each menuItem As ThemedLinkMenuItem In Me.ReportsThemedLinkMenu.ItemCollection
                        menuItem.State = LinkMenuItemState.Normal
                    Next
                    Dim rootMenuItem As ThemedLinkMenuItem = ReportsThemedLinkMenu.ItemCollection(RootKey)
                    rootMenuItem.State = LinkMenuItemState.Active
                    primaryItem = rootMenuItem
                    If e.KeyCode = Keys.Down Then
                        SubKey = 0
                    ElseIf e.KeyCode = Keys.Up Then
                        SubKey = primaryItem.SubLinks.Count - 1
                    End If
                    ' remove highlight
                    For Each menuItem As ThemedLinkMenuItem In ReportsThemedLinkMenu.ActiveItem.SubLinks
                        menuItem.State = LinkMenuItemState.Normal
                    Next
                End If

            End If
            ' save new key. this is saved so if the report menu shows back up - it shows you were before
            _lastSelectedIndex = SubKey
            ' highlight the new selection
            If primaryItem.SubLinks(SubKey) IsNot Nothing Then
                ' remove highlight 
                For Each menuItem As ThemedLinkMenuItem In ReportsThemedLinkMenu.ActiveItem.SubLinks
                    menuItem.ItemImage = Licensing.CommonIcons.bullet_blank
                    menuItem.GroupKey = ""
                Next
                primaryItem.SubLinks(SubKey).ItemImage = Licensing.CommonIcons.bullet_ball_glass_green
                primaryItem.SubLinks(SubKey).GroupKey = "TopItem"
                uxMenuHelp.Text = LookupReportValue("pnlHelp", primaryItem.SubLinks(SubKey).Key)
            End If
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Returns the group index next to primaryMenuItem, wrapping at both ends: with 3 groups, Down
    ''' from index 2 gives 0 and Up from index 0 gives 2. Any other key returns -1.
    ''' </summary>
    Private Function GetNextTopIndex(ByVal primaryMenuItem As ThemedLinkMenuItem, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) As Integer
        Dim RootKey As Integer = -1
        Dim index As Integer
        index = ReportsThemedLinkMenu.ItemCollection.IndexOf(primaryMenuItem)

        If e.KeyCode = Keys.Down Then
            If index < ReportsThemedLinkMenu.ItemCollection.Count - 1 Then
                RootKey = index + 1
            Else
                RootKey = 0
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If index > 0 Then
                RootKey = index - 1
            Else
                RootKey = ReportsThemedLinkMenu.ItemCollection.Count - 1
            End If
        End If
        Return RootKey
    End Function

    ''' <summary>
    ''' Returns the sub-link index next to the marked one, or -1 when the move would leave the
    ''' group. With 4 sub-links and the marker at 1, Down gives 2; with the marker at 3, Down gives
    ''' -1. With no marker, GroupIndex stays -1, so Down gives 0 and Up gives -1.
    ''' </summary>
    Private Function GetNextSubIndex(ByVal primaryMenuItem As ThemedLinkMenuItem, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) As Integer
        If primaryMenuItem Is Nothing Then Return Nothing
        Dim GroupIndex As Integer = -1
        Dim SubKey As Integer = -1
        ' The loop does not stop at the first match, so if several sub-links are marked, the last
        ' one counts.
        For Each menuItem As ThemedLinkMenuItem In primaryMenuItem.SubLinks
            If menuItem.GroupKey = "TopItem" Then
                GroupIndex = primaryMenuItem.SubLinks.IndexOf(menuItem)
            End If
        Next
        If e.KeyCode = Keys.Down Then
            If GroupIndex < primaryMenuItem.SubLinks.Count - 1 Then
                SubKey = GroupIndex + 1
            Else
                SubKey = -1
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If GroupIndex > 0 Then
                SubKey = GroupIndex - 1
            Else
                SubKey = -1
            End If
        End If
        Return SubKey
    End Function

    Private Function IndexOfKey(ByVal menuItem As ThemedLinkMenuItem, ByVal subMenuItems As ThemedLinkMenuItemCollection) As Integer
        Dim childMenuItem As ThemedLinkMenuItem
        For Each childMenuItem In subMenuItems
            If menuItem.Key = childMenuItem.Key Then
                Exit For
            End If
        Next
    End Function

    Private Function ContainsKey(ByVal menuItem As ThemedLinkMenuItem, ByVal subMenuItems As ThemedLinkMenuItemCollection) As Integer
        Dim childMenuItem As ThemedLinkMenuItem
        For Each childMenuItem In subMenuItems
            If menuItem.Key = childMenuItem.Key Then
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Runs the report behind a sub-link; group headers and Nothing are ignored. The mode defaults
    ''' to preview, but Design overrides it whenever the Tools report designer item is checked.
    ''' </summary>
    Private Sub RunSelectedReport(ByVal reportMenuItem As ThemedLinkMenuItem, Optional ByVal mode As PrintModes = PrintModes.PrintToPreview)
        If reportMenuItem Is Nothing Then Exit Sub

        If Not reportMenuItem.IsSubItem Then Exit Sub

        Try
            ' An empty code means the key has no map row or the row has no code, and nothing is
            ' run; a code that is not numeric makes CInt throw, and the Catch reports it.
            Dim reportCode As String = LookupReportValue("ReportCode", reportMenuItem.Key)
            If reportCode.Length > 0 Then
                ' Moves the marker to the report being run so that keyboard navigation continues
                ' from it afterwards.
                For Each menuItem As ThemedLinkMenuItem In ReportsThemedLinkMenu.ActiveItem.SubLinks
                    menuItem.ItemImage = Licensing.CommonIcons.bullet_blank
                    menuItem.GroupKey = ""
                Next
                reportMenuItem.ItemImage = Licensing.CommonIcons.bullet_ball_glass_green
                reportMenuItem.GroupKey = "TopItem"
                ' Repaints before the report starts so the new marker and the wait cursor are
                ' visible while it runs.
                Me.Refresh()
                ReportsThemedLinkMenu.Cursor = Cursors.WaitCursor
                Me.Cursor = Cursors.WaitCursor
                Dim mde As PrintModes
                If ToolsReportDesignerMenuItem.Checked Then
                    mde = PrintModes.Design
                Else
                    mde = mode
                End If
                ReportEngine.RunReport(CInt(reportCode), mde, Me)
            End If
        Catch ex As Exception
            MessageForm.ShowMessageByKey(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(ErrorCodes.Default), "Error in running Report. " & ex.Message)
        Finally
            ' The Finally resets both cursors on every path, including when no report code was
            ' found.
            ReportsThemedLinkMenu.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ReportsMenuItemClick(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuClickEventArgs) Handles ReportsThemedLinkMenu.ItemClicked
        RunSelectedReport(e.Item)
    End Sub

#End Region

    ''' <summary>
    ''' Finds the report map row for a colon-joined menu key. Split of "A:S:B" gives {"A","S","B"},
    ''' which DataView.Find matches against the Grp, Sub and Key sort columns in that order. Returns
    ''' Nothing when no row matches.
    ''' </summary>
    Private Function FindReportRow(ByVal keyValue As String) As DataRowView
        Dim keyArr() As String = Split(keyValue, ":")
        Dim reportMapView As DataView
        reportMapView = _dataSet.Tables(1).DefaultView
        ' Find only works on the view's current sort, so the sort is set on every call in case the
        ' shared DefaultView was re-sorted elsewhere.
        reportMapView.Sort = "Grp,Sub,Key"
        Dim reportMapRowID As Integer = reportMapView.Find(keyArr)
        If reportMapRowID > -1 Then
            Return reportMapView.Item(reportMapRowID)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reads one column from the row for a menu key: it returns an empty string when no row matches
    ''' or the value is null, and Nothing if the lookup throws.
    ''' </summary>
    Private Function LookupReportValue(ByVal columnName As String, ByVal keyValue As String) As String
        Try
            Dim mapViewRow As DataRowView = FindReportRow(keyValue)
            If Not mapViewRow Is Nothing Then
                Return GTS.Library.Common.NullSafeString(mapViewRow(columnName), "")
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' On every mouse move, shows the help text for the hovered entry. For each group in turn, a
    ''' hot group header or its first hot sub-link supplies the key, and the scan stops at the first
    ''' key found.
    ''' </summary>
    Private Sub UpdateMenuHelp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ReportsThemedLinkMenu.MouseMove
        Dim keyValue As String = String.Empty
        For Each menuItem As ThemedLinkMenuItem In Me.ReportsThemedLinkMenu.ItemCollection
            If menuItem.State = LinkMenuItemState.Hot Then
                keyValue = menuItem.Key
            Else
                For Each subMenuItem As ThemedLinkMenuItem In menuItem.SubLinks
                    If subMenuItem.State = LinkMenuItemState.Hot Then
                        keyValue = subMenuItem.Key
                        Exit For
                    End If
                Next
            End If
            If keyValue.Length > 0 Then
                uxMenuHelp.Text = LookupReportValue("pnlHelp", keyValue)
                Exit For
            Else
                ' The help is cleared while the scan finds nothing hot, so moving off the menu
                ' items leaves the panel empty.
                uxMenuHelp.Text = String.Empty
            End If
        Next
    End Sub

#End Region

#Region " Close down on Exit (crash protected) "

    Private Sub MainFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _activityStatement.Dispose()
    End Sub

    ''' <summary>
    ''' The close goes ahead only when ConfirmLoseData ends up True; otherwise e.Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub MainFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' display pending changes are present in any object
        Dim ConfirmLoseData As Boolean = False
        If UserSettings.BackupOnExit = True Then
            Dim result As MessageFunctionType = MessageFunctionType.Help
            If AppSettings.SingleDatabase Then
                ' In single-database mode, the prompt chosen depends on whether a last backup date
                ' exists.
                If SelectionBO.LastBackupDate Is Nothing Then
                    result = ShowMessageByKey("MBtSDn", SelectionBO.LastBackupDate)
                Else
                    result = ShowMessageByKey("MBtSD", SelectionBO.LastBackupDate)
                End If
            Else
                result = ShowMessageByKey("MBtMD", SelectionBO.LastBackupDate)
            End If
            ' Cancel runs BackupData(False) and lets the form close only if that returns True;
            ' Ignore closes without a backup; No, or any other result, leaves ConfirmLoseData
            ' False and keeps the form open.
            Select Case result
                Case MessageFunctionType.Cancel
                    If BackupData(False) Then
                        ConfirmLoseData = True
                    Else
                        ConfirmLoseData = False
                    End If
                Case MessageFunctionType.Ignore
                    ConfirmLoseData = True
                Case MessageFunctionType.No
                    ConfirmLoseData = False
            End Select
        Else
            ' Without backup-on-exit, only a Cancel answer to the prompt allows the close.
            ConfirmLoseData = (ShowMessageByKey("MBtSC") = MessageFunctionType.Cancel)
        End If

        If ConfirmLoseData Then
            ' Pending SelectionBO changes are saved only once closing is confirmed.
            If SelectionBO.IsDirty Then
                SelectionBO.Save()
            End If
        Else
            e.Cancel = True
            Exit Sub
        End If

    End Sub
#End Region

#Region " Form Action "

    ''' <summary>
    ''' Loads settings and business data, then refreshes the controls that depend on them; the
    ''' Requery and visibility calls come after the Fill calls.
    ''' </summary>
    Private Sub LoadData()
        Me.Cursor = Cursors.WaitCursor
        UserSettings.LoadAllSettings()
        UpdateFormTitle()
        AccountBO.FillAll(True)
        SelectionBO.FillAll()
        ExpenseBO.FillByTypeIncludingSelection(TransactionBO.FenlaBexTransactionTypes.Expense, "")
        IncomeBO.FillByTypeIncludingSelection(TransactionBO.FenlaBexTransactionTypes.Income, "")
        TaxYearBO.FillAll()
        uxCurrentTaxYear.Requery()
        uxPeriodMonth.Requery()
        uxPeriodQuarter.Requery()
        UpdatePeriodControlVisibility()
        UpdateButtonVisibility()
        ' A failed step leaves the cursor to MainFormLoad's error handling, which resets it.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prepares the form in order: theme, designer menu visibility, reports menu, data, grid
    ''' columns and help topics, then file menu visibility and the startup splash.
    ''' </summary>
    Private Sub MainFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            MicroFour.StrataFrame.UI.Windows.Forms.ApplicationTheme.LoadCustomTheme(GetType(FenlaBexTheme))
            MicroFour.StrataFrame.UI.Windows.Forms.ApplicationTheme.Theme = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeName.Custom
            ' The report designer menu item, which switches RunSelectedReport into Design mode, is
            ' offered only while a debugger is attached.
            If System.Diagnostics.Debugger.IsAttached Then
                ToolsReportDesignerMenuItem.Visible = True
            Else
                ToolsReportDesignerMenuItem.Visible = False
            End If
            LoadReportsMenu()
            LoadData()
            ConfigureGridColumns()
            ApplyHelpTopics()

            ' New, Open and Save As are hidden in single-database mode.
            If AppSettings.SingleDatabase Then
                FileOpenMenuItem.Visible = False
                FileSaveAsMenuItem.Visible = False
                FileNewMenuItem.Visible = False
                ToolStripSeparator1.Visible = False
            Else
                FileOpenMenuItem.Visible = True
                FileSaveAsMenuItem.Visible = True
                FileNewMenuItem.Visible = True
                ToolStripSeparator1.Visible = True
            End If

            If Not AppMain.StartupSplash Is Nothing Then
                AppMain.StartupSplash.Close()
                AppMain.StartupSplash.Dispose()
                ' Lets the pending messages from closing the splash be processed before the form
                ' carries on.
                Application.DoEvents()
            End If
            ' _loading is cleared only when the whole load succeeds; after an exception it keeps
            ' its earlier value.
            _loading = False

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageForm.ShowMessageByKey(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(ErrorCodes.Default), "Error in loading form. " & ex.Message)
        End Try
    End Sub

    Private Sub MainFormShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        uxTabMain.Focus()
        Cursor.Current = Cursors.Default
        ' On the first start, the help table of contents opens once, and the flag is then cleared
        ' so it does not open again.
        If AppSettings.FirstStart Then
            FenlaBex.Base.Common.ShowHelp(HelpNavigator.TableOfContents, CStr(10000010))
            FenlaBex.Base.AppSettings.FirstStart = False
        End If
    End Sub

#End Region

End Class
End Namespace
