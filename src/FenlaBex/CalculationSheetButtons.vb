Namespace FenlaBex
''' <summary>
''' Button bar of the GST calculation sheet; each click is handed to the hosting form as its own
''' event and the bar performs no action itself.
''' </summary>
Public Class CalculationSheetButtons

#Region " Custom Events "

    Public Event OkButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CancelButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event RefreshButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event UndoButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event PrintButtonClicked(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region " Button Click "

    Private Sub uxButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonOk.Click
        ' The clicked button is passed on as sender.
        RaiseEvent OkButtonClicked(sender, e)
    End Sub

    Private Sub uxButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonCancel.Click
        RaiseEvent CancelButtonClicked(sender, e)
    End Sub

    Private Sub uxButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonRefresh.Click
        RaiseEvent RefreshButtonClicked(sender, e)
    End Sub

    Private Sub uxButtonUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonUndo.Click
        RaiseEvent UndoButtonClicked(sender, e)
    End Sub

    Private Sub uxButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonPrint.Click
        RaiseEvent PrintButtonClicked(sender, e)
    End Sub

#End Region

End Class
End Namespace
