' Stand-in for the StrataFrame data layer: the search conditions a browse dialog builds and the
' SELECT they turn into (values as ? parameters).
Imports System.Text

Namespace MicroFour.StrataFrame.Data

    ''' <summary>
    ''' How a WhereStatement compares its fields with its values.
    ''' </summary>
    Public Enum WhereStatementTypes
        Equals = 0
        NotEquals = 1
        GreaterThan = 2
        GreaterThanOrEqual = 3
        LessThan = 4
        LessThanOrEqual = 5
        BeginsWith = 6
        EndsWith = 7
        Contains = 8
        OneOf = 9
        Between = 10
    End Enum

    ''' <summary>
    ''' One condition: each field compared with the values (fields joined by OR).
    ''' </summary>
    Public Class WhereStatement
        Private ReadOnly _fields As New List(Of String)
        Private ReadOnly _values As New List(Of Object)
        Private _queryType As WhereStatementTypes = WhereStatementTypes.Equals

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal value As Object, ByVal queryType As WhereStatementTypes)
            _fields.Add(fieldName)
            _values.Add(value)
            _queryType = queryType
        End Sub

        Public ReadOnly Property Fields() As List(Of String)
            Get
                Return _fields
            End Get
        End Property

        Public ReadOnly Property Values() As List(Of Object)
            Get
                Return _values
            End Get
        End Property

        Public Property QueryType() As WhereStatementTypes
            Get
                Return _queryType
            End Get
            Set(ByVal value As WhereStatementTypes)
                _queryType = value
            End Set
        End Property

        ''' <summary>
        ''' Appends this condition to the SQL text and its values to the parameters.
        ''' </summary>
        Friend Function ToSql(ByVal parameters As List(Of Object)) As String
            Dim parts As New List(Of String)
            For Each field As String In _fields
                Dim column As String = "[" & field & "]"
                Select Case _queryType
                    Case WhereStatementTypes.OneOf
                        If _values.Count = 0 Then
                            parts.Add("1=0")
                        Else
                            parts.Add(column & " IN (" & String.Join(", ", _values.Select(Function(v) "?")) & ")")
                            parameters.AddRange(_values)
                        End If
                    Case WhereStatementTypes.Between
                        parts.Add(column & " BETWEEN ? AND ?")
                        parameters.Add(_values(0))
                        parameters.Add(_values(1))
                    Case WhereStatementTypes.BeginsWith, WhereStatementTypes.EndsWith, WhereStatementTypes.Contains
                        Dim text As String = If(_values(0), "").ToString()
                        If _queryType <> WhereStatementTypes.BeginsWith Then text = "%" & text
                        If _queryType <> WhereStatementTypes.EndsWith Then text &= "%"
                        parts.Add(column & " LIKE ?")
                        parameters.Add(text)
                    Case Else
                        parts.Add(column & " " & OperatorText(_queryType) & " ?")
                        parameters.Add(_values(0))
                End Select
            Next
            Return "(" & String.Join(" OR ", parts) & ")"
        End Function

        Private Shared Function OperatorText(ByVal queryType As WhereStatementTypes) As String
            Select Case queryType
                Case WhereStatementTypes.NotEquals : Return "<>"
                Case WhereStatementTypes.GreaterThan : Return ">"
                Case WhereStatementTypes.GreaterThanOrEqual : Return ">="
                Case WhereStatementTypes.LessThan : Return "<"
                Case WhereStatementTypes.LessThanOrEqual : Return "<="
                Case Else : Return "="
            End Select
        End Function
    End Class

    ''' <summary>
    ''' A query on one table: the conditions (joined by AND) and the order.
    ''' </summary>
    Public Class QueryInformation
        Private ReadOnly _whereStatements As New List(Of WhereStatement)
        Private _tableName As String = ""
        Private _orderBy As String = ""

        Public Property TableName() As String
            Get
                Return _tableName
            End Get
            Set(ByVal value As String)
                _tableName = value
            End Set
        End Property

        Public Property OrderBy() As String
            Get
                Return _orderBy
            End Get
            Set(ByVal value As String)
                _orderBy = value
            End Set
        End Property

        Public ReadOnly Property WhereStatements() As List(Of WhereStatement)
            Get
                Return _whereStatements
            End Get
        End Property

        ''' <summary>
        ''' Builds the SELECT; its values are added to parameters in the order of the ? marks.
        ''' </summary>
        Public Function BuildSelect(ByVal parameters As List(Of Object)) As String
            Dim sql As New StringBuilder("SELECT * FROM [" & _tableName & "]")
            If _whereStatements.Count > 0 Then
                sql.Append(" WHERE ")
                sql.Append(String.Join(" AND ", _whereStatements.Select(Function(w) w.ToSql(parameters))))
            End If
            If Not String.IsNullOrEmpty(_orderBy) Then sql.Append(" ORDER BY " & _orderBy)
            Return sql.ToString()
        End Function
    End Class

End Namespace
