' Stand-in for the Janus group box: a plain GroupBox.
Namespace Janus.Windows.EditControls

    Public Class UIGroupBox
        Inherits GroupBox
    End Class

End Namespace
