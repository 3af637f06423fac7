' Provides the shared editing form for a single transaction that is opened from a main form
' holding income and expense grids. The constructor records the owner, the edit mode and the
' transaction type. The type setter picks the record code and the source grid. When the business
' object's parent form loads, its table is refilled from that grid. The Shown handler then limits
' the date picker to the selected period, moves to the parent's current transaction and starts
' editing or adding. Saves, deletes and navigation are reported back to the parent so its grids
' stay in step with this form.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports GTS.Library
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.Business
Imports FenlaBex.Business
Imports FenlaBex.Business.TransactionBO

Namespace FenlaBex
Public Class TransactionEditBase
    Inherits StandardForm

#Region " Private Storage"
    Private moParentForm As MainForm
    ''' <summary>
    ''' True from Load and ParentFormLoading until the end of the Shown handler; while it is set,
    ''' navigation is not pushed to the parent grid and the date Leave handler does nothing.
    ''' </summary>
    Private mbFirstLoad As Boolean = True
    ''' <summary>
    ''' Captured before the form is shown; the Shown handler reads it to decide between Edit, Add or
    ''' staying idle.
    ''' </summary>
    Private meEditMode As BusinessEditingState
    Private mnTransactionType As FenlaBexTransactionTypes
    ''' <summary>
    ''' Derived from the transaction type in the TransactionType setter and stamped onto new rows in
    ''' SetDefaultValues.
    ''' </summary>
    Private msRecordCode As String
    ''' <summary>
    ''' Parent grid whose rows seed the business object; set by the TransactionType setter and
    ''' Nothing for Tax, in which case LoadFromCallingGrid copies nothing.
    ''' </summary>
    Private moGridExControl As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' Set by DeleteRow and cleared by the form's AfterSave handler, so it only reads True while a
    ''' delete-triggered save is in progress.
    ''' </summary>
    Private mbDeleting As Boolean = False
#End Region

#Region " Constructors"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' parentForm is stored into a MainForm field, so the caller has to pass a MainForm.
    ''' </summary>
    Public Sub New(ByVal editMode As BusinessEditingState, ByVal transactionType As FenlaBexTransactionTypes, _
                    ByVal parentForm As System.Windows.Forms.Form)
        MyBase.New()

        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            Owner = parentForm
            ' This must run before TransactionType is assigned, because the TransactionType setter
            ' reads moParentForm's grids for Expense and Income.
            moParentForm = parentForm
            Me.EditMode = editMode
            Me.TransactionType = transactionType
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " Delete"
    ''' <summary>
    ''' Does nothing when the business object is empty; otherwise it marks the current data row
    ''' deleted and then saves immediately, with no separate confirm step.
    ''' </summary>
    Public Sub DeleteRow()
        If TransactionBO1.Count > 0 Then
            mbDeleting = True
            TransactionBO1.CurrentRow.Delete()
            TransactionBO1.Refresh()
            Save()
        End If
    End Sub
#End Region

    Private Sub TransactionEditBase_AfterSave(ByVal e As MicroFour.StrataFrame.Data.AfterSaveUndoByFormEventArgs) Handles Me.AfterSave
        mbDeleting = False
    End Sub

    Private Sub TransactionEditBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mbFirstLoad = True

        ' Item 0 gets a new image, and the custom New button is inserted right after it at index
        ' 1.
        ToolStrip.Items(0).Image = Global.Licensing.CommonIcons.document_plain_new
        Dim newToolStripButton As New ToolStripButton()
        With newToolStripButton
            ' The IsDirtyChanged handler looks the button up by this exact name.
            .Name = "uxNewToolStripButton"
            .Text = "New"
            .Visible = True
            .Enabled = True
            .Image = Global.Licensing.CommonIcons.documents_new
            .ToolTipText = "New"
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        End With
        ToolStrip.Items.Insert(1, newToolStripButton)

        ToolStrip.NewButtonText = "New"
        ToolStrip.DeleteButtonText = "Delete"
        ToolStrip.SaveButtonText = "Save"
        ToolStrip.UndoButtonText = "Restore"
    End Sub

    Private Sub TransactionEditBase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not IsNothing(moParentForm) Then
            ' A null PeriodStart falls back to DateTime.MinValue and a null PeriodEnd to the picker's last date.
            uxTransactionDate.MinDate = Common.NullSafeDate(moParentForm.SelectionBO.PeriodStart, DateTime.MinValue)
            ' Bounding the picker keeps a transaction date within the period selected on the
            ' parent form.
            uxTransactionDate.MaxDate = Common.NullSafeDate(moParentForm.SelectionBO.PeriodEnd, System.Windows.Forms.DateTimePicker.MaximumDateTime)

            '*********************************************************************************************
            'remember last selected row in the grid so it can be reselected when user had finished editing
            '*********************************************************************************************
            Me.NavigateToPrimaryKey(moParentForm.CurrentTransactionId)

            ' Idle leaves the record as navigated; Editing and Adding switch the form into that
            ' state after navigation, so an added row does not replace the located one.
            Select Case meEditMode
                Case BusinessEditingState.Idle
                    'Do nothing
                Case BusinessEditingState.Editing
                    Me.Edit()
                Case BusinessEditingState.Adding
                    Me.Add()
            End Select
        End If

        'Set focus to the form so user can press the shortcut buttonsand keys
        ToolStrip.Focus()

        'set our flag so we know the form is ready for the changedateto work
        mbFirstLoad = False
    End Sub

    ''' <summary>
    ''' Keyboard navigation only works while idle, so an unsaved edit cannot be left by paging. Alt
    ''' combinations are ignored. Ctrl+PageUp and Ctrl+PageDown jump to the first and last records.
    ''' PageUp and PageDown with no modifier step one record at a time, and Shift+PageUp or
    ''' Shift+PageDown do nothing.
    ''' </summary>
    Private Sub TransactionEditBase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Me.EditingState = BusinessEditingState.Idle Then
            If Not e.Alt Then
                If e.Control Then
                    Select Case e.KeyCode
                        Case System.Windows.Forms.Keys.PageUp
                            Me.NavigateFirst()
                        Case System.Windows.Forms.Keys.PageDown
                            Me.NavigateLast()
                    End Select
                ElseIf Not e.Shift Then
                    Select Case e.KeyCode
                        Case System.Windows.Forms.Keys.PageUp
                            Me.NavigatePrior()
                        Case System.Windows.Forms.Keys.PageDown
                            Me.NavigateNext()
                    End Select
                End If
            End If
        End If

    End Sub

#Region " Control Events"
    Private Sub uxAccountType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxAccountType.SelectedValueChanged
        ' The arguments match those supplied in ListPopulating, so the account list always holds
        ' accounts of the chosen type, sorted by description.
        uxAccount.Requery(CInt(uxAccountType.SelectedValue), "Description", False)
    End Sub

    Private Sub uxAccountType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxAccountType.Validated
        ' After the type changes the account list is requeried. If the previously chosen account
        ' value is not among the new list's rows, the account code is cleared so no account from
        ' another type is saved.
        If uxAccount.Text.Length > 0 Then
            Dim value As String = Convert.ToString(uxAccount.SelectedValue)
            Dim found As Boolean = False

            For Each drv As DataRowView In uxAccount.Items
                If drv(uxAccount.ValueMember).ToString() = value Then
                    found = True
                    Exit For
                End If
            Next

            If Not found Then
                TransactionBO1.AccountCode = ""
            End If
        End If

    End Sub


#End Region

    Private Sub uxSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxSaveButton.Click
        ' Rules are checked before saving, and the dialog closes with OK only on a successful
        ' save; on failure the form stays open.
        If TransactionBO1.CheckRulesOnRow(True) = True Then
            If Me.Save() = SaveUndoResult.Success Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub uxCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCancelButton.Click
        ' Only the current row is reverted, leaving other rows in the collection as they were.
        TransactionBO1.Undo(BusinessUndoType.CurrentRowOnly)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#Region " Populating the Account field"
    Private Sub uxAccount_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles uxAccount.ListPopulating
        ' Parameters are positional: account type id, sort column, then a flag, in the same order
        ' as the Requery call.
        e.Parameters(0).Value = CInt(uxAccountType.SelectedValue)
        e.Parameters(1).Value = "Description"
        e.Parameters(2).Value = False
    End Sub

#End Region

    Private Sub TransactionBO1_AfterSave(ByVal e As MicroFour.StrataFrame.Data.AfterSaveUndoEventArgs) Handles TransactionBO1.AfterSave
        'refresh grid to show the new record and total bar at bottom
        moParentForm.UpdateGridCurrentRow(TransactionBO1)

        ' The state is still Adding at this point, so a newly added row is focused in the parent
        ' grid for this transaction type, while an edited row is only refreshed.
        If EditingState = BusinessEditingState.Adding Then
            'make sure grid that was add to has record focus
            moParentForm.GridNavigateByPrimaryKey(TransactionBO1.TransactionID, mnTransactionType)
        End If
    End Sub

    Friend Sub OnBusinessBeforeDelete(ByVal e As MicroFour.StrataFrame.Business.BeforeDeleteEventArgs) Handles TransactionBO1.BeforeDelete
        ' The business object's own delete is always cancelled, and the parent form performs the
        ' deletion instead.
        e.Cancel = True
        moParentForm.DeleteCurrentTransaction()
    End Sub

    Private Sub TransactionBO1_BeforeSave(ByVal e As MicroFour.StrataFrame.Data.BeforeSaveUndoEventArgs) Handles TransactionBO1.BeforeSave
        'here we check if the date selected is within a lodged period
        'if it is then we prompt the user that this action is changing
        'their locked financial report
        If moParentForm.IsDateInLodgedPeriod(Common.NullSafeDate(TransactionBO1.TransactionDate, DateTime.MinValue)) Then
            ' Anything other than Yes, including OK, cancels the save; a null date is tested as
            ' DateTime.MinValue.
            If ShowMessageByKey(BusinessMessages.BUS_MSG_3237, "adding", "reinstating") <> MicroFour.StrataFrame.Messaging.MessageFunctionType.Info_OKCancel_Yes Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub TransactionBO1_IsDirtyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransactionBO1.IsDirtyChanged
        If ToolStrip.Items.Item("uxNewToolStripButton") IsNot Nothing Then
            ' New stays disabled while the record has unsaved changes, so a pending edit cannot be
            ' abandoned by starting a new record.
            ToolStrip.Items.Item("uxNewToolStripButton").Enabled = Not TransactionBO1.IsDirty
        End If
    End Sub

    Private Sub TransactionBO1_Navigated(ByVal e As MicroFour.StrataFrame.Business.NavigatedEventArgs) Handles TransactionBO1.Navigated
        If Not mbFirstLoad Then
            ' Skipped while loading and when the collection is empty, since TransactionID would
            ' have no row to read.
            If TransactionBO1.Count <> 0 AndAlso Not IsNothing(moParentForm) Then
                moParentForm.GridNavigateByPrimaryKey(TransactionBO1.TransactionID, TransactionType)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called when a record is added through one grid (income or expense)
    ''' and then to get record added to the other grid (Income Tax)
    ''' As we dont know which of two grids transaction is getting added
    ''' to, we normalise the business object collection
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub LoadFromCallingGrid()

        ' For example, with a grid of 3 rows the table is cleared and 3 new rows are built column
        ' by column. A value that is Nothing or has an empty string form is stored as DBNull.
        ' AcceptChanges then marks all rows unchanged, so the copies are not treated as inserts on
        ' the next save.
        If moGridExControl IsNot Nothing AndAlso moGridExControl.RowCount > 0 Then
            TransactionBO1.CurrentDataTable.Rows.Clear()
            For i As Integer = 0 To moGridExControl.RowCount - 1
                Dim tmp_bo As TransactionBO = CType(moGridExControl.GetRow(i).DataRow, TransactionBO)
                Dim dr As DataRow = TransactionBO1.CurrentDataTable.NewRow()
                Dim oFieldValue As Object
                For Each col As DataColumn In TransactionBO1.CurrentDataTable.Columns()
                    oFieldValue = tmp_bo.Item(col.ColumnName)
                    If Not oFieldValue Is Nothing Then
                        If oFieldValue.ToString().Length > 0 Then
                            dr.Item(col.ColumnName) = oFieldValue
                        Else
                            dr.Item(col.ColumnName) = System.DBNull.Value
                        End If
                    Else
                        dr.Item(col.ColumnName) = System.DBNull.Value
                    End If
                Next col
                TransactionBO1.CurrentDataTable.Rows.Add(dr)
            Next i
            TransactionBO1.CurrentDataTable.AcceptChanges()
        End If

    End Sub

    Private Sub TransactionBO1_ParentFormLoading() Handles TransactionBO1.ParentFormLoading
        ' Raised before Load, so the flag is already set when navigation events fire during the
        ' copy.
        mbFirstLoad = True

        LoadFromCallingGrid()

    End Sub

    Private Sub TransactionBO1_SetDefaultValues() Handles TransactionBO1.SetDefaultValues
        TransactionBO1.RecordType = msRecordCode
        ' Tax takes the income account group plus the default invoice account, while Expense and
        ' Income set only their own group; the tax code default applies to every type.
        Select Case mnTransactionType
            Case FenlaBexTransactionTypes.Expense
                TransactionBO1.AccountGroup = UserSettings.DefaultAccTypeExpense
            Case FenlaBexTransactionTypes.Income
                TransactionBO1.AccountGroup = UserSettings.DefaultAccTypeIncome
            Case FenlaBexTransactionTypes.Tax
                TransactionBO1.AccountGroup = UserSettings.DefaultAccTypeIncome
                TransactionBO1.AccountCode = UserSettings.DefaultAccInvoice
        End Select
        TransactionBO1.TaxCode = UserSettings.DefaultTaxCode
    End Sub

#Region " Primary Key Property Handlers"
    Public Property EditMode() As BusinessEditingState
        Get
            Return meEditMode
        End Get
        Set(ByVal Value As BusinessEditingState)
            meEditMode = Value
        End Set
    End Property

    Public Property Deleting() As Boolean
        Get
            Return mbDeleting
        End Get
        Set(ByVal Value As Boolean)
            mbDeleting = Value
        End Set
    End Property

    Public Property CallingForm() As MainForm
        Get
            Return moParentForm
        End Get
        Set(ByVal Value As MainForm)
            moParentForm = Value
        End Set
    End Property

    Public Property TransactionType() As FenlaBexTransactionTypes
        Get
            Return mnTransactionType
        End Get
        Set(ByVal Value As FenlaBexTransactionTypes)
            mnTransactionType = Value
            ' Changing the type also re-points the source grid, so moParentForm must already be
            ' set when this runs for Expense or Income.
            msRecordCode = BusinessSettings.GetRecordCodeFromTransactionType(Value)
            Select Case mnTransactionType
                Case FenlaBexTransactionTypes.Expense
                    moGridExControl = moParentForm.uxGridExpenses
                Case FenlaBexTransactionTypes.Income
                    moGridExControl = moParentForm.uxGridIncome
                Case FenlaBexTransactionTypes.Tax
                    'no gridex control
                    moGridExControl = Nothing
            End Select
        End Set
    End Property
#End Region

#Region " Menu bar Cut, Copy, and Paste Context Menu - initiated from right mouse click over fields"


    Protected Sub ContextMenuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuPaste.Click
        ' The context menu actions only act when a TextBox has focus, so they do nothing over
        ' other controls.
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).Paste()
        End If
    End Sub
    Protected Sub ContextMenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuCopy.Click
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).Copy()
        End If
    End Sub
    Protected Sub ContextMenuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuCut.Click
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            DirectCast(Me.ActiveControl, System.Windows.Forms.TextBox).Cut()
        End If

    End Sub
#End Region

    Private Sub uxTransactionDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxTransactionDate.Leave
        ' Blank or unparsable text is left alone; a valid date typed into the picker is pushed
        ' into BindableValue when focus leaves, but only while editing or adding.
        If Not mbFirstLoad AndAlso Me.EditingState <> BusinessEditingState.Idle Then
            If Trim(uxTransactionDate.Text).Length <> 0 AndAlso IsDate(uxTransactionDate.Text) Then
                uxTransactionDate.BindableValue = Common.NullSafeDate(uxTransactionDate.Text, DateTime.MinValue)
            End If
        End If
    End Sub
End Class
End Namespace
