Namespace FenlaBex
Partial Class GstCalculationSheet
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

End Class
End Namespace
