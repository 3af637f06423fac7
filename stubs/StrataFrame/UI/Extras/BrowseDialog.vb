' Stand-in for the StrataFrame browse dialog: a component that opens a search form on the table of
' a business object type, runs the criteria typed as a parameterised query and copies the row
' chosen into BusinessObjectToPopulate.

Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>
    ''' Search dialog on the table of BusinessObjectType. ShowDialog returns OK when a result was
    ''' chosen; BusinessObjectToPopulate then holds it.
    ''' </summary>
    <ToolboxItem(True), DefaultEvent("BeforeSearchExecuted")> _
    Public Class BrowseDialog
        Inherits Component

#Region " Test Hook "

        ''' <summary>
        ''' Set only by tests: ShowDialog builds the search form but, instead of showing it, hands it
        ''' to this function, which fills criteria (SetSearchValue), searches, picks a result
        ''' (SelectResult) and returns the dialog result.
        ''' </summary>
        Public Shared Property TestResponder As Func(Of BrowseDialogForm, DialogResult)

#End Region

#Region " Private Fields "

        Private _browseResultsLayout As New BrowseResultsPopulationSettings
        Private _businessObjectType As String = String.Empty
        Private _formLayout As New BrowseDialogLayoutSettings
        Private _headerTitle As String = "Search"
        Private _orderBy As String = String.Empty
        Private _resultsStatusText As String = "{0}"
        Private _searchFields As New SearchFieldItemCollection

#End Region

#Region " Events "

        ''' <summary>
        ''' Raised when the dialog opens, before the search fields take their initial values.
        ''' </summary>
        Public Event InitializeSearchFields As EventHandler

        ''' <summary>
        ''' Raised when a search starts; Cancel stops it.
        ''' </summary>
        Public Event Searching(ByVal sender As Object, ByVal e As BrowseDialogSearchingEventArgs)

        ''' <summary>
        ''' Raised with the query built from the criteria before it runs.
        ''' </summary>
        Public Event BeforeSearchExecuted(ByVal sender As Object, ByVal e As BrowseDialogBeforeSearchExecutedEventArgs)

        ''' <summary>
        ''' Raised when the value of a search control changes.
        ''' </summary>
        Public Event SearchValueChanged(ByVal sender As Object, ByVal e As BrowseDialogSearchValueChangedEventArgs)

        ''' <summary>
        ''' Raised before a search list is filled from its business object: objectKey is the
        ''' field's Key, e.Parameters the arguments of its MethodToExecute.
        ''' </summary>
        Public Event ComboListPopulating As BrowseDialogComboListPopulatingEventHandler

        ''' <summary>
        ''' Raised for each result row before it is listed.
        ''' </summary>
        Public Event RowPopulating As RowPopulatingEventHandler

#End Region

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Lets the user pick the comparison of each field (fields with AllowAdvanced).
        ''' </summary>
        Public Property AdvancedOptions As Boolean = False

        Public Property AllowHideResults As Boolean = False

        Public Property AllowSearchFieldsButton As Boolean = False

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public Property BrowseResultsLayout() As BrowseResultsPopulationSettings
            Get
                Return _browseResultsLayout
            End Get
            Set(ByVal value As BrowseResultsPopulationSettings)
                _browseResultsLayout = If(value, New BrowseResultsPopulationSettings)
            End Set
        End Property

        ''' <summary>
        ''' Receives the chosen row when the dialog closes with OK.
        ''' </summary>
        Public Property BusinessObjectToPopulate As BusinessLayer

        ''' <summary>
        ''' "Namespace.Type, Assembly" of the business object whose table is searched.
        ''' </summary>
        Public Property BusinessObjectType() As String
            Get
                Return _businessObjectType
            End Get
            Set(ByVal value As String)
                _businessObjectType = If(value, String.Empty)
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public Property FormLayout() As BrowseDialogLayoutSettings
            Get
                Return _formLayout
            End Get
            Set(ByVal value As BrowseDialogLayoutSettings)
                _formLayout = If(value, New BrowseDialogLayoutSettings)
            End Set
        End Property

        Public Property HeaderTitle() As String
            Get
                Return _headerTitle
            End Get
            Set(ByVal value As String)
                _headerTitle = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' ORDER BY of the search query.
        ''' </summary>
        Public Property OrderBy() As String
            Get
                Return _orderBy
            End Get
            Set(ByVal value As String)
                _orderBy = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Status line under the results; {0} takes the number of rows found.
        ''' </summary>
        Public Property ResultsStatusText() As String
            Get
                Return _resultsStatusText
            End Get
            Set(ByVal value As String)
                _resultsStatusText = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' True: BusinessObjectToPopulate receives only the chosen row; False: every result, on
        ''' the chosen row.
        ''' </summary>
        Public Property ReturnSelectedRecordOnly As Boolean = True

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property SearchFields() As SearchFieldItemCollection
            Get
                Return _searchFields
            End Get
        End Property

#End Region

#Region " Public Methods "

        Public Function ShowDialog() As DialogResult
            Return Me.ShowDialog(Nothing)
        End Function

        ''' <summary>
        ''' Opens the search form. OK (a result chosen) copies the result into
        ''' BusinessObjectToPopulate; Cancel leaves it as it is.
        ''' </summary>
        Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
            RaiseEvent InitializeSearchFields(Me, EventArgs.Empty)

            Dim result As DialogResult
            Using form As New BrowseDialogForm(Me)
                If TestResponder IsNot Nothing Then
                    result = TestResponder(form)
                ElseIf owner IsNot Nothing Then
                    result = form.ShowDialog(owner)
                Else
                    result = form.ShowDialog()
                End If
                If result = DialogResult.OK Then
                    If Not form.AcceptSelection() Then result = DialogResult.Cancel
                End If
            End Using
            Return result
        End Function

#End Region

#Region " Event Raisers (used by the form) "

        Friend Sub OnSearching(ByVal e As BrowseDialogSearchingEventArgs)
            RaiseEvent Searching(Me, e)
        End Sub

        Friend Sub OnBeforeSearchExecuted(ByVal e As BrowseDialogBeforeSearchExecutedEventArgs)
            RaiseEvent BeforeSearchExecuted(Me, e)
        End Sub

        Friend Sub OnSearchValueChanged(ByVal e As BrowseDialogSearchValueChangedEventArgs)
            RaiseEvent SearchValueChanged(Me, e)
        End Sub

        Friend Sub OnComboListPopulating(ByVal objectKey As String, ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs)
            RaiseEvent ComboListPopulating(objectKey, e)
        End Sub

        Friend Sub OnRowPopulating(ByVal e As RowPopulatingEventArgs)
            RaiseEvent RowPopulating(e)
        End Sub

#End Region

    End Class

End Namespace
