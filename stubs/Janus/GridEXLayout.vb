' Stand-in for the Janus GridEX grid: a saved layout. LayoutString is XML:
' <GridEXLayoutData><FormatStyles><FormatStyle Key=".." ForeColor=".." BackColor=".." /></FormatStyles>
'   <RootTable><Columns><Column Key=".." DataMember=".." Caption=".." Width="80" Visible="True"
'     FormatString="c" FormatMode="UseIFormattable" TextAlignment="Far" RightMargin="0"
'     AggregateFunction="None|Sum|Count" TotalFormatString="c" TotalFormatMode="UseIFormattable" />
'   </Columns><SortKeys><SortKey ColumnKey=".." SortOrder="Ascending|Descending" /></SortKeys>
' </RootTable></GridEXLayoutData>    (every attribute but Key optional)
Imports System.Collections.ObjectModel
Imports System.Xml.Linq

Namespace Janus.Windows.GridEX

    Public Class GridEXLayout
        Private _layoutString As String = ""
        Private _isCurrentLayout As Boolean
        Friend Owner As GridEX

        Public Property Key As String = ""
        Public Property DataSource As Object

        Public Property IsCurrentLayout As Boolean
            Get
                Return _isCurrentLayout
            End Get
            Set(ByVal value As Boolean)
                _isCurrentLayout = value
                If Owner IsNot Nothing Then Owner.ApplyCurrentLayout()
            End Set
        End Property

        Public Property LayoutString As String
            Get
                Return _layoutString
            End Get
            Set(ByVal value As String)
                _layoutString = value
                If Owner IsNot Nothing Then Owner.ApplyCurrentLayout()
            End Set
        End Property

        ''' <summary>Builds the root table the layout describes and puts its format styles into styles.</summary>
        Friend Function CreateTable(ByVal styles As GridEXFormatStyleCollection) As GridEXTable
            Dim table As New GridEXTable()
            If String.IsNullOrEmpty(_layoutString) Then Return table

            Dim root As XElement = XDocument.Parse(_layoutString).Root
            Dim styleList As XElement = root.Element("FormatStyles")
            If styleList IsNot Nothing Then
                For Each element As XElement In styleList.Elements("FormatStyle")
                    Dim style As GridEXFormatStyle = styles(Text(element, "Key", ""))
                    style.ForeColor = ColorOf(element, "ForeColor")
                    style.BackColor = ColorOf(element, "BackColor")
                Next
            End If

            Dim rootTable As XElement = root.Element("RootTable")
            If rootTable Is Nothing Then Return table
            Dim columnList As XElement = rootTable.Element("Columns")
            If columnList IsNot Nothing Then
                For Each element As XElement In columnList.Elements("Column")
                    Dim column As New GridEXColumn(Text(element, "Key", ""))
                    column.DataMember = Text(element, "DataMember", Nothing)
                    column.Caption = Text(element, "Caption", Nothing)
                    column.Width = CInt(Text(element, "Width", "100"))
                    column.Visible = CBool(Text(element, "Visible", "True"))
                    column.FormatString = Text(element, "FormatString", "")
                    column.FormatMode = EnumOf(element, "FormatMode", FormatMode.UseIFormattable)
                    column.TextAlignment = EnumOf(element, "TextAlignment", TextAlignment.Empty)
                    column.RightMargin = CInt(Text(element, "RightMargin", "0"))
                    column.AggregateFunction = EnumOf(element, "AggregateFunction", AggregateFunction.None)
                    column.TotalFormatString = Text(element, "TotalFormatString", "")
                    column.TotalFormatMode = EnumOf(element, "TotalFormatMode", FormatMode.UseIFormattable)
                    table.Columns.Add(column)
                Next
            End If
            Dim sortList As XElement = rootTable.Element("SortKeys")
            If sortList IsNot Nothing Then
                For Each element As XElement In sortList.Elements("SortKey")
                    Dim column As GridEXColumn = table.Columns(Text(element, "ColumnKey", ""))
                    If column IsNot Nothing Then
                        table.SortKeys.Add(New GridEXSortKey(column, EnumOf(element, "SortOrder", SortOrder.Ascending)))
                    End If
                Next
            End If
            Return table
        End Function

        Private Shared Function Text(ByVal element As XElement, ByVal name As String, ByVal fallback As String) As String
            Dim attribute As XAttribute = element.Attribute(name)
            If attribute Is Nothing Then Return fallback
            Return attribute.Value
        End Function

        Private Shared Function EnumOf(Of T As Structure)(ByVal element As XElement, ByVal name As String, ByVal fallback As T) As T
            Dim value As String = Text(element, name, Nothing)
            If value Is Nothing Then Return fallback
            Return CType([Enum].Parse(GetType(T), value, True), T)
        End Function

        Private Shared Function ColorOf(ByVal element As XElement, ByVal name As String) As Color
            Dim value As String = Text(element, name, "")
            If value.Length = 0 Then Return Color.Empty
            Return ColorTranslator.FromHtml(value)
        End Function
    End Class

    Public Class GridEXLayoutCollection
        Inherits Collection(Of GridEXLayout)

        Private ReadOnly _owner As GridEX

        Friend Sub New(ByVal owner As GridEX)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal layouts() As GridEXLayout)
            For Each layout As GridEXLayout In layouts
                Me.Add(layout)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As GridEXLayout
            Get
                Return Me.FirstOrDefault(Function(l) String.Equals(l.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridEXLayout)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.ApplyCurrentLayout()
        End Sub
    End Class

End Namespace
