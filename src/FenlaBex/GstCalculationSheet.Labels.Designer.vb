Namespace FenlaBex
Partial Class GstCalculationSheet
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    Private WithEvents Label35 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Private WithEvents Label36 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Private WithEvents Label37 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Private WithEvents Label38 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Private WithEvents Label39 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Private WithEvents Label40 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Private WithEvents Label41 As MicroFour.StrataFrame.UI.Windows.Forms.Label
End Class
End Namespace
