' A maintenance grid form for tax codes. The business object fills itself while the parent form
' loads. On Load, the form sizes the grid columns, binds the grid to that object, and registers
' the form's help topic.
Namespace FenlaBex
Public Class MaintenanceGridTaxCode

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PrimaryBusinessObject_ParentFormLoading() Handles TaxCodeBO1.ParentFormLoading
        ' Loads every tax code before the grid is shown.
        TaxCodeBO1.FillAll()
    End Sub

    Private Sub MaintenanceGridTaxCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        uxGrid.AutoSizeColumns()


        ' A separate business object is used for new rows, not the grid's own instance.
        NewRowBO = New FenlaBex.Business.TaxCodeBO()
        MyBase.GridBO = TaxCodeBO1
        AddHandler TaxCodeBO1.AfterAddNew, AddressOf GridBO_AfterAddNew

        ' The TaxCode help value, converted to a string, is used as a topic ID.
        Me.HelpProvider1.SetHelpKeyword(Me, CStr(HelpMapContext.TaxCode))
        Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

    End Sub

    Private Sub OnHelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Base.Common.ShowHelp(Me.HelpProvider1.GetHelpNavigator(sender), Me.HelpProvider1.GetHelpKeyword(sender))
    End Sub

End Class
End Namespace
