Imports System.Reflection
Imports Microsoft.VisualStudio.Tools.Office
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in started once in the stand-in host, as the example starts it: Globals takes one
''' add-in per process, so the tests share it. Helpers act on it as a user would.
''' </summary>
Friend Module Host
    Friend ReadOnly Application As Outlook.Application
    Friend ReadOnly AddIn As Global.FlyoutAutoPreview.FlyoutAutoPreview
    Friend ReadOnly Explorer As Outlook.Explorer
    Friend ReadOnly Items As ListBox

    Sub New()
        ' Mono resets only the settings that it has loaded: they are read before they are reset.
        Dim loaded As Boolean = Settings.TurnFlyoutOn
        ResetSettings()
        Application = New Outlook.Application("mailbox")
        AddIn = New Global.FlyoutAutoPreview.FlyoutAutoPreview()
        Dim entry As IOfficeEntryPoint = AddIn
        entry.Initialize(Application)
        entry.InitializeDataBindings()
        entry.FinishInitialization()
        Explorer = Application.ActiveExplorer()
        Items = Explorer.Controls.OfType(Of ListBox)().Single()
        Explorer.Show()
        Pump()
    End Sub

    Friend ReadOnly Property Settings() As Global.FlyoutAutoPreview.MySettings
        Get
            Return Global.FlyoutAutoPreview.MySettings.Default
        End Get
    End Property

    ''' <summary>Lets the windows handle what is queued for them.</summary>
    Friend Sub Pump()
        For i As Integer = 1 To 20
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Closes every flyout, then selects the given row of the explorer, or none.</summary>
    Friend Sub SelectItems(ByVal ParamArray rows As Integer())
        For Each flyout As Global.FlyoutAutoPreview.FlyoutView In Flyouts()
            flyout.Close()
        Next
        Explorer.Activate()
        Items.Focus()
        Items.ClearSelected()
        For Each row As Integer In rows
            Items.SetSelected(row, True)
        Next
        Pump()
    End Sub

    Friend Function Flyouts() As List(Of Global.FlyoutAutoPreview.FlyoutView)
        Return System.Windows.Forms.Application.OpenForms.OfType(Of Global.FlyoutAutoPreview.FlyoutView)().ToList()
    End Function

    Friend Function Item(ByVal row As Integer) As Outlook.MailItem
        Return CType(Items.Items(row), Outlook.MailItem)
    End Function

    ''' <summary>A key pressed in the flyout's text, as its PreviewKeyDown sees it.</summary>
    Friend Sub Press(ByVal flyout As Global.FlyoutAutoPreview.FlyoutView, ByVal key As Keys)
        GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(flyout.rtbPreview, {New PreviewKeyDownEventArgs(key)})
        Pump()
    End Sub

    ''' <summary>A button of the add-in's toolbar on the explorer.</summary>
    Friend Function ToolbarButton(ByVal caption As String) As ToolStripButton
        Return Explorer.Controls.OfType(Of ToolStrip)().SelectMany(Function(bar) bar.Items.OfType(Of ToolStripButton)()).Single(Function(b) b.Text = caption)
    End Function

    ''' <summary>
    ''' Clicks the Settings button and runs the action on the modal dialog it opens. The action
    ''' closes the dialog; when it fails, the dialog is closed and its failure thrown here.
    ''' </summary>
    Friend Sub WithSettingsDialog(ByVal action As Action(Of Global.FlyoutAutoPreview.SettingsForm))
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = System.Windows.Forms.Application.OpenForms.OfType(Of Global.FlyoutAutoPreview.SettingsForm)().FirstOrDefault()
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   timer.Stop()
                                   Try
                                       action(dialog)
                                   Catch ex As Exception
                                       failure = ex
                                       dialog.Close()
                                   End Try
                               End Sub
        timer.Start()
        ToolbarButton("Settings").PerformClick()
        timer.Dispose()
        Pump()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The default settings, but no reopen delay, so that each test can open any item; the delay's
    ''' own test sets one.
    ''' </summary>
    Friend Sub ResetSettings()
        Settings.Reset()
        Settings.DontShowOften = 0
    End Sub

    ''' <summary>Back to the settings that the tests start with, in force in the add-in.</summary>
    Friend Sub RestoreSettings()
        ResetSettings()
        ReloadSettings()
    End Sub

    ''' <summary>Opens the settings and cancels them, which reloads the stored settings.</summary>
    Friend Sub ReloadSettings()
        WithSettingsDialog(Sub(dialog) dialog.btnCancel.PerformClick())
    End Sub

    ''' <summary>What the stand-in host writes to standard output while the action runs.</summary>
    Friend Function Output(ByVal action As Action) As String
        Dim saved As IO.TextWriter = Console.Out
        Dim writer As New IO.StringWriter()
        Console.SetOut(writer)
        Try
            action()
        Finally
            Console.SetOut(saved)
        End Try
        Return writer.ToString()
    End Function
End Module
