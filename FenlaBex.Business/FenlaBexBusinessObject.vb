Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

Namespace FenlaBex.Business

    ''' <summary>
    ''' Base of the FenlaBex business objects: reads of the period selection and a hook for
    ''' changes of a field of a row, whatever made the change (a property, a bound control, code).
    ''' </summary>
    Public Class FenlaBexBusinessObject
        Inherits BusinessLayer

        Private _changing As Boolean

        Public Sub New()
            MyBase.New()
            AddHandler Me.CurrentDataTable.ColumnChanged, AddressOf OnColumnChanged
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' Called after a field of a row in the table changed (not for rows being loaded, nor for
        ''' the changes made here). Fields set from it do not call it again.
        ''' </summary>
        Protected Overridable Sub OnFieldChanged(ByVal row As DataRow, ByVal fieldName As String)
        End Sub

        Private Sub OnColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            If _changing OrElse e.Row.RowState = DataRowState.Detached OrElse e.Row.RowState = DataRowState.Deleted Then Return
            _changing = True
            Try
                OnFieldChanged(e.Row, e.Column.ColumnName)
            Finally
                _changing = False
            End Try
        End Sub

        ''' <summary>
        ''' The saved period selection: its first and last date and the first and last date of the
        ''' lists' date filter. False when the data file has no selection row.
        ''' </summary>
        Protected Function GetSelectedPeriod(ByRef periodStart As Date, ByRef periodEnd As Date, ByRef filterFrom As Date?, Optional ByRef filterTo As Date? = Nothing) As Boolean
            Dim table As DataTable = GetDataTable("SELECT PeriodStart, PeriodEnd, StartDateFullMonth, EndDateFullMonth FROM Selection ORDER BY SelectionID")
            If table.Rows.Count = 0 Then Return False
            Dim startValue As Date? = ToDate(table.Rows(0)("PeriodStart"))
            Dim endValue As Date? = ToDate(table.Rows(0)("PeriodEnd"))
            If Not startValue.HasValue OrElse Not endValue.HasValue Then Return False
            periodStart = startValue.Value.Date
            periodEnd = endValue.Value.Date
            filterFrom = ToDate(table.Rows(0)("StartDateFullMonth"))
            filterTo = ToDate(table.Rows(0)("EndDateFullMonth"))
            Return True
        End Function

    End Class

End Namespace
