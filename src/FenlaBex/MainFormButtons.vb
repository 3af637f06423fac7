' Relays clicks from six buttons as public events, so a host can react to each button by handling
' events on this one object instead of on the buttons themselves.
Namespace FenlaBex
Public Class MainFormButtons

    ''' <summary>
    ''' Each event is raised with the original button as sender, not this object, so handlers that
    ''' need to tell buttons apart can still test sender; e is passed on unchanged.
    ''' </summary>
    Public Event AddButtonClicked(ByVal sender As Object, e As EventArgs)
    Public Event DeleteButtonClicked(ByVal sender As Object, e As EventArgs)
    Public Event EditButtonClicked(ByVal sender As Object, e As EventArgs)
    Public Event PreviewButtonClicked(ByVal sender As Object, e As EventArgs)
    Public Event PrintButtonClicked(ByVal sender As Object, e As EventArgs)
    Public Event ExitButtonClicked(ByVal sender As Object, e As EventArgs)


    ''' <summary>
    ''' The Handles clause wires this to the button's Click; if no one has subscribed to
    ''' AddButtonClicked, RaiseEvent does nothing and the click is dropped.
    ''' </summary>
    Private Sub uxButtonAdd_Click( _
                             ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles uxButtonAdd.Click

        RaiseEvent AddButtonClicked(sender, e)

    End Sub

    Private Sub uxButtonDelete_Click( _
                             ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles uxButtonDelete.Click

        RaiseEvent DeleteButtonClicked(sender, e)

    End Sub

    Private Sub uxButtonEdit_Click( _
                             ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles uxButtonEdit.Click

        RaiseEvent EditButtonClicked(sender, e)

    End Sub
    Private Sub uxButtonPreview_Click( _
                         ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) _
                         Handles uxButtonPreview.Click

        RaiseEvent PreviewButtonClicked(sender, e)

    End Sub
    Private Sub uxButtonPrint_Click( _
                         ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) _
                         Handles uxButtonPrint.Click

        RaiseEvent PrintButtonClicked(sender, e)

    End Sub

    ''' <summary>
    ''' Exiting is left entirely to whoever handles ExitButtonClicked; this handler closes nothing
    ''' itself.
    ''' </summary>
    Private Sub uxButtonExit_Click( _
                         ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) _
                         Handles uxButtonExit.Click

        RaiseEvent ExitButtonClicked(sender, e)

    End Sub

End Class
End Namespace
