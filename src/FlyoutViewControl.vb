''' <summary>
''' Gives a flyout panel pointer and focus tooltips plus cursor feedback on two labels. On load it
''' wires show and hide handlers to every control nested under tlpFlyoutView. Each control then
''' shows its AccessibleDescription near the pointer and hides it on leave or lost focus. Pressing
''' lblSubject or lblResize shows a move or diagonal-resize cursor until release restores the hand.
''' </summary>
Public Class FlyoutViewControl
    Dim x As Integer = 0
    Dim y As Integer = 0

    Private Sub Flyout_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        addHandlersToTLPControls(tlpFlyoutView)
    End Sub


    ''' <summary>
    ''' Recurses depth-first so controls inside nested containers are wired too; the control passed
    ''' in is not wired itself.
    ''' </summary>
    Private Sub addHandlersToTLPControls(ByVal oParentCtrl As Control)
        If oParentCtrl.HasChildren Then
            For Each oCtrl As Control In oParentCtrl.Controls()
                AddHandler oCtrl.MouseHover, AddressOf showToolTip
                AddHandler oCtrl.GotFocus, AddressOf showToolTip
                AddHandler oCtrl.MouseLeave, AddressOf hideToolTip
                AddHandler oCtrl.LostFocus, AddressOf hideToolTip

                If oCtrl.HasChildren Then
                    addHandlersToTLPControls(oCtrl)
                End If
            Next

        End If
    End Sub

    Private Sub showToolTip(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oForm As Form
        Dim oLocation As Point

        Dim x As Integer = MousePosition.X
        Dim y As Integer = MousePosition.Y
        oForm = sender.FindForm()
        oLocation = sender.FindForm().Location
        Dim oCursorSize As Size = Cursor.Size

        ' Converts screen coordinates to ones relative to the form's top-left corner, then shifts
        ' by half the cursor size; a pointer at (500,300), form at (100,50) and a 32x32 cursor
        ' give (416,266).
        x = CInt(x - oLocation.X + oCursorSize.Width / 2)
        y = CInt(y - oLocation.Y + oCursorSize.Height / 2)

        ttInfo.Show(sender.AccessibleDescription(), oForm, x, y)

    End Sub

    Private Sub hideToolTip(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Clears every caption the tooltip holds before hiding it.
        ttInfo.RemoveAll()
        ttInfo.Hide(sender)

    End Sub

    Private Sub lblSubject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSubject.MouseDown
        lblSubject.Cursor = System.Windows.Forms.Cursors.SizeAll
    End Sub


    Private Sub lblSubject_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSubject.MouseUp
        lblSubject.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

    Private Sub lblResize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblResize.MouseDown
        lblResize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
    End Sub

    Private Sub lblResize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblResize.MouseUp
        lblResize.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub


    Private Sub Flyout_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
