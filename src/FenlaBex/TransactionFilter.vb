' Filter control that re-raises its from-field's Validated event as FilterValidated and passes on
' the original sender and arguments.
Namespace FenlaBex
Public Class TransactionFilter

  Private Sub TransactionFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ''no need for this
  End Sub

  Public Event FilterValidated(ByVal sender As Object, ByVal e As System.EventArgs)

  ''' <summary>
  ''' The sender is that field, not this control.
  ''' </summary>
  Private Sub uxFilterFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxFilterFrom.Validated
    RaiseEvent FilterValidated(sender, e)
  End Sub

End Class
End Namespace
