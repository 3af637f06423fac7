' The main application window's designer half: it declares the menu items, buttons, layout, help
' and search controls, and the window's private state fields. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before the
' base form tears down the rest.
Imports MicroFour.StrataFrame.Business
Imports FenlaBex.Business
Imports FenlaBex.Reporting
Imports Janus.Windows.UI.Tab
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports Janus.Windows.GridEX.EditControls
Imports System.ComponentModel

Imports System.Drawing.Printing

Namespace FenlaBex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers anywhere in this partial class attach to these controls
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents CodesTaxMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsGstCalculationSheetMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpProviderMain As System.Windows.Forms.HelpProvider
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MainFormButtons1 As MainFormButtons
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseDialog1 As Global.MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog
    Friend WithEvents TransactionSearchBO1 As FenlaBex.Business.TransactionSearchBO
    Friend WithEvents uxSearchExpenses As Global.MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents uxSearchIncome As Global.MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents FileNewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileSaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpLicenseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator

#Region "Declarations"
    Private _loading As Boolean = True

    Private _dataSet As DataSet
    Private _activeChildForm As Form
    Private _currentFilePath As String

    ''' <summary>
    ''' Custom three-section numeric format: 1234.5 gives "1,234.50", and -1234.5 also uses the
    ''' first section, giving "-1,234.50" because the negative section is empty; zero gives an empty
    ''' string because its section is a bare "#".
    ''' </summary>
    Private Const AmountFormat As String = "#,##0.00;;#"
    Private Const DefaultDisplayIndex As Short = 7

    ''' <summary>
    ''' Created eagerly, so the collection is never Nothing once the form is constructed.
    ''' </summary>
    Private _reportMenuItems As System.Collections.ObjectModel.Collection(Of ThemedLinkMenuItem) = New System.Collections.ObjectModel.Collection(Of ThemedLinkMenuItem)

    Private _dataLoaded As Boolean = False

    ''' <summary>
    ''' Starts at -1, which lies outside every valid zero-based index.
    ''' </summary>
    Private _lastSelectedIndex As Integer = -1

    Private _activityStatement As New ActivityStatementBO
    Private _settingValues As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when called from a
        ' finalizer.
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base form always gets to release its own resources, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
