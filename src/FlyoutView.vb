Public Class FlyoutView

#Region "Variables"

    Private x As Integer = 0
    Private y As Integer = 0

#End Region

#Region "Flyout Startup"

    '-----------------------------------------------------
    ' Add the specific event handlers to the subitems
    ' of the Flyout view.
    '-----------------------------------------------------
    Private Sub Flyout_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With My.Settings
            ' Initialize the Form size
            Me.Width = .SizeX
            Me.Height = .SizeY
            ' Initialize the various fonts
            Me.Font = .Font
            Me.ForeColor = .ForeColor
            rtbPreview.ForeColor = .ForeColor
            Me.BackColor = .BorderColor
            rtbPreview.BackColor = .BackColor
        End With
        ' Set starting visibility
        Call reduceVisibility(sender, e)

        ' Add Handlers
        Call addHandlersToControl(lblClose)
        Call addHandlersToControl(lblResize)
        Call addHandlersToControl(lblSize)
        Call addHandlersToControl(lblCreationTime)
        Call addHandlersToControl(lblSubject)

        AddHandler btnCancel.Click, AddressOf Me.Close
        AddHandler lblClose.Click, AddressOf Me.Close
        AddHandler Me.Deactivate, AddressOf Me.Close
        AddHandler Me.LostFocus, AddressOf Me.Close
    End Sub

#End Region

#Region "Flyout View Initialize Handlers"

    '-----------------------------------------------------
    ' Add also event handlers to the tooltips that handle
    ' the events
    '-----------------------------------------------------
    Private Sub addHandlersToControl(ByVal oCtrl As Control)
        AddHandler oCtrl.MouseHover, AddressOf Me.showToolTip
        AddHandler oCtrl.GotFocus, AddressOf Me.showToolTip
        AddHandler oCtrl.MouseLeave, AddressOf Me.hideToolTip
        AddHandler oCtrl.LostFocus, AddressOf Me.hideToolTip
    End Sub

#End Region

#Region "Flyout View Visibility"

    '-----------------------------------------------------
    ' Increases the control's visibility
    '-----------------------------------------------------
    Private Sub increaseVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbPreview.MouseHover
        Me.Opacity = My.Settings.OpacityHover
    End Sub

    '-----------------------------------------------------
    ' Reduces the control's visibility
    '-----------------------------------------------------
    Private Sub reduceVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbPreview.MouseLeave
        Me.Opacity = My.Settings.OpacityLeave
    End Sub

#End Region

#Region "Drag and Drop Event Handlers"

    '-----------------------------------------------------
    'This event happens when the user clicks the control. 
    '-----------------------------------------------------
    Private Sub lblSubject_MouseDown(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles lblSubject.MouseDown
        ' This code calculates the offset of the mouse pointer 
        ' relative to the form
        y = Control.MousePosition.Y - Me.Top
        x = Control.MousePosition.X - Me.Left
        ' Change cursor
        lblSubject.Cursor = Cursors.SizeAll
        ' Add MouseMove Event Handler
        AddHandler lblSubject.MouseMove, AddressOf moveMe
    End Sub

    '-----------------------------------------------------
    ' This event happens when the user releases the 
    ' mouse button. 
    '-----------------------------------------------------
    Private Sub lblSubject_MouseUp(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles lblSubject.MouseUp
        ' Change cursor
        lblSubject.Cursor = Cursors.Hand
        ' Remove MouseMove Event Handler
        RemoveHandler lblSubject.MouseMove, AddressOf moveMe
    End Sub

    '-----------------------------------------------------
    ' This is the code that actually moves the form.
    '-----------------------------------------------------
    Private Sub moveMe(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Top = Control.MousePosition.Y - y
        Me.Left = Control.MousePosition.X - x
    End Sub

#End Region

#Region "Resize Event Handlers"

    '-----------------------------------------------------
    'This event happens when the user clicks the control. 
    '-----------------------------------------------------
    Private Sub lblResize_MouseDown(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles lblResize.MouseDown
        ' This code calculates the offset of the mouse pointer 
        ' relative to the form
        y = Me.Height - Control.MousePosition.Y
        x = Me.Width - Control.MousePosition.X
        ' Change cursor
        lblResize.Cursor = Cursors.SizeNWSE
        ' Add MouseMove Event Handler
        AddHandler lblResize.MouseMove, AddressOf resizeMe
    End Sub

    '-----------------------------------------------------
    ' This event happens when the user releases the 
    ' mouse button. 
    '-----------------------------------------------------
    Private Sub lblResize_MouseUp(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles lblResize.MouseUp
        ' Change cursor
        lblResize.Cursor = Cursors.Hand
        ' Remove MouseMove Event Handler
        RemoveHandler lblResize.MouseMove, AddressOf resizeMe
    End Sub

    '-----------------------------------------------------
    ' This is the code that actually resizes the form.
    '-----------------------------------------------------
    Private Sub resizeMe(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Height = y + Control.MousePosition.Y
        Me.Width = x + Control.MousePosition.X
    End Sub

#End Region

#Region "Tooltip Handlers"

    '-----------------------------------------------------
    ' Show the current tooltip
    '-----------------------------------------------------
    Private Sub showToolTip(ByVal sender As Object, ByVal e As System.EventArgs)
        With MousePosition
            Dim oFrm As Form
            Dim oLocation As Point
            Dim xCoo As Integer
            Dim yCoo As Integer

            oFrm = DirectCast(sender, Control).FindForm
            oLocation = DirectCast(sender, Control).Location
            xCoo = CInt(.X - (oFrm.Location.X + oLocation.X) + (Cursor.Size.Width / 2))
            yCoo = CInt(.Y - (oFrm.Location.Y + oLocation.Y) + (Cursor.Size.Height / 2))
            ttInfo.Show(sender.AccessibleDescription, DirectCast(sender, IWin32Window), xCoo, yCoo)
        End With
    End Sub

    '-----------------------------------------------------
    ' Hide all tooltips
    '-----------------------------------------------------
    Private Sub hideToolTip(ByVal sender As Object, ByVal e As System.EventArgs)
        ttInfo.Hide(DirectCast(sender, IWin32Window))
    End Sub

#End Region

#Region "Open Link Handler"

    '-----------------------------------------------------
    ' Opens the clicked link
    '-----------------------------------------------------
    Private Sub openLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbPreview.LinkClicked
        Dim oLink As String = e.LinkText
        Dim oProcInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(oLink.Split(CChar(""""))(0))
        System.Diagnostics.Process.Start(oProcInfo)
    End Sub

#End Region

#Region "Flyout View Shutdown"

    '-----------------------------------------------------
    ' Shut down the control
    '-----------------------------------------------------
    Private Sub Flyout_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        ' Execute a closing routine
        Me.Dispose()
    End Sub

#End Region

End Class
