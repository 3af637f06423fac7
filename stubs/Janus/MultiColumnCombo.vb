' Stand-in for the Janus multi-column combo: a ComboBox whose Value is the selected item's
' ValueMember value and which tells when its text matches no item.
Namespace Janus.Windows.GridEX.EditControls

    Public Class MultiColumnCombo
        Inherits ComboBox

        ''' <summary>The ValueMember value of the selected item; Nothing when none is selected.</summary>
        Public Property Value As Object
            Get
                If Me.SelectedIndex < 0 Then Return Nothing
                If String.IsNullOrEmpty(Me.ValueMember) Then Return Me.SelectedItem
                Return Me.SelectedValue
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    Me.SelectedIndex = -1
                    Me.Text = Nothing
                ElseIf String.IsNullOrEmpty(Me.ValueMember) Then
                    Me.SelectedItem = value
                Else
                    Me.SelectedValue = value
                End If
            End Set
        End Property

        ''' <summary>True when text is entered that matches no item of the list.</summary>
        Public ReadOnly Property NotInList As Boolean
            Get
                Dim entered As String = MyBase.Text
                If String.IsNullOrEmpty(entered) Then Return False
                Return Me.FindStringExact(entered) < 0
            End Get
        End Property
    End Class

End Namespace
