Namespace FenlaBex
Public Class MaintenanceGridAccountCodes

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PrimaryBusinessObject_ParentFormLoading() Handles AccountBO1.ParentFormLoading
        ' Fills the grid's business object with every account code before the form shows.
        AccountBO1.FillAll()
    End Sub

    Private Sub MaintenanceGridAccountCodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        uxGrid.AutoSizeColumns()

        NewRowBO = New FenlaBex.Business.AccountBO()
        MyBase.GridBO = AccountBO1
        AddHandler AccountBO1.AfterAddNew, AddressOf GridBO_AfterAddNew

        ' TopicId navigation reads the keyword as a topic number.
        Me.HelpProvider1.SetHelpKeyword(Me, CStr(10000150))
        Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

    End Sub

    Private Sub OnHelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Base.Common.ShowHelp(Me.HelpProvider1.GetHelpNavigator(sender), Me.HelpProvider1.GetHelpKeyword(sender))
    End Sub

End Class
End Namespace
