' Janus multi-column combo whose Text property turns empty text into Nothing, so blank input reads
' as null.
Namespace FenlaBex
Public Class MultiColumnCombo
  Inherits Janus.Windows.GridEX.EditControls.MultiColumnCombo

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
      ' VB's = treats Nothing as an empty string, so both Nothing and "" are stored as Nothing
      ' here.
      If value = Nothing Then
        MyBase.Text = Nothing
      Else
        MyBase.Text = value
      End If
    End Set
  End Property

End Class
End Namespace
