' StrataFrame radio button group that draws nothing of its own, since both paint overrides are
' empty, and whose window is created with an extra extended style bit.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.UI.Windows.Forms.Design
Namespace FenlaBex
Public Class RadioButtonGroup
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.RadioButtonGroup

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams

            ' Adds the value 32 to the base extended styles and keeps any bits the base already
            ' set.
            cp.ExStyle = cp.ExStyle Or 32
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)

        'nothing is painted here

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        'nothing is painted here

    End Sub

End Class
End Namespace
