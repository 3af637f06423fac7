Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Messaging

Namespace FenlaBex
Partial Public Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region "Properties"

    ''' <summary>
    ''' Gets the Id of the current transactions
    ''' </summary>
    ''' <value>public int</value>
    ''' <returns>Current expense Id</returns>
    Public ReadOnly Property CurrentTransactionId() As Integer
        Get
            ' Returns -1 when the selected tab is neither transaction tab or its grid has no rows,
            ' so callers must treat -1 as "no transaction selected".
            Select Case Me.uxTabMain.SelectedTab.Name

                Case Me.uxTabPageExpense.Name
                    If Me.uxGridExpenses.RowCount > 0 Then
                        ' The Id is read from the current grid row's Id cell, not from ExpenseBO,
                        ' so it follows the row the user has highlighted.
                        Return CInt(Me.uxGridExpenses.CurrentRow.Cells(BusinessConstants.IdRowDisplayName).Value)
                    Else
                        Return -1
                    End If

                Case Me.uxTabPageIncome.Name
                    If Me.uxGridIncome.RowCount > 0 Then
                        Return CInt(Me.uxGridIncome.CurrentRow.Cells(BusinessConstants.IdRowDisplayName).Value)
                    Else
                        Return -1
                    End If

                Case Else
                    Return -1

            End Select
        End Get
    End Property

#End Region

#Region "Events"

    ''' <summary>
    ''' Refresh the grid on the income tab after the save
    ''' </summary>
    Private Sub HandleAfterSave(ByVal e As MicroFour.StrataFrame.Data.AfterSaveUndoEventArgs) Handles SelectionBO.AfterSave

        ' Use a small function to refresh the main page data
        RefreshTransactions()

    End Sub

    ''' <summary>
    ''' Save the selection if it is required
    ''' </summary>
    Private Sub SaveSelectionIfDirty(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionBO.PeriodEndChanged

        ' Saves only when there is an unsaved change and a period end is set. A successful save
        ' raises AfterSave, which refreshes the transaction lists.
        If Me.SelectionBO.IsDirty And Not IsNothing(Me.SelectionBO.PeriodEnd) Then
            Me.SelectionBO.Save()
        End If

    End Sub

    ''' <summary>
    ''' Handle the after expense delete event
    ''' </summary>
    Private Sub HandleExpenseDeleted(ByVal e As MicroFour.StrataFrame.Business.AfterDeleteEventArgs) Handles ExpenseBO.AfterDelete

        ' Do we have an active form
        If Not IsNothing(_activeChildForm) Then

            ' Yes, so call the search route in that form.
            CallByName(_activeChildForm, "SearchData", CallType.Method)

        Else

            ' No, perform the regular search
            Me.ExpenseBO.Save()
            ' The delete is saved first and the expense list is reloaded afterwards, so the grid
            ' no longer shows the removed row.
            RefreshExpenses()

        End If

        ' This runs in both branches, after the list has changed, so the buttons match the rows
        ' that remain.
        UpdateButtonStates()

    End Sub

    ''' <summary>
    ''' Handle the after income delete event
    ''' </summary>
    Private Sub HandleIncomeDeleted(ByVal e As MicroFour.StrataFrame.Business.AfterDeleteEventArgs) Handles IncomeBO.AfterDelete

        ' Do we have an active form
        If Not IsNothing(_activeChildForm) Then

            ' Yes, so call the search route in that form.
            CallByName(_activeChildForm, "SearchData", CallType.Method)

        Else

            ' No, perform the regular search
            Me.IncomeBO.Save()

        End If

        UpdateButtonStates()

    End Sub

    ''' <summary>
    ''' Handle the before expense delete event
    ''' </summary>
    Private Sub HandleExpenseBeforeDelete(ByVal e As MicroFour.StrataFrame.Business.BeforeDeleteEventArgs) Handles ExpenseBO.BeforeDelete
        ' ConfirmDeleteTransaction must return True when the delete should be stopped, because its
        ' result is assigned straight to e.Cancel.
        e.Cancel = ConfirmDeleteTransaction()
    End Sub

    ''' <summary>
    ''' Handle the before income delete event
    ''' </summary>
    Private Sub HandleIncomeBeforeDelete(ByVal e As MicroFour.StrataFrame.Business.BeforeDeleteEventArgs) Handles IncomeBO.BeforeDelete
        ' Same rule as for expenses: a True result cancels the income delete.
        e.Cancel = ConfirmDeleteTransaction()
    End Sub

#End Region

#Region "Reports Menu"

    ''' <summary>
    ''' Load the reports menu from information stored in an XML document
    ''' </summary>
    Private Sub LoadReportsMenu()

        ' Any failure while reading the resource or building the menu shows a message instead of
        ' throwing. The menu may then be only partly filled.
        Try

            ' Load the dataset from the embedded resource file
            _dataSet = ResourceHelper.GetEmbeddedXmlResourceDataset(BusinessConstants.ReportConfigurationResource, XmlReadMode.ReadSchema)

            ' Get the tables out
            Dim dataTable As DataTable = _dataSet.Tables.Item(1)

            ' Create a couple of views using the tables
            Dim view As DataView = dataTable.DefaultView
            Dim subLinksView As DataView = dataTable.DefaultView

            ' Which report is visible?
            If Me.ToolsReportDesignerMenuItem.Checked Then

                ' Designer Reports
                view.RowFilter = String.Concat(FenlaBex.Base.DataColumns.Developer.ColumnName, " = true")

            Else

                ' User Reports
                view.RowFilter = String.Concat(FenlaBex.Base.DataColumns.Visible.ColumnName, " = true")

            End If

            ' Sort the menu by the group key
            view.Sort = FenlaBex.Base.DataColumns.GroupKey.ColumnName

            With Me.ReportsThemedLinkMenu

                ' Clear any current items
                .ItemCollection.Clear()

                'loop through the groups and create headings and the link items
                For Each drv As DataRowView In view

                    Dim item As ThemedLinkMenuItem = CreateMenuItem(drv)

                    .ItemCollection.Add(item)

                    ' These are the links in the menu
                    Dim group As String = item.GroupKey
                    ' Sub-links are the rows that share the heading's group key, which includes
                    ' the heading's own row.
                    subLinksView.RowFilter = FenlaBex.Base.DataColumns.GroupKey.ColumnName & " = '" & group & "'"

                    'get all the subgroups for the main group
                    For Each subRow As DataRowView In subLinksView

                        Dim subItem As ThemedLinkMenuItem = CreateMenuItem(subRow)
                        ' Sub-links in this menu all get the blank bullet image. The setup menu
                        ' below does not set one.
                        subItem.ItemImage = Licensing.CommonIcons.bullet_blank
                        item.SubLinks.Add(subItem)

                    Next

                Next

                ' Reset the filter
                _dataSet.Tables.Item(1).DefaultView.RowFilter = ""

                ' Copies the headings, each followed by its sub-links, into _reportMenuItems in
                ' menu order.
                For Each item As ThemedLinkMenuItem In Me.ReportsThemedLinkMenu.ItemCollection
                    Me._reportMenuItems.Add(item)
                    If item.SubLinks.Count > 0 Then
                        For Each itemsublinks As ThemedLinkMenuItem In item.SubLinks
                            Me._reportMenuItems.Add(itemsublinks)
                        Next
                    End If
                Next

            End With

        Catch ex As Exception
            ' The message key is the display value of the UnknownBusinessError code. The
            ' reading-messages text and the exception message fill its single argument.
            MessageForm.ShowMessageByKey(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(FenlaBex.Base.ErrorCodes.UnknownBusinessError), New Object() {FenlaBex.Base.Resources.InternalErrors.ReadingMessages + ex.Message})
        End Try

    End Sub

    ''' <summary>
    ''' Load the setup reports menu from information stored in an XML document
    ''' </summary>
    Private Sub LoadSetupReportsMenu()

        ' The setup resource is read with XmlReadMode.Auto, while the reports resource uses
        ' ReadSchema. Because this read and the table lookup are outside the Try, a failure here
        ' goes to the caller instead of the message box.
        Dim dataSet As DataSet = ResourceHelper.GetEmbeddedXmlResourceDataset(BusinessConstants.SetupConfigurationResource, XmlReadMode.Auto)
        ' Index 1 is the second table of the dataset. The first table is not used for the menu.
        Dim dataTable As DataTable = dataSet.Tables(1)

        Try

            Dim rptView As DataView = dataTable.DefaultView
            Dim subLinksView As DataView = dataTable.DefaultView

            ' Setup the filters for the main view.
            rptView.RowFilter = String.Concat(FenlaBex.Base.DataColumns.Developer.ColumnName, " = true")

            With Me.ReportsThemedLinkMenu
                'clear any current items
                .ItemCollection.Clear()

                'loop through the groups and create headings and the link items
                For Each drv As DataRowView In rptView

                    Dim item As ThemedLinkMenuItem = CreateMenuItem(drv)

                    'add the item to the link menu
                    .ItemCollection.Add(item)

                    'these are the links in the menu
                    Dim group As String = item.GroupKey

                    ' Same group filter as in LoadReportsMenu: each heading collects every row
                    ' with its group key.
                    subLinksView.RowFilter = FenlaBex.Base.DataColumns.GroupKey.ColumnName & " = '" & group & "'"

                    'get all the subgroups for the main group
                    For Each subRow As DataRowView In subLinksView

                        Dim subItem As ThemedLinkMenuItem = CreateMenuItem(subRow)

                        'add the subitem
                        item.SubLinks.Add(subItem)
                    Next
                Next
            End With

        Catch ex As Exception
            MessageForm.ShowMessageByKey(MicroFour.StrataFrame.Tools.Common.GetEnumDisplayValue(FenlaBex.Base.ErrorCodes.UnknownBusinessError), New Object() {FenlaBex.Base.Resources.InternalErrors.ReadingMessages + ex.Message})
        End Try

    End Sub

#End Region

End Class
End Namespace
