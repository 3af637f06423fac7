' Stand-in for the StrataFrame browse dialog settings: the search fields, result columns and form
' layout a BrowseDialog is set up with, its enums and the arguments of its events.

Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.UI

    ''' <summary>
    ''' How a search field compares the value typed with the field.
    ''' </summary>
    Public Enum BrowseDialogAllSearchTypes
        IsEqualTo = 0
        IsNotEqualTo = 1
        IsGreaterThan = 2
        IsGreaterThanOrEqualTo = 3
        IsLessThan = 4
        IsLessThanOrEqualTo = 5
        StartsWith = 6
        EndsWith = 7
        Contains = 8
        OneOf = 9
    End Enum

    ''' <summary>
    ''' What a date search value does with the time of day: Default compares from the start of
    ''' the day for lower bounds and to the end of the day for upper bounds.
    ''' </summary>
    Public Enum BrowseDialogDateTimeAction
        [Default] = 0
        UseTimeAsEntered = 1
    End Enum

    ''' <summary>
    ''' The parts a browse dialog panel can hold.
    ''' </summary>
    Public Enum BrowseDialogLayoutType
        SearchFields = 0
        BrowseResults = 1
        Button = 2
        InformationPanel = 3
    End Enum

    ''' <summary>
    ''' How a result column gets its text: from the field's value (DiscoverData) or from
    ''' FormatString with the value as {0} (FormattedString).
    ''' </summary>
    Public Enum ListViewColumnPopulationType
        DiscoverData = 0
        FormattedString = 1
    End Enum

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

#Region " SearchFieldItem "

    ''' <summary>
    ''' One search criterion of a BrowseDialog: the field it filters, how it compares and the
    ''' control it is entered in (a list when EnumType or PopulationDataSourceSettings is set).
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class SearchFieldItem

        Private _enumType As String = String.Empty
        Private _fieldLabelText As String = String.Empty
        Private _fieldMask As String = String.Empty
        Private _fieldName As String = String.Empty
        Private _initialValue As String = String.Empty
        Private _key As String = String.Empty
        Private _securityKey As String = String.Empty
        Private _topMostText As String = String.Empty
        Private _topMostValue As String = String.Empty

        Public Property AllowAdvanced As Boolean = True

        Public Property DefaultSearchStyle As MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes = MicroFour.StrataFrame.UI.BrowseDialogAllSearchTypes.IsEqualTo

        ''' <summary>
        ''' "Namespace.Type, Assembly" of an enum whose members the field lists.
        ''' </summary>
        Public Property EnumType() As String
            Get
                Return _enumType
            End Get
            Set(ByVal value As String)
                _enumType = If(value, String.Empty)
            End Set
        End Property

        Public Property FieldLabelText() As String
            Get
                Return _fieldLabelText
            End Get
            Set(ByVal value As String)
                _fieldLabelText = If(value, String.Empty)
            End Set
        End Property

        Public Property FieldMask() As String
            Get
                Return _fieldMask
            End Get
            Set(ByVal value As String)
                _fieldMask = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The column of the business object's table the criterion filters.
        ''' </summary>
        Public Property FieldName() As String
            Get
                Return _fieldName
            End Get
            Set(ByVal value As String)
                _fieldName = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The type of the value; only used when OverrideFieldType is True (otherwise the type
        ''' of the business object's field is used).
        ''' </summary>
        Public Property FieldType As DbType = DbType.AnsiString

        Public Property IgnoreInitialValueIfNotVisible As Boolean = True

        Public Property InitiallyEnabled As Boolean = True

        ''' <summary>
        ''' The value the field starts with when the dialog opens.
        ''' </summary>
        Public Property InitialValue() As String
            Get
                Return _initialValue
            End Get
            Set(ByVal value As String)
                _initialValue = If(value, String.Empty)
            End Set
        End Property

        Public Property Key() As String
            Get
                Return _key
            End Get
            Set(ByVal value As String)
                _key = If(value, String.Empty)
            End Set
        End Property

        Public Property OverrideFieldType As Boolean = False

        ''' <summary>
        ''' When set, the field is a list filled from a business object.
        ''' </summary>
        Public Property PopulationDataSourceSettings As MicroFour.StrataFrame.UI.ListPopulationSettings

        Public Property SecurityKey() As String
            Get
                Return _securityKey
            End Get
            Set(ByVal value As String)
                _securityKey = If(value, String.Empty)
            End Set
        End Property

        Public Property TextMaskFormat As MaskFormat = MaskFormat.ExcludePromptAndLiterals

        Public Property TimeAction As MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction = MicroFour.StrataFrame.UI.BrowseDialogDateTimeAction.Default

        ''' <summary>
        ''' Text of the first list entry, which means "do not filter on this field".
        ''' </summary>
        Public Property TopMostText() As String
            Get
                Return _topMostText
            End Get
            Set(ByVal value As String)
                _topMostText = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Value of the first list entry; a field holding it is left out of the search.
        ''' </summary>
        Public Property TopMostValue() As String
            Get
                Return _topMostValue
            End Get
            Set(ByVal value As String)
                _topMostValue = If(value, String.Empty)
            End Set
        End Property

        Public Property Visible As Boolean = True

        Public Overrides Function ToString() As String
            Return If(_fieldLabelText.Length > 0, _fieldLabelText, _key)
        End Function

    End Class

    ''' <summary>
    ''' The search fields of a BrowseDialog, by index or by Key (the first with the key).
    ''' </summary>
    Public Class SearchFieldItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of SearchFieldItem)

        Public Sub AddRange(ByVal items() As SearchFieldItem)
            For Each item As SearchFieldItem In items
                Me.Add(item)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As SearchFieldItem
            Get
                For Each field As SearchFieldItem In Me
                    If String.Equals(field.Key, key, StringComparison.OrdinalIgnoreCase) Then Return field
                Next
                Throw New ArgumentException("The browse dialog has no search field with the key '" & key & "'.", "key")
            End Get
        End Property

        Public Function ContainsKey(ByVal key As String) As Boolean
            Return Me.Any(Function(field) String.Equals(field.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

#End Region

#Region " Browse Results "

    ''' <summary>
    ''' One column of the result list; it shows the field at the same position in
    ''' BrowseResultsPopulationSettings.DisplayFieldNames.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class BrowseColumnItem

        Private _columnHeaderText As String = String.Empty
        Private _regExPattern As String = String.Empty
        Private _regExReplacementValue As String = String.Empty

        Public Property ColumnHeaderText() As String
            Get
                Return _columnHeaderText
            End Get
            Set(ByVal value As String)
                _columnHeaderText = If(value, String.Empty)
            End Set
        End Property

        Public Property ColumnHeaderWidth As Integer = 100

        Public Property ColumnTextAlignment As HorizontalAlignment = HorizontalAlignment.Left

        ''' <summary>
        ''' Sorts the results on this column when set.
        ''' </summary>
        Public Property DefaultSort As SortOrder = SortOrder.None

        ''' <summary>
        ''' A format for the value ("d-MMM-yyyy") or, with "{0}", a composite format.
        ''' </summary>
        Public Property FormatString As String

        Public Property PopulationType As MicroFour.StrataFrame.UI.ListViewColumnPopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.DiscoverData

        ''' <summary>
        ''' When set, matches in the column text are replaced by RegExReplacementValue.
        ''' </summary>
        Public Property RegExPattern() As String
            Get
                Return _regExPattern
            End Get
            Set(ByVal value As String)
                _regExPattern = If(value, String.Empty)
            End Set
        End Property

        Public Property RegExReplacementValue() As String
            Get
                Return _regExReplacementValue
            End Get
            Set(ByVal value As String)
                _regExReplacementValue = If(value, String.Empty)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _columnHeaderText
        End Function

    End Class

    Public Class BrowseColumnItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BrowseColumnItem)

        Public Sub AddRange(ByVal items() As BrowseColumnItem)
            For Each item As BrowseColumnItem In items
                Me.Add(item)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' The result list of a BrowseDialog: the fields shown and their columns.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class BrowseResultsPopulationSettings

        Private _browseColumns As New BrowseColumnItemCollection
        Private _displayFieldNames As New List(Of String)

        Public ReadOnly Property BrowseColumns() As BrowseColumnItemCollection
            Get
                Return _browseColumns
            End Get
        End Property

        Public ReadOnly Property DisplayFieldNames() As List(Of String)
            Get
                Return _displayFieldNames
            End Get
        End Property

    End Class

#End Region

#Region " BrowseDialogLayoutSettings "

    ''' <summary>
    ''' Size and panels of the browse dialog's form.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class BrowseDialogLayoutSettings

        Private _formSize As New Size(640, 560)

        Public Property AllowFormResize As Boolean = True

        Public Property BottomPanelContents As MicroFour.StrataFrame.UI.BrowseDialogLayoutType = MicroFour.StrataFrame.UI.BrowseDialogLayoutType.Button

        Public Property FormSize() As Size
            Get
                Return _formSize
            End Get
            Set(ByVal value As Size)
                _formSize = value
            End Set
        End Property

        ''' <summary>
        ''' Height of the search field area above the results.
        ''' </summary>
        Public Property LeftSplitterDistance As Integer = 250

        Public Property ShowBottomPanel As Boolean = True

        Public Property ShowSidePanel As Boolean = False

        Public Property SidePanelContents As MicroFour.StrataFrame.UI.BrowseDialogLayoutType = MicroFour.StrataFrame.UI.BrowseDialogLayoutType.BrowseResults

        Public Property SideSplitterDistance As Integer = 450

        Public Property TopPanelContents As MicroFour.StrataFrame.UI.BrowseDialogLayoutType = MicroFour.StrataFrame.UI.BrowseDialogLayoutType.SearchFields

    End Class

#End Region

#Region " Event Arguments "

    ''' <summary>
    ''' Raised before a search starts; Cancel stops it.
    ''' </summary>
    Public Class BrowseDialogSearchingEventArgs
        Inherits EventArgs


        Public Property Cancel As Boolean = False

    End Class

    ''' <summary>
    ''' Raised with the query built from the criteria, before it runs; the handler may change
    ''' its where statements.
    ''' </summary>
    Public Class BrowseDialogBeforeSearchExecutedEventArgs
        Inherits EventArgs

        Private _queryInfo As QueryInformation

        Public Sub New(ByVal queryInfo As QueryInformation)
            _queryInfo = queryInfo
        End Sub

        Public ReadOnly Property QueryInfo() As QueryInformation
            Get
                Return _queryInfo
            End Get
        End Property

        Public Property Cancel As Boolean = False

    End Class

    ''' <summary>
    ''' Raised when the value of a search control changes.
    ''' </summary>
    Public Class BrowseDialogSearchValueChangedEventArgs
        Inherits EventArgs

        Private _sourceSearchField As SearchFieldItem
        Private _sourceControl As Control
        Private _allVisibleSearchControls As Dictionary(Of String, Control)

        Public Sub New(ByVal sourceSearchField As SearchFieldItem, ByVal sourceControl As Control, ByVal allVisibleSearchControls As Dictionary(Of String, Control))
            _sourceSearchField = sourceSearchField
            _sourceControl = sourceControl
            _allVisibleSearchControls = allVisibleSearchControls
        End Sub

        Public ReadOnly Property SourceSearchField() As SearchFieldItem
            Get
                Return _sourceSearchField
            End Get
        End Property

        Public ReadOnly Property SourceControl() As Control
            Get
                Return _sourceControl
            End Get
        End Property

        ''' <summary>
        ''' The value controls of the visible search fields, by field Key.
        ''' </summary>
        Public ReadOnly Property AllVisibleSearchControls() As Dictionary(Of String, Control)
            Get
                Return _allVisibleSearchControls
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Raised for each result row before it is listed; Values holds the column texts, which the
    ''' handler may change.
    ''' </summary>
    Public Class RowPopulatingEventArgs
        Inherits EventArgs

        Private _row As DataRow
        Private _values As String()

        Public Sub New(ByVal row As DataRow, ByVal values As String())
            _row = row
            _values = values
        End Sub

        Public ReadOnly Property Row() As DataRow
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Values() As String()
            Get
                Return _values
            End Get
        End Property

    End Class

    Public Delegate Sub BrowseDialogComboListPopulatingEventHandler(ByVal objectKey As String, ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs)
    Public Delegate Sub RowPopulatingEventHandler(ByVal e As RowPopulatingEventArgs)

#End Region

End Namespace
