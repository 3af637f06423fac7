' Stand-in for the StrataFrame messaging: messages looked up by key in the message data file
' (Messages.xml beside this assembly) and shown as a dialog with the message's caption, text,
' buttons and icon; the answer is returned as a MessageFunctionType.

Imports System.IO
Imports System.Xml

Namespace MicroFour.StrataFrame.Messaging

    ''' <summary>The button a message dialog was closed with.</summary>
    Public Enum MessageFunctionType
        None = 0
        OK = 1
        Cancel = 2
        Abort = 3
        Retry = 4
        Ignore = 5
        Yes = 6
        No = 7
        Help = 8
        ''' <summary>The affirmative answer (OK) of an OK/Cancel question.</summary>
        Info_OKCancel_Yes = OK
    End Enum

    ''' <summary>One message of the message data file.</summary>
    Public Class MessageItem

        Private _key As String
        Private _text As String
        Private _caption As String
        Private _buttons As String
        Private _icon As String

        Public Sub New(ByVal key As String, ByVal text As String, ByVal caption As String, ByVal buttons As String, ByVal icon As String)
            _key = key
            _text = text
            _caption = caption
            _buttons = buttons
            _icon = icon
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public ReadOnly Property Text() As String
            Get
                Return _text
            End Get
        End Property

        Public ReadOnly Property Caption() As String
            Get
                Return _caption
            End Get
        End Property

        Public ReadOnly Property Buttons() As String
            Get
                Return _buttons
            End Get
        End Property

        Public ReadOnly Property Icon() As String
            Get
                Return _icon
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Reads the message data file once and answers look-ups by key.
    ''' </summary>
    Public NotInheritable Class MessageLoader

        Public Const MessageFileName As String = "Messages.xml"

        Private Shared _messages As Dictionary(Of String, MessageItem)
        Private Shared ReadOnly _lock As New Object

        Private Sub New()
        End Sub

        ''' <summary>The text of the message with the given key; the key itself when there is none.</summary>
        Public Shared Function GetMessageTextByKey(ByVal key As String) As String
            Dim item As MessageItem = FindMessage(key)
            If item Is Nothing Then Return key
            Return item.Text
        End Function

        ''' <summary>The message with the given key, or Nothing.</summary>
        Friend Shared Function FindMessage(ByVal key As String) As MessageItem
            If key Is Nothing Then Return Nothing
            Dim messages As Dictionary(Of String, MessageItem) = LoadMessages()
            Dim item As MessageItem = Nothing
            If messages.TryGetValue(key, item) Then Return item
            Return Nothing
        End Function

        ''' <summary>The message whose text is exactly the given text, or Nothing.</summary>
        Friend Shared Function FindMessageByText(ByVal text As String) As MessageItem
            If String.IsNullOrEmpty(text) Then Return Nothing
            For Each item As MessageItem In LoadMessages().Values
                If String.Equals(item.Text, text, StringComparison.Ordinal) Then Return item
            Next
            Return Nothing
        End Function

        Private Shared Function LoadMessages() As Dictionary(Of String, MessageItem)
            SyncLock _lock
                If _messages Is Nothing Then
                    Dim messages As New Dictionary(Of String, MessageItem)(StringComparer.OrdinalIgnoreCase)
                    Dim folder As String = Path.GetDirectoryName(GetType(MessageLoader).Assembly.Location)
                    Dim fileName As String = Path.Combine(folder, MessageFileName)
                    If File.Exists(fileName) Then
                        Dim doc As New XmlDocument
                        doc.Load(fileName)
                        For Each node As XmlNode In doc.SelectNodes("/Messages/Message")
                            Dim el As XmlElement = CType(node, XmlElement)
                            Dim key As String = el.GetAttribute("Key")
                            If key.Length > 0 Then
                                messages(key) = New MessageItem(key, el.InnerText.Trim(), el.GetAttribute("Caption"), _
                                                                el.GetAttribute("Buttons"), el.GetAttribute("Icon"))
                            End If
                        Next
                    End If
                    _messages = messages
                End If
                Return _messages
            End SyncLock
        End Function

    End Class

    ''' <summary>
    ''' Shows messages by key as a modal dialog and returns the button pressed.
    ''' </summary>
    Public NotInheritable Class MessageForm

        ''' <summary>
        ''' Test hook: when set, no dialog is shown; the key is added to ShownKeys and the function's
        ''' answer is returned. The program never sets it.
        ''' </summary>
        Public Shared TestResponder As Func(Of String, MessageFunctionType)

        ''' <summary>The keys shown while TestResponder was set, in order.</summary>
        Public Shared ReadOnly ShownKeys As New List(Of String)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shows the message with the given key, its {0}, {1}.. filled from the arguments. A key
        ''' that is not in the message file is shown as it stands, with the arguments appended.
        ''' </summary>
        Public Shared Function ShowMessageByKey(ByVal key As String, ByVal ParamArray args() As Object) As MessageFunctionType
            Dim item As MessageItem = MessageLoader.FindMessage(key)
            ' A caller may pass a message's text in place of its key.
            If item Is Nothing Then item = MessageLoader.FindMessageByText(key)

            Dim text As String
            Dim caption As String = ""
            Dim buttons As String = "OK"
            Dim icon As String = "Information"
            If item IsNot Nothing Then
                text = FormatText(item.Text, args)
                caption = item.Caption
                If item.Buttons.Length > 0 Then buttons = item.Buttons
                If item.Icon.Length > 0 Then icon = item.Icon
            Else
                text = FormatText(key, args)
            End If
            Return ShowText(key, text, caption, buttons, icon)
        End Function

        ''' <summary>
        ''' Shows a text with the given buttons and icon (names as in the message file) and returns
        ''' the button pressed. The key is what the test hook receives.
        ''' </summary>
        Friend Shared Function ShowText(ByVal key As String, ByVal text As String, ByVal caption As String, _
                                        ByVal buttons As String, ByVal icon As String) As MessageFunctionType
            If TestResponder IsNot Nothing Then
                SyncLock ShownKeys
                    ShownKeys.Add(key)
                End SyncLock
                Return TestResponder(key)
            End If

            If String.IsNullOrEmpty(caption) Then caption = System.Windows.Forms.Application.ProductName
            Dim owner As System.Windows.Forms.IWin32Window = System.Windows.Forms.Form.ActiveForm
            Dim result As System.Windows.Forms.DialogResult
            If buttons.Contains("=") Then
                result = ShowWithNamedButtons(owner, text, caption, buttons)
            ElseIf owner IsNot Nothing Then
                result = System.Windows.Forms.MessageBox.Show(owner, text, caption, ParseButtons(buttons), ParseIcon(icon))
            Else
                result = System.Windows.Forms.MessageBox.Show(text, caption, ParseButtons(buttons), ParseIcon(icon))
            End If
            Return ToFunctionType(result)
        End Function

        ''' <summary>
        ''' Shows the text with buttons of its own labels, given as "Answer=Label|Answer=Label"
        ''' (Answer a DialogResult name, e.g. "Cancel=Back Up and Close|Ignore=Close|No=Stay").
        ''' </summary>
        Private Shared Function ShowWithNamedButtons(ByVal owner As System.Windows.Forms.IWin32Window, ByVal text As String, _
                                                     ByVal caption As String, ByVal buttons As String) As System.Windows.Forms.DialogResult
            Using dialog As New System.Windows.Forms.Form
                dialog.Text = caption
                dialog.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
                dialog.StartPosition = If(owner Is Nothing, System.Windows.Forms.FormStartPosition.CenterScreen, System.Windows.Forms.FormStartPosition.CenterParent)
                dialog.MinimizeBox = False
                dialog.MaximizeBox = False
                Dim bar As New System.Windows.Forms.FlowLayoutPanel With {.AutoSize = True, .Padding = New System.Windows.Forms.Padding(8)}
                For Each part As String In buttons.Split("|"c)
                    Dim pair() As String = part.Split("="c)
                    bar.Controls.Add(New System.Windows.Forms.Button With {.Text = pair(1).Trim(), .AutoSize = True, _
                        .DialogResult = CType([Enum].Parse(GetType(System.Windows.Forms.DialogResult), pair(0).Trim(), True), System.Windows.Forms.DialogResult)})
                Next
                ' Laid out by hand (Mono gives an AutoSize form no width): the text, wrapped at 420
                ' pixels, above the buttons.
                Dim label As New System.Windows.Forms.Label With {.Text = text, .Padding = New System.Windows.Forms.Padding(12)}
                Dim textSize As System.Drawing.Size = System.Windows.Forms.TextRenderer.MeasureText(text, label.Font, _
                    New System.Drawing.Size(420, 0), System.Windows.Forms.TextFormatFlags.WordBreak)
                Dim barSize As System.Drawing.Size = bar.GetPreferredSize(System.Drawing.Size.Empty)
                Dim width As Integer = Math.Max(textSize.Width + 24, barSize.Width)
                label.SetBounds(0, 0, width, textSize.Height + 24)
                bar.Location = New System.Drawing.Point((width - barSize.Width) \ 2, label.Height)
                dialog.Controls.Add(label)
                dialog.Controls.Add(bar)
                dialog.ClientSize = New System.Drawing.Size(width, label.Height + barSize.Height)
                Return dialog.ShowDialog(owner)
            End Using
        End Function

        Private Shared Function FormatText(ByVal text As String, ByVal args() As Object) As String
            If text Is Nothing Then text = ""
            If args Is Nothing OrElse args.Length = 0 Then Return text
            If text.Contains("{0") Then
                Try
                    Return String.Format(text, args)
                Catch ex As FormatException
                    ' More placeholders than arguments: fall through and append them.
                End Try
            End If
            Dim sb As New System.Text.StringBuilder(text)
            For Each arg As Object In args
                If arg IsNot Nothing Then sb.Append(Environment.NewLine).Append(arg.ToString())
            Next
            Return sb.ToString()
        End Function

        Private Shared Function ParseButtons(ByVal buttons As String) As System.Windows.Forms.MessageBoxButtons
            Select Case buttons.ToLowerInvariant()
                Case "okcancel"
                    Return System.Windows.Forms.MessageBoxButtons.OKCancel
                Case "yesno"
                    Return System.Windows.Forms.MessageBoxButtons.YesNo
                Case "yesnocancel"
                    Return System.Windows.Forms.MessageBoxButtons.YesNoCancel
                Case "retrycancel"
                    Return System.Windows.Forms.MessageBoxButtons.RetryCancel
                Case "abortretryignore"
                    Return System.Windows.Forms.MessageBoxButtons.AbortRetryIgnore
                Case Else
                    Return System.Windows.Forms.MessageBoxButtons.OK
            End Select
        End Function

        Private Shared Function ParseIcon(ByVal icon As String) As System.Windows.Forms.MessageBoxIcon
            Select Case icon.ToLowerInvariant()
                Case "question"
                    Return System.Windows.Forms.MessageBoxIcon.Question
                Case "warning"
                    Return System.Windows.Forms.MessageBoxIcon.Warning
                Case "error"
                    Return System.Windows.Forms.MessageBoxIcon.Error
                Case "none"
                    Return System.Windows.Forms.MessageBoxIcon.None
                Case Else
                    Return System.Windows.Forms.MessageBoxIcon.Information
            End Select
        End Function

        Private Shared Function ToFunctionType(ByVal result As System.Windows.Forms.DialogResult) As MessageFunctionType
            Select Case result
                Case System.Windows.Forms.DialogResult.OK
                    Return MessageFunctionType.OK
                Case System.Windows.Forms.DialogResult.Cancel
                    Return MessageFunctionType.Cancel
                Case System.Windows.Forms.DialogResult.Abort
                    Return MessageFunctionType.Abort
                Case System.Windows.Forms.DialogResult.Retry
                    Return MessageFunctionType.Retry
                Case System.Windows.Forms.DialogResult.Ignore
                    Return MessageFunctionType.Ignore
                Case System.Windows.Forms.DialogResult.Yes
                    Return MessageFunctionType.Yes
                Case System.Windows.Forms.DialogResult.No
                    Return MessageFunctionType.No
                Case Else
                    Return MessageFunctionType.None
            End Select
        End Function

    End Class

End Namespace

Namespace MicroFour.StrataFrame.UI

    ''' <summary>
    ''' Message locale and message retrieval (in this namespace, where the screens that use it
    ''' find it).
    ''' </summary>
    Public NotInheritable Class Localization

        Private Shared _messageLocaleID As Integer = Globalization.CultureInfo.CurrentUICulture.LCID

        Private Sub New()
        End Sub

        ''' <summary>The locale the messages are shown in.</summary>
        Public Shared Property MessageLocaleID() As Integer
            Get
                Return _messageLocaleID
            End Get
            Set(ByVal value As Integer)
                _messageLocaleID = value
            End Set
        End Property

        ''' <summary>The locale id of the user interface language of the operating system.</summary>
        Public Shared Function GetActiveLanguage(ByVal applicationKey As String) As Integer
            Return Globalization.CultureInfo.CurrentUICulture.LCID
        End Function

        ''' <summary>The message with the given key; a message showing the key itself when there is none.</summary>
        Public Shared Function RetrieveMessage(ByVal key As String) As Messaging.MessageItem
            Dim item As Messaging.MessageItem = Messaging.MessageLoader.FindMessage(key)
            If item Is Nothing Then item = New Messaging.MessageItem(key, key, "", "OK", "Information")
            Return item
        End Function

    End Class

End Namespace
