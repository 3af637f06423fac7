' Stand-in for the StrataFrame business binding source: a BindingSource over a business object's
' rows whose position and the business object's current row follow each other.
Imports System.ComponentModel

Namespace MicroFour.StrataFrame.Business

    ''' <summary>
    ''' Binds grids and lists to a business object. Its data source is the object's
    ''' CurrentDataTable default view.
    ''' </summary>
    Public Class BusinessBindingSource
        Inherits BindingSource

        Private WithEvents _businessObject As BusinessLayer
        Private _synchronizing As Boolean
        Private _columnCount As Integer

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property BusinessObject() As BusinessLayer
            Get
                Return _businessObject
            End Get
            Set(ByVal value As BusinessLayer)
                _businessObject = value
                If value Is Nothing Then
                    Me.DataSource = Nothing
                Else
                    Me.DataSource = value.CurrentDataTable.DefaultView
                    FollowBusinessObject()
                End If
            End Set
        End Property

        Public Property ParentForm As Form

        ''' <summary>
        ''' The business object standing on a row of this list (a copy of that row).
        ''' </summary>
        Public Function GetBusinessObjectAt(ByVal index As Integer) As BusinessLayer
            Return _businessObject.GetRowBusinessObject(index)
        End Function

        Protected Overrides Sub OnPositionChanged(ByVal e As EventArgs)
            If Not _synchronizing AndAlso _businessObject IsNot Nothing AndAlso Not _businessObject.IsUpdating Then
                If Me.Position >= 0 AndAlso Me.Position <> _businessObject.CurrentRowIndex Then
                    _synchronizing = True
                    Try
                        _businessObject.MoveAbsolute(Me.Position)
                    Finally
                        _synchronizing = False
                    End Try
                End If
            End If
            MyBase.OnPositionChanged(e)
        End Sub

        Private Sub FollowBusinessObject()
            If _synchronizing OrElse _businessObject Is Nothing Then Return
            Dim index As Integer = _businessObject.CurrentRowIndex
            If index >= 0 AndAlso index < Me.Count AndAlso Me.Position <> index Then
                _synchronizing = True
                Try
                    Me.Position = index
                Finally
                    _synchronizing = False
                End Try
            End If
        End Sub

        Private Sub OnBusinessObjectNavigated(ByVal e As NavigatedEventArgs) Handles _businessObject.Navigated
            FollowBusinessObject()
        End Sub

        Private Sub OnBusinessObjectDataLoading(ByVal sender As Object, ByVal e As EventArgs) Handles _businessObject.DataLoading
            _columnCount = _businessObject.CurrentView.Table.Columns.Count
            Me.RaiseListChangedEvents = False
        End Sub

        Private Sub OnBusinessObjectDataLoaded(ByVal sender As Object, ByVal e As EventArgs) Handles _businessObject.DataLoaded
            Me.RaiseListChangedEvents = True
            Me.ResetBindings(_businessObject.CurrentView.Table.Columns.Count <> _columnCount)
            FollowBusinessObject()
        End Sub

    End Class

End Namespace
