' StrataFrame date text box that reads empty text as Nothing and shows a fixed sentinel date as
' blank.
Namespace FenlaBex
Public Class TextBoxDateWithNull
  Inherits MicroFour.StrataFrame.UI.Windows.Forms.Textbox


  Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

    Return MyBase.ProcessCmdKey(msg, keyData)

  End Function

  Public Overrides Property Text() As String
    Get
      If MyBase.Text.length = 0 Then
        Return Nothing
      Else
        Return MyBase.Text
      End If
    End Get
    Set(ByVal value As String)
      If String.IsNullOrEmpty(value) Then
        MyBase.Text = value
      Else
        ' Non-empty input must parse through CDate, which throws otherwise; the sentinel date
        ' clears the box, and any other date keeps its text.
        If CDate(value) = #1/1/1800# Then
          MyBase.Text = Nothing
        Else
          MyBase.Text = value
        End If
      End If

    End Set
  End Property

End Class
End Namespace
