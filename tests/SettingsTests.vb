''' <summary>
''' Drives the settings dialog through the test host. Each test opens it with
''' Host.WithSettingsDialog, works its controls inside the callback and ends by clicking OK or
''' Cancel, then checks Host.Settings or a flyout opened afterwards. Tests that change stored values
''' put them back with Host.RestoreSettings, mostly in a Finally block so a failed assertion does
''' not carry changed values into later tests. Raise reaches protected event hooks that have no
''' public trigger. Accept answers the modal font and colour pickers that a button click would
''' otherwise block on.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub OpensWithTheStoredValuesAndTheAboutTab()
        ' Stored values are set before the dialog opens, so the assertions below show how each is
        ' rendered: an opacity of 0.7 appears as "70", while SizeY and OpacityLeave, left
        ' untouched, show 200 and 80.
        Host.Settings.SizeX = 250
        Host.Settings.OpacityHover = 0.7
        Host.Settings.MakeAsRead = True
        Host.Settings.DontShowOften = 1500
        Host.Settings.ForeColor = Color.Red
        Try
            Host.WithSettingsDialog(Sub(dialog)
                                        Assert.Equal("250", dialog.cmbSizeX.Text)
                                        Assert.Equal("200", dialog.cmbSizeY.Text)
                                        Assert.Equal("70", dialog.cmbOpacityHover.Text)
                                        Assert.Equal("80", dialog.cmbOpacityLeave.Text)
                                        Assert.Equal("Default", dialog.cmbLanguage.Text)
                                        Assert.Equal(1500D, dialog.nudDontShowOften.Value)
                                        Assert.True(dialog.ckbMarkAsRead.Checked)
                                        Assert.False(dialog.ckbSavePosition.Checked)
                                        Assert.Equal("Red", dialog.btnForeColor.Text)
                                        Assert.Equal(Color.Red, dialog.fwcPreview.rtbPreview.ForeColor)
                                        Assert.Equal("Flyout Auto Preview", dialog.Text)
                                        Assert.Equal("Flyout Auto Preview", dialog.lblProductName.Text)
                                        Assert.Equal("Version 1.0.0.0", dialog.lblVersion.Text)
                                        Assert.Equal("FlyoutAutoPreview developers", dialog.lblCompanyName.Text)
                                        Assert.Contains("©", dialog.lblCopyright.Text)
                                        ' Cancel closes the dialog without storing anything, and
                                        ' the Finally block then restores the values set above.
                                        dialog.btnCancel.PerformClick()
                                    End Sub)
        Finally
            Host.RestoreSettings()
        End Try
    End Sub

    <Fact>
    Public Sub ShowsTheOptionDescriptionsOnHoverFocusAndTabChange()
        Host.WithSettingsDialog(Sub(dialog)
                                    ' Hovering shows the control's description and enables the
                                    ' box, and leaving disables it again. Focus on another control
                                    ' or a tab change replaces the text.
                                    Raise(dialog.ckbMarkAsRead, "OnMouseHover")
                                    Assert.Equal("Mark the item as read when its preview closes.", dialog.tbOptionDescription.Text)
                                    Assert.True(dialog.tbOptionDescription.Enabled)
                                    Raise(dialog.ckbMarkAsRead, "OnMouseLeave")
                                    Assert.False(dialog.tbOptionDescription.Enabled)
                                    Raise(dialog.cmbSizeX, "OnGotFocus")
                                    Assert.Equal("Width of the preview in pixels.", dialog.tbOptionDescription.Text)
                                    dialog.tcSettings.SelectedIndex = 1
                                    Assert.Equal("Font and colours of the preview, shown on the right.", dialog.tbOptionDescription.Text)
                                    dialog.btnCancel.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub OkStoresTheControlsAndTheNextFlyoutUsesThem()
        Try
            Host.WithSettingsDialog(Sub(dialog)
                                        ' The minus sign in the width is dropped, since "-350" is
                                        ' expected back as 350. The percentages 70 and 50 are
                                        ' stored as the fractions 0.7 and 0.5.
                                        dialog.cmbSizeX.Text = "-350"
                                        dialog.cmbSizeY.Text = "250"
                                        dialog.cmbOpacityHover.Text = "70"
                                        dialog.cmbOpacityLeave.Text = "50"
                                        dialog.ckbSavePosition.Checked = True
                                        dialog.btnOk.PerformClick()
                                    End Sub)
            Assert.Equal(350, Host.Settings.SizeX)
            Assert.Equal(250, Host.Settings.SizeY)
            Assert.Equal(0.7, Host.Settings.OpacityHover, 6)
            Assert.Equal(0.5, Host.Settings.OpacityLeave, 6)
            ' With Save position checked, OK also stores a position, expected here as 225,75. The
            ' flyout opened next must take exactly that position and the new 350 by 250 size.
            Assert.Equal(225, Host.Settings.PositionX)
            Assert.Equal(75, Host.Settings.PositionY)
            Host.SelectItems(0)
            Dim flyout As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
            Assert.Equal(New Rectangle(225, 75, 350, 250), flyout.Bounds)
            ' The flyout is expected at the leave opacity, 0.5, compared to two decimal places.
            Assert.Equal(0.5, flyout.Opacity, 2)
        Finally
            ' The selection is cleared and the settings restored even when an assertion above
            ' fails.
            Host.SelectItems()
            Host.RestoreSettings()
        End Try
    End Sub

    <Fact>
    Public Sub OkKeepsTheSizesUnlessBothAreNumbers()
        Host.WithSettingsDialog(Sub(dialog)
                                    ' One non-numeric size is enough to keep both: "400" is
                                    ' ignored because "wide" is not a number, so the defaults 300
                                    ' and 200 stay.
                                    dialog.cmbSizeX.Text = "wide"
                                    dialog.cmbSizeY.Text = "400"
                                    dialog.btnOk.PerformClick()
                                End Sub)
        Assert.Equal(300, Host.Settings.SizeX)
        Assert.Equal(200, Host.Settings.SizeY)
    End Sub

    <Fact>
    Public Sub ResetRestoresTheDefaultsAndCancelKeepsTheStoredSettings()
        Host.Settings.SizeX = 500
        ' The toolbar toggle is clicked before the dialog opens, so the test can check afterwards
        ' that Reset and Cancel leave its state alone.
        Host.ToolbarButton("Flyout Preview").PerformClick()
        Host.WithSettingsDialog(Sub(dialog)
                                    dialog.btnReset.PerformClick()
                                    Assert.Equal("300", dialog.cmbSizeX.Text)
                                    ' Reset writes the defaults to the stored settings at once
                                    ' rather than on OK, so the later Cancel does not bring back
                                    ' 500.
                                    Assert.Equal(300, Host.Settings.SizeX)
                                    dialog.cmbSizeX.Text = "600"
                                    dialog.ckbUseShortcuts.Checked = False
                                    ' Cancel drops only the edits made after the reset: the width
                                    ' 600 and the cleared shortcuts box are not stored.
                                    dialog.btnCancel.PerformClick()
                                End Sub)
        Assert.Equal(300, Host.Settings.SizeX)
        Assert.True(Host.Settings.UseShortcuts)
        Assert.True(Host.ToolbarButton("Flyout Preview").Checked)
        ' Puts back the stored settings changed by the reset and by the SizeX value set at the
        ' start.
        Host.RestoreSettings()
    End Sub

    <Fact>
    Public Sub PickingAFontOrAColourShowsItInThePreview()
        Dim font As New Font(FontFamily.GenericSerif, 12)
        Host.WithSettingsDialog(Sub(dialog)
                                    dialog.tcSettings.SelectedIndex = 1
                                    dialog.diaFont.Font = font
                                    ' Accept clicks the button and confirms the picker that opens,
                                    ' so the font or colour already placed in the dialog component
                                    ' is applied to the preview and the button.
                                    Accept(dialog.btnFont)
                                    Assert.Equal(font, dialog.fwcPreview.Font)
                                    Assert.Equal(font, dialog.btnFont.Font)
                                    dialog.diaColor.Color = Color.Blue
                                    Accept(dialog.btnBackColor)
                                    Assert.Equal(Color.Blue, dialog.fwcPreview.rtbPreview.BackColor)
                                    Assert.Equal("Blue", dialog.btnBackColor.Text)
                                    ' The colour component still holds Blue, so accepting it again
                                    ' for the border makes Blue the BackColor of the preview
                                    ' control itself rather than of its inner text box.
                                    Accept(dialog.btnBorderColor)
                                    Assert.Equal(Color.Blue, dialog.fwcPreview.BackColor)
                                    dialog.btnCancel.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub AChosenLanguageSpeaksInTheFormsOpenedAfterIt()
        Try
            ' Each row holds the name picked in the language box, then the expected captions of
            ' the settings tab and of the Cancel button.
            For Each language As String() In {New String() {"Русский", "Настройки", "Отмена"}, New String() {"Español", "Configuración", "Cancelar"}}
                Host.WithSettingsDialog(Sub(dialog)
                                            dialog.cmbLanguage.Text = language(0)
                                            dialog.btnOk.PerformClick()
                                        End Sub)
                ' The translation is checked in a newly opened dialog and in a newly opened
                ' flyout, both created after OK stored the language.
                Host.WithSettingsDialog(Sub(dialog)
                                            Assert.Equal(language(1), dialog.tpSettings.Text)
                                            Assert.Equal(language(2), dialog.btnCancel.Text)
                                            Assert.Equal(language(0), dialog.cmbLanguage.Text)
                                            dialog.btnCancel.PerformClick()
                                        End Sub)
                Host.SelectItems(0)
                Assert.Equal(language(2), Host.Flyouts().Single().btnCancel.Text)
            Next
        Finally
            Host.SelectItems()
            Host.RestoreSettings()
        End Try
        ' After RestoreSettings a fresh dialog is back in English.
        Host.WithSettingsDialog(Sub(dialog)
                                    Assert.Equal("Settings", dialog.tpSettings.Text)
                                    dialog.btnCancel.PerformClick()
                                End Sub)
    End Sub

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String)
        ' Invokes the protected method with that name and a single EventArgs parameter, found by
        ' reflection on the control's runtime type, as if the event had occurred. A name with no
        ' such overload makes GetMethod return Nothing, and the call then fails.
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks the button and accepts the font or colour dialog that it opens.</summary>
    Private Shared Sub Accept(ByVal button As Button)
        Dim owner As Form = button.FindForm()
        ' PerformClick does not return until the picker closes, so the accepting step runs from a
        ' Windows Forms timer whose ticks are still handled on this thread while the modal picker
        ' pumps messages.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Takes the last open modal form other than the owning dialog.
                                   ' Setting its DialogResult closes it with OK, and until such a
                                   ' form appears the timer simply ticks again.
                                   Dim picker As Form = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot owner AndAlso f.Modal)
                                   If picker IsNot Nothing Then picker.DialogResult = DialogResult.OK
                               End Sub
        timer.Start()
        button.PerformClick()
        ' Disposing stops the timer once the click has returned, so it cannot answer a later
        ' dialog.
        timer.Dispose()
    End Sub
End Class
