' Relays clicks on its OK and cancel buttons through the class's own events, so code using the
' class subscribes here instead of to the buttons.
Option Explicit On
Option Strict On

Namespace FenlaBex
Public Class MaintenanceGridButtons

#Region " Custom Events "

    Public Event OkButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CancelButtonClicked(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region " Button Click "

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Passes the button itself as sender, not this control.
        RaiseEvent OkButtonClicked(sender, e)
    End Sub

    Private Sub uxCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCancel.Click
        ' Raised on every click, with nothing checked first.
        RaiseEvent CancelButtonClicked(sender, e)
    End Sub

#End Region

End Class
End Namespace
