' Stand-in for the StrataFrame application start-up: RunApplication raises the start-up events in
' order (data sources, login, application forms, gateway), runs the message loop on the first
' form and reports unhandled exceptions of the UI thread through UnhandledExceptionFound.

Namespace MicroFour.StrataFrame.Application

    Public Class UnhandledExceptionFoundEventArgs
        Inherits EventArgs

        Private _exception As Exception

        Public Sub New(ByVal unhandledException As Exception)
            _exception = unhandledException
        End Sub

        Public ReadOnly Property UnhandledException() As Exception
            Get
                Return _exception
            End Get
        End Property

        ''' <summary>Set by the handler when it has dealt with the exception.</summary>
        Public Property Handled As Boolean

    End Class

    Public Class ShowGatewayEventArgs
        Inherits EventArgs


        ''' <summary>
        ''' Whether a gateway form should follow the main form. Read after the event; the
        ''' program has no gateway form, so closing the main form ends it either way.
        ''' </summary>
        Public Property ShowGatewayAfterMainFormClose As Boolean = True

    End Class

    Public Class ShowLoginAndInitFormEventArgs
        Inherits EventArgs
    End Class

    Public Class InitializingApplicationEventArgs
        Inherits EventArgs

        Private _forms As New List(Of Type)

        ''' <summary>The form types to open; the first is the main form.</summary>
        Public ReadOnly Property Forms() As List(Of Type)
            Get
                Return _forms
            End Get
        End Property

    End Class

    Public Delegate Sub UnhandledExceptionFoundEventHandler(ByVal e As UnhandledExceptionFoundEventArgs)
    Public Delegate Sub ShowGatewayEventHandler(ByVal e As ShowGatewayEventArgs)
    Public Delegate Sub InitializingApplicationEventHandler(ByVal e As InitializingApplicationEventArgs)
    Public Delegate Sub ShowLoginAndInitializeFormEventHandler(ByVal e As ShowLoginAndInitFormEventArgs)
    Public Delegate Sub SetDataSourcesEventHandler()

    Public NotInheritable Class StrataFrameApplication

        Public Shared Event UnhandledExceptionFound As UnhandledExceptionFoundEventHandler
        Public Shared Event ShowGateway As ShowGatewayEventHandler
        Public Shared Event InitializingApplication As InitializingApplicationEventHandler
        Public Shared Event SetDataSources As SetDataSourcesEventHandler
        Public Shared Event ShowLoginAndInitializeForm As ShowLoginAndInitializeFormEventHandler

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Starts the application: raises SetDataSources, ShowLoginAndInitializeForm,
        ''' InitializingApplication and ShowGateway, then shows the listed forms and runs the
        ''' message loop on the first one until it closes.
        ''' </summary>
        Public Shared Sub RunApplication()
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
            Try
                RaiseEvent SetDataSources()
                RaiseEvent ShowLoginAndInitializeForm(New ShowLoginAndInitFormEventArgs)

                Dim initArgs As New InitializingApplicationEventArgs
                RaiseEvent InitializingApplication(initArgs)

                Dim gatewayArgs As New ShowGatewayEventArgs
                RaiseEvent ShowGateway(gatewayArgs)

                ' This application has no gateway form: the program ends when the main form closes.
                If initArgs.Forms.Count = 0 Then Return
                Dim mainForm As System.Windows.Forms.Form = CreateForm(initArgs.Forms(0))
                ' The other forms open once the main form is on screen.
                Dim others As New List(Of Type)(initArgs.Forms)
                others.RemoveAt(0)
                AddHandler mainForm.Shown, Sub(sender As Object, e As EventArgs)
                                               For Each t As Type In others
                                                   CreateForm(t).Show(mainForm)
                                               Next
                                           End Sub
                System.Windows.Forms.Application.Run(mainForm)
            Catch ex As Exception
                If Not ReportException(ex) Then Throw
            Finally
                RemoveHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
            End Try
        End Sub

        Private Shared Function CreateForm(ByVal formType As Type) As System.Windows.Forms.Form
            Return CType(Activator.CreateInstance(formType), System.Windows.Forms.Form)
        End Function

        Private Shared Sub OnThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            If Not ReportException(e.Exception) Then
                System.Windows.Forms.MessageBox.Show(e.Exception.ToString(), System.Windows.Forms.Application.ProductName, _
                                                     System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Sub

        ''' <summary>Raises UnhandledExceptionFound; True when a handler marked it handled.</summary>
        Private Shared Function ReportException(ByVal ex As Exception) As Boolean
            ' An exception thrown by reflection carries the real one inside.
            While TypeOf ex Is Reflection.TargetInvocationException AndAlso ex.InnerException IsNot Nothing
                ex = ex.InnerException
            End While
            Dim args As New UnhandledExceptionFoundEventArgs(ex)
            RaiseEvent UnhandledExceptionFound(args)
            Return args.Handled
        End Function

    End Class

End Namespace
