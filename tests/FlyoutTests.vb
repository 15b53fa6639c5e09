Imports System.Reflection

Public Class FlyoutTests

    ''' <summary>
    ''' Row 1's flyout is checked against the stub's parsing of the same .eml file. Its place
    ''' follows from the stub's 800 by 500 explorer and a 300 by 200 flyout: Left is the explorer's
    ''' Left plus (800 − 300) / 2 = 250, and Top its Top plus (500 − 200) / 2 = 150.
    ''' </summary>
    <Fact>
    Public Sub OpensForOneSelectedItemCentredOverTheExplorer()
        Host.SelectItems(1)
        ' Single fails the test unless exactly one flyout is open.
        Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        Dim item As Microsoft.Office.Interop.Outlook.MailItem = Host.Item(1)
        Assert.Equal("Your invoice 4711", flyout.lblSubject.Text)
        Assert.Equal(item.Body, flyout.rtbPreview.Text)
        Assert.Equal(item.Size.ToString(), flyout.lblSize.Text)
        Assert.Equal(item.CreationTime.ToString(), flyout.lblCreationTime.Text)
        Assert.Equal(CInt(Host.Explorer.Left + (Host.Explorer.Width - 300) / 2), flyout.Left)
        Assert.Equal(CInt(Host.Explorer.Top + (Host.Explorer.Height - 200) / 2), flyout.Top)
    End Sub

    <Fact>
    Public Sub OpensNoneForNoneOrSeveralSelected()
        ' With no row selected, no flyout opens.
        Host.SelectItems()
        Assert.Empty(Host.Flyouts())
        Host.SelectItems(0)
        ' Closing the first flyout before adding row 2 makes sure that any flyout found afterwards
        ' comes from the two-row selection.
        Host.Flyouts().Single().Close()
        ' SetSelected adds to the selection here, because the explorer's list allows several rows,
        ' so rows 0 and 2 are both selected.
        Host.Items.SetSelected(2, True)
        Host.Pump()
        Assert.Empty(Host.Flyouts())
    End Sub

    <Fact>
    Public Sub TheSameItemWithinTheDelayOpensNoneAnotherDoes()
        ' Writing the setting is not enough on its own; ReloadSettings makes the add-in read it.
        Host.Settings.DontShowOften = 60000
        Host.ReloadSettings()
        Try
            Host.SelectItems(0)
            ' SelectItems closes the first flyout and selects row 0 again; within the delay, the
            ' same item opens no flyout.
            Host.SelectItems(0)
            Assert.Empty(Host.Flyouts())
            Host.SelectItems(1)
            Assert.Single(Host.Flyouts())
        Finally
            Host.Settings.DontShowOften = 0
            Host.ReloadSettings()
        End Try
    End Sub

    <Fact>
    Public Sub ShowsTheSettingsSizeFontColoursAndOpacity()
        Host.SelectItems(0)
        Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        Assert.Equal(New Size(300, 200), flyout.Size)
        Assert.Equal(Host.Settings.Font, flyout.Font)
        Assert.Equal(Host.Settings.ForeColor, flyout.rtbPreview.ForeColor)
        Assert.Equal(Host.Settings.BackColor, flyout.rtbPreview.BackColor)
        Assert.Equal(Host.Settings.BorderColor, flyout.BackColor)
        ' Opacity is compared to two decimal places: 0.8 at rest, 1.0 while the pointer hovers
        ' over the text, and 0.8 again once it leaves.
        Assert.Equal(0.8, flyout.Opacity, 2)
        Raise(flyout.rtbPreview, "OnMouseHover", EventArgs.Empty)
        Assert.Equal(1.0, flyout.Opacity, 2)
        Raise(flyout.rtbPreview, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(0.8, flyout.Opacity, 2)
    End Sub

    <Fact>
    Public Sub TheCloseLabelAndTheCancelButtonCloseIt()
        Host.SelectItems(0)
        ' lblClose is a label, so its click is raised through OnClick; btnCancel is a button and
        ' has PerformClick.
        Raise(Host.Flyouts().Single().lblClose, "OnClick", EventArgs.Empty)
        Assert.Empty(Host.Flyouts())
        Host.SelectItems(1)
        Host.Flyouts().Single().btnCancel.PerformClick()
        Assert.Empty(Host.Flyouts())
    End Sub

    <Fact>
    Public Sub DraggingTheSubjectMovesItAndTheCornerResizesIt()
        Host.SelectItems(0)
        Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        Dim start As Point = flyout.Location
        Drag(flyout.lblSubject, 40, 30)
        Assert.Equal(New Point(start.X + 40, start.Y + 30), flyout.Location)
        ' The resize starts from the 300 by 200 size, so 50 and 20 more give 350 by 220.
        Drag(flyout.lblResize, 50, 20)
        Assert.Equal(New Size(350, 220), flyout.Size)
    End Sub

    <Fact>
    Public Sub SelectionAndCopyKeysStayInTheFlyout()
        Host.SelectItems(0)
        Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        ' Shift with an arrow extends the text selection and Ctrl+C copies; Keys.ControlKey Or
        ' Keys.Control is what PreviewKeyDown sees for Ctrl pressed alone. None of these keys may
        ' close the flyout.
        For Each key As Keys In {Keys.Down Or Keys.Shift, Keys.Up Or Keys.Shift, Keys.Left Or Keys.Shift, Keys.Right Or Keys.Shift, Keys.C Or Keys.Control, Keys.ControlKey Or Keys.Control}
            Host.Press(flyout, key)
        Next
        Assert.False(flyout.IsDisposed)
    End Sub

    <Fact>
    Public Sub AnyOtherKeyClosesItAndGoesOnToTheExplorer()
        Host.SelectItems(0)
        ' Down with row 0 selected closes the flyout and moves the explorer to row 1, whose own
        ' flyout then opens; the extra Pump lets the passed-on key and the new flyout settle.
        Host.Press(Host.Flyouts().Single(), Keys.Down)
        Host.Pump()
        Assert.Equal(1, Host.Items.SelectedIndex)
        Assert.Equal("Your invoice 4711", Host.Flyouts().Single().lblSubject.Text)
        Host.Press(Host.Flyouts().Single(), Keys.Home)
        Host.Pump()
        Assert.Equal(0, Host.Items.SelectedIndex)
        ' Shift+End from row 0 selects down to the last row, giving three rows, which is every
        ' item in the test mailbox.
        Host.Press(Host.Flyouts().Single(), Keys.End Or Keys.Shift)
        Host.Pump()
        Assert.Equal(3, Host.Items.SelectedIndices.Count)
    End Sub

    <Fact>
    Public Sub ShortcutsComposeAndShowTheSender()
        Host.SelectItems(0)
        Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        ' The stub writes the body with line feeds turned into spaces, and WriteLine adds a line
        ' end, so both sides are trimmed before they are compared.
        Dim body As String = Host.Item(0).Body.Replace(vbLf, " ").Trim()
        Assert.Equal("Message window: " & body, Host.Output(Sub() Host.Press(flyout, Keys.N Or Keys.Control Or Keys.Alt)).Trim())
        Assert.Equal("Post window: " & body, Host.Output(Sub() Host.Press(flyout, Keys.S Or Keys.Control Or Keys.Alt)).Trim())
        Assert.False(flyout.IsDisposed)
        ' Row 0's sender is a contact, so the contact is shown. Rows 1 and 2 resolve only as bare
        ' addresses, so Details prints the address as both name and address.
        Assert.Equal("Contact: Ann Lee <ann@example.org>", SenderShown(0))
        Assert.Equal("Address details: billing@example.net <billing@example.net>", SenderShown(1))
        Assert.Equal("Address details: carol.home@example.com <carol.home@example.com>", SenderShown(2))
    End Sub

    <Fact>
    Public Sub ShortcutsOffDoNothing()
        Host.Settings.UseShortcuts = False
        Host.ReloadSettings()
        Try
            Host.SelectItems(0)
            Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
            ' With UseShortcuts off, neither Ctrl+Alt+N nor Ctrl+Alt+C writes anything, and the
            ' flyout stays open.
            Assert.Equal("", Host.Output(Sub()
                                             Host.Press(flyout, Keys.N Or Keys.Control Or Keys.Alt)
                                             Host.Press(flyout, Keys.C Or Keys.Control Or Keys.Alt)
                                         End Sub))
            Assert.False(flyout.IsDisposed)
        Finally
            ' The shared add-in gets the shortcuts back even when an assertion fails.
            Host.Settings.UseShortcuts = True
            Host.ReloadSettings()
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickingTheTextOpensTheItem()
        Host.SelectItems(2)
        Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        ' A left double click at 5, 5 on the text opens the item's inspector, which the stub
        ' writes as "Item window", then the subject, a colon and the body.
        Dim shown As String = Host.Output(Sub() Raise(flyout.rtbPreview, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
        Assert.StartsWith("Item window: Party on Friday: Are you coming", shown)
    End Sub

    <Fact>
    Public Sub WithMarkAsReadTheItemIsReadOnceItsFlyoutCloses()
        ' Without MakeAsRead, opening and then closing row 1's flyout leaves the item unread.
        Host.SelectItems(1)
        Host.SelectItems()
        Assert.True(Host.Item(1).UnRead)
        Host.Settings.MakeAsRead = True
        Host.ReloadSettings()
        Try
            Host.SelectItems(1)
            ' With MakeAsRead on, the item is still unread while its flyout is open, and becomes
            ' read only once SelectItems has closed the flyout.
            Assert.True(Host.Item(1).UnRead)
            Host.SelectItems()
            Assert.False(Host.Item(1).UnRead)
        Finally
            ' Items are shared across tests, so row 1 is made unread again.
            Host.Item(1).UnRead = True
            Host.Settings.MakeAsRead = False
            Host.ReloadSettings()
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Alt+C in the row's flyout shows its sender; the line written is returned trimmed.
    ''' </summary>
    Private Shared Function SenderShown(ByVal row As Integer) As String
        Host.SelectItems(row)
        Return Host.Output(Sub() Host.Press(Host.Flyouts().Single(), Keys.C Or Keys.Control Or Keys.Alt)).Trim()
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On method.</summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        ' GetMethod asks for a parameter of exactly e's type, so e must be of the class the On
        ' method takes, such as EventArgs for OnClick or MouseEventArgs for OnMouseDown. Pump then
        ' lets the windows handle what the event queued.
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
        Host.Pump()
    End Sub

    ''' <summary>Presses the mouse on the control, moves the pointer by dx, dy, lets go and moves the pointer off.</summary>
    Private Shared Sub Drag(ByVal control As Control, ByVal dx As Integer, ByVal dy As Integer)
        ' The pointer's screen position moves along with the events, so the control sees the same
        ' move whether it reads the event's coordinates or the pointer.
        Dim at As Point = control.PointToScreen(New Point(2, 2))
        Cursor.Position = at
        Raise(control, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Cursor.Position = New Point(at.X + dx, at.Y + dy)
        Raise(control, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 2 + dx, 2 + dy, 0))
        Raise(control, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 2 + dx, 2 + dy, 0))
        Cursor.Position = Point.Empty
    End Sub
End Class
