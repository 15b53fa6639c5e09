Imports System.Security
Imports System.Windows.Forms
Imports Office = Microsoft.Office.Core
Imports Outlook = Microsoft.Office.Interop.Outlook

<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0), _
 System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Partial Public NotInheritable Class FlyoutAutoPreview
    Inherits Microsoft.Office.Tools.Outlook.OutlookAddIn
    Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint

    Friend WithEvents CustomTaskPanes As Microsoft.Office.Tools.CustomTaskPaneCollection

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Friend WithEvents Application As Outlook.Application

#Region "Private Field Variables"

    Private oFlyout As FlyoutView   'handle to flyout popup window
    Private oOlkItem As Object     'handle to the selected Outlook item
    Private sLastEntryId As String  'last displayed Outlook item
    ''' <summary>
    ''' Starts at DateTime.MinValue, so the first preview never waits on the delay.
    ''' </summary>
    Private tLastPreviewClosed As DateTime  'when last popup was closed
    Private tDontShowOften As Integer   'min delay in milliseconds
    Private x As Integer   'current flyout x-position 
    Private y As Integer   'current flyout y-position 
    Private oExplorer As Outlook.Explorer = Nothing 'selected mail folder
    Private formSettings As SettingsForm    'handle to settings popup window

    Private WithEvents tbarFlyoutAutoPreview As Microsoft.Office.Core.CommandBar   'add-in toolbar
    Private sNamespace As String = "FlyoutAutoPreview"  'translation xml namespace

    Private bFirstRunCB As Boolean = True   'command bar not yet created
    Private bMarkAsRead As Boolean = False  'toggle for mark as read option
    Private bUseShortcuts As Boolean = False    'toggle for compose shortcuts
    Private bTurnFlyoutOn As Boolean = False    'initialization setting
    Private WithEvents btnTurnFlyoutOn As Office.CommandBarButton = Nothing 'toolbar button to toggle flyout
    Private WithEvents btnSettings As Office.CommandBarButton = Nothing ' toolbar button for add-in setting

#End Region

#Region "Add-in Infrastructure"

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New()
        MyBase.New("AddIn", "ThisAddIn")
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' The host Application must be obtained before Globals exposes the add-in and before the
        ' controls are created.
        Me.Application = Me.GetHostItem(Of Outlook.Application)(GetType(Outlook.Application), "Application")
        Globals.FlyoutAutoPreview = Me
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        Me.OnStartup()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Protected Overrides Sub InitializeDataBindings()
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeCachedData()
        If Me.DataHost Is Nothing Then
            Return
        End If
        If Me.DataHost.IsCacheInitialized Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub BindToData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub BeginInitialization()
        Me.BeginInit()
        Me.CustomTaskPanes.BeginInit()
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub EndInitialization()
        Me.CustomTaskPanes.EndInit()
        Me.EndInit()
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeControls()
        Me.CustomTaskPanes = New Microsoft.Office.Tools.CustomTaskPaneCollection(CType(Me.ItemProvider, Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider), Me.HostContext, "CustomTaskPanes", Me, "CustomTaskPanes")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeComponents()
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub OnShutdown()
        ' Task panes are disposed before the base shutdown runs.
        Me.CustomTaskPanes.Dispose()
        MyBase.OnShutdown()
    End Sub

#End Region

#Region "Startup"
    ''' <summary>
    ''' Load the settings, listen to the explorer's selection and add the toolbar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        loadSettings(sender, e)

        oExplorer = Application.ActiveExplorer()
        AddHandler oExplorer.SelectionChange, AddressOf showFlyoutPreview

        If bFirstRunCB And Not isToolBarExists(sNamespace) Then
            tbarFlyoutAutoPreview = oExplorer.CommandBars.Add(sNamespace, Office.MsoBarPosition.msoBarTop, False, True)

            btnTurnFlyoutOn = tbarFlyoutAutoPreview.Controls.Add(Office.MsoControlType.msoControlButton)
            btnTurnFlyoutOn.Caption = "Flyout Preview"
            btnTurnFlyoutOn.TooltipText = "Turn the flyout preview on or off"
            btnTurnFlyoutOn.Style = Office.MsoButtonStyle.msoButtonIconAndCaption
            toggleButtonState()

            btnSettings = tbarFlyoutAutoPreview.Controls.Add(Office.MsoControlType.msoControlButton)
            btnSettings.Caption = "Settings"
            btnSettings.TooltipText = "Flyout preview settings"
            btnSettings.Style = Office.MsoButtonStyle.msoButtonIconAndCaption

            Try
                Dim oConverter As New ImageToPictureDispConverter
                btnTurnFlyoutOn.Picture = oConverter.GetIPictureDispFromImage(My.Resources.flyoutautopreview_32x32)
                btnTurnFlyoutOn.Mask = oConverter.GetIPictureDispFromImage(My.Resources.flyoutautopreview_32x32_mask)
                btnSettings.Picture = btnTurnFlyoutOn.Picture
                btnSettings.Mask = btnTurnFlyoutOn.Mask
            Catch ex As NotImplementedException
                'no COM pictures (Mono): the buttons keep their captions
            End Try

            tbarFlyoutAutoPreview.Visible = True
            bFirstRunCB = False
        End If
    End Sub
#End Region

#Region "Settings"
    ''' <summary>
    ''' Reload the add-in settings
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub loadSettings(ByVal sender As Object, ByVal e As System.EventArgs)
        With My.Settings
            ' The Culture setting selects which Language setting is used as the UI culture.
            My.Application.ChangeUICulture(CStr(.Item("Language" & .Culture)))

            bMarkAsRead = .MakeAsRead  'mark item as read
            bUseShortcuts = .UseShortcuts  'allow composing emails
            bTurnFlyoutOn = .TurnFlyoutOn  'initialization
            tDontShowOften = .DontShowOften    'delay timer
            ' Without a saved position, x and y are recalculated to centre the flyout each time it
            ' opens.
            If .SavePosition Then  'use saved position
                x = .PositionX 'flyout x-corrdinate
                y = .PositionY 'flyout y-corrdinate
            End If
        End With
    End Sub

    ''' <summary>
    ''' Save the settings on shutdown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddIn_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        With My.Settings
            .TurnFlyoutOn = bTurnFlyoutOn
            ' The position is persisted only when SavePosition is on. The on/off state is always
            ' persisted.
            If .SavePosition Then
                .PositionX = x
                .PositionY = y
            End If
            .Save()
        End With
    End Sub
#End Region

#Region "Command Bars"
    ''' <summary>
    ''' Settings Menu
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub showSettings() Handles btnSettings.Click
        formSettings = New SettingsForm()
        ' The reload after the dialog reads the on/off state too: it gets the toolbar's, and the
        ' button then shows what was reloaded (Reset turns the preview on again).
        My.Settings.TurnFlyoutOn = bTurnFlyoutOn
        AddHandler formSettings.FormClosed, AddressOf loadSettings
        AddHandler formSettings.FormClosed, AddressOf toggleButtonState
        AddHandler formSettings.FormClosed, AddressOf removeSettingsHandler
        formSettings.ShowDialog()
    End Sub


    Private Sub removeSettingsHandler()
        formSettings.Dispose()
        RemoveHandler formSettings.FormClosed, AddressOf loadSettings
    End Sub
    ''' <summary>
    ''' The outlook preview window is turned on and off using the toolbar button.
    ''' The toolbar button can be clicked or your can use the keyboard shortcut.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub toggleFlyoutPreview(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef cancelDefault As Boolean) Handles btnTurnFlyoutOn.Click
        ' Only the flag and the button state change here. An open flyout stays open.
        bTurnFlyoutOn = Not bTurnFlyoutOn   'toggle on/off
        toggleButtonState()
    End Sub

    ''' <summary>
    ''' Toggle button state to on/off based on initialization settings
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub toggleButtonState()
        'toggle button
        If bTurnFlyoutOn Then
            btnTurnFlyoutOn.State = True
        Else
            btnTurnFlyoutOn.State = False
        End If
    End Sub
    ''' <summary>
    ''' Check if Toolbar allready exists
    ''' </summary>
    ''' <param name="sName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isToolBarExists(ByVal sName As String) As Boolean
        'search existing toolbars for the given name
        For Each oBar As Office.CommandBar In Application.ActiveExplorer().CommandBars
            ' Exact name match against the active explorer's command bars.
            If oBar.Name = sName Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

#Region "The Popup Window"
    ''' <summary>
    ''' Open the preview flyout
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showFlyoutPreview()
        'check the preview is active
        If bTurnFlyoutOn And Application.ActiveWindow.Equals(oExplorer) Then
            'check something is selected to preview
            If Application.ActiveExplorer.Selection.Count = 1 Then
                ' Only a single selection is previewed. Zero or several selected items show
                ' nothing.
                With oExplorer 'get select object
                    ' The item is kept late-bound because any item type can be selected.
                    oOlkItem = .Selection.Item(1)

                    'center the popup over the explorer unless a saved position is used
                    If Not My.Settings.SavePosition Then
                        ' Division gives a Double that is rounded into the Integer. For example,
                        ' Left 100, Width 1000 and SizeX 400 give 100 + 300 = 400.
                        x = .Left + (.Width - My.Settings.SizeX) / 2
                        y = .Top + (.Height - My.Settings.SizeY) / 2
                    End If
                End With
                'don't open a preview unless..
                ' enough time has passed or
                ' you click on a new email
                If tLastPreviewClosed.AddMilliseconds(tDontShowOften) < Now() _
                Or oOlkItem.EntryID <> sLastEntryId Then

                    'get preview details
                    oFlyout = New FlyoutView

                    With oFlyout
                        'set event handlers if requried
                        AddHandler .FormClosing, AddressOf getFlyoutProperties
                        ' The option is read when the flyout opens. Changing the setting later
                        ' does not affect a flyout that is already open.
                        If bMarkAsRead Then AddHandler .FormClosed, AddressOf markItemAsRead
                        AddHandler .rtbPreview.MouseDoubleClick, AddressOf openSelection
                        ' The form sees key presses before its controls do.
                        .KeyPreview = True
                        AddHandler .rtbPreview.PreviewKeyDown, AddressOf keyListening
                        ' Load fires during Show, so x and y must be set before Show is called.
                        AddHandler .Load, AddressOf setFlyoutLocation

                        'open the preview flyout 
                        .Show()

                        'load email fields
                        .lblSubject.Text = oOlkItem.Subject
                        ' Fields are filled after Show, so the window is already positioned when
                        ' the text arrives. The item is late-bound, and each member must exist on
                        ' the selected item type.
                        .rtbPreview.Text = oOlkItem.Body
                        .lblSize.Text = oOlkItem.Size.ToString()
                        .lblCreationTime.Text = oOlkItem.CreationTime.ToString()
                    End With

                    'record selection
                    sLastEntryId = oOlkItem.EntryID
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mark the Oulook item as read
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub markItemAsRead(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks whichever item oOlkItem holds at the moment the flyout closes.
        oOlkItem.UnRead = False
    End Sub

    ''' <summary>
    ''' Get the position
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub getFlyoutProperties(ByVal sender As Object, ByVal e As System.EventArgs)
        ' FormClosing runs before FormClosed. The close time feeds the reopen delay, and the
        ' dragged position becomes the start for the next flyout and for the shutdown save.
        tLastPreviewClosed = Now()
        With oFlyout
            x = .Left
            y = .Top
        End With
    End Sub


    ''' <summary>
    ''' Set the popup location on screen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub setFlyoutLocation(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is the flyout form being loaded and is late-bound.
        sender.SetDesktopLocation(x, y)
    End Sub

    ''' <summary>
    ''' Create keyboard shortcuts
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub keyListening(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

        Select Case e.KeyData
            ' A modifier pressed alone arrives here before the letter of a combo. These cases
            ' return without closing, so Ctrl+Alt+N can still be typed.
            Case Keys.ControlKey + Keys.Control
                'continue
            Case Keys.ControlKey + Keys.Control + Keys.Shift
                Exit Sub
            Case Keys.ControlKey + Keys.Control + Keys.Alt
                Exit Sub
            Case Keys.ShiftKey + Keys.Shift
                Exit Sub
            Case Keys.ShiftKey + Keys.Shift + Keys.Control
                Exit Sub
            Case Keys.ShiftKey + Keys.Shift + Keys.Alt
                Exit Sub
            Case Keys.Menu + Keys.Alt
                Exit Sub
            Case Keys.Menu + Keys.Shift + Keys.Alt
                Exit Sub
            Case Keys.Menu + Keys.Control + Keys.Alt
                Exit Sub
            ' Shift with the arrow keys and Ctrl+C stay in the flyout so text can be selected and
            ' copied.
            Case Keys.Down + Keys.Shift
                Exit Sub
            Case Keys.Up + Keys.Shift
                Exit Sub
            Case Keys.Right + Keys.Shift
                Exit Sub
            Case Keys.Left + Keys.Shift
                Exit Sub
            Case Keys.C + Keys.Control
                Exit Sub
            Case Keys.N + Keys.Control + Keys.Alt
                ' When shortcuts are off, these combos do nothing: the flyout stays open and the
                ' key is not forwarded.
                If bUseShortcuts Then newMessage()
            Case Keys.S + Keys.Control + Keys.Alt
                If bUseShortcuts Then newPost()
            Case Keys.C + Keys.Control + Keys.Alt
                ' The item is converted to a MailItem here, so the selected item must be a mail
                ' item.
                If bUseShortcuts Then showContact(oOlkItem)
            ' Any key not listed closes the preview, and the key is passed on to the explorer.
            Case Else
                'Close the flyout and forward the keystroke to Outlook.
                oFlyout.Close()
                If Application.ActiveWindow.Equals(oExplorer) Then sendKeyStroke(e)
        End Select
    End Sub

    ''' <summary>
    ''' Send the keystroke back to Outlook
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sendKeyStroke(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        'need to care about key-combos
        Dim sKeyL As String = Nothing
        Dim sKeyS As String
        With e
            ' Concatenating onto Nothing yields just the symbol. Ctrl adds "^" and Alt adds "%".
            If .Control Then sKeyL += "^"
            If .Alt Then sKeyL += "%"
            ' The Keys name in lower case, for example Keys.A becomes "a"; a digit key, D1 or
            ' NumPad1, becomes its digit.
            sKeyS = e.KeyCode.ToString.ToLower
            If sKeyS Like "d#" Or sKeyS Like "numpad#" Then sKeyS = sKeyS.Substring(sKeyS.Length - 1)
            If sKeyS = "return" Then sKeyS = "enter"
            ' Named keys that SendKeys spells otherwise.
            If sKeyS = "next" Then sKeyS = "pgdn"
            If sKeyS = "prior" Then sKeyS = "pgup"
            If sKeyS = "back" Then sKeyS = "backspace"
            If sKeyS = "space" Then sKeyS = " "

            If sKeyS = "down" Or sKeyS = "up" Or sKeyS = "right" Or _
               sKeyS = "left" Or sKeyS = "enter" Or sKeyS = "delete" Or _
               sKeyS = "tab" Or sKeyS = "home" Or sKeyS = "end" Or _
               sKeyS = "pgdn" Or sKeyS = "pgup" Or sKeyS = "insert" Or sKeyS = "backspace" Or _
               sKeyS Like "f#" Or sKeyS Like "f1[0-6]" Then
                ' SendKeys needs braces around named keys, for example Down becomes "{down}".
                sKeyS = "{" & sKeyS & "}"
            End If
            ' Shift adds "+", so Ctrl+Shift+R is sent as "^+r".
            If .Shift Then sKeyL += "+"
        End With

        sKeyL += sKeyS

        ' Sent only when the explorer is again the active window after the flyout closed.
        If Application.ActiveWindow.Equals(oExplorer) Then SendKeys.Send(sKeyL)
    End Sub
#End Region

    ''' <summary>
    ''' creates outlook contact.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showContact(ByVal oItem As Outlook.MailItem)

        'Create a temporary mail item.
        Dim oNewMail As Outlook.MailItem = Application.CreateItem(Outlook.OlItemType.olMailItem)

        'Return the name of the current mail item's sender
        'and save it to a String variable.
        Dim sNewName As String = oItem.SenderName

        'Add the sender of the current mail item as recipient
        'of olNewMail.
        If sNewName Is Nothing = False Then
            ' The sender name is added to a throwaway mail only so that Outlook resolves it to an
            ' address entry. That mail is deleted unsaved at the end.
            Dim oRecipient As Outlook.Recipient = oNewMail.Recipients.Add(oItem.SenderName)
            oRecipient.Resolve()

            If oRecipient.Resolved() Then
                'if exists -show exising contact
                Dim oEntry As Outlook.AddressEntry = oRecipient.AddressEntry
                ' When there is no matching contact this is Nothing, and the address details
                ' dialog is shown instead.
                Dim oContact As Outlook.ContactItem = oEntry.GetContact()

                If Not oContact Is Nothing Then
                    oContact.Display()
                Else
                    oEntry.Details()
                End If
            Else
                'if not exists create new contact
                Dim oRecipients As Outlook.Recipients = oItem.ReplyRecipients
                ' An unresolved sender falls back to the first reply recipient. With no reply
                ' recipients, nothing is shown.
                If oRecipients.Count > 0 Then
                    oRecipients.Item(1).AddressEntry.Details()
                End If
            End If
        End If

        'Delete olNewMail without saving it.
        oNewMail.Delete()

    End Sub

    ''' <summary>
    ''' create new message
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub newMessage()
        Dim NewMailItem As Outlook.MailItem
        NewMailItem = Application.CreateItem(Outlook.OlItemType.olMailItem)
        ' The new message gets the previewed item's plain-text body.
        NewMailItem.Body = oOlkItem.Body
        NewMailItem.Display()
    End Sub

    ''' <summary>
    ''' create new post
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub newPost()
        Dim newPostItem As Outlook.PostItem
        newPostItem = Application.CreateItem(Outlook.OlItemType.olPostItem)
        ' Same as newMessage, but the body goes into a post item.
        newPostItem.Body = oOlkItem.Body
        newPostItem.Display()
    End Sub
    ''' <summary>
    ''' open item
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub openSelection()
        ' Opens the full item window for the previewed item.
        oOlkItem.GetInspector.Display()
    End Sub

End Class
