''' <summary>
''' Settings dialog that copies the application's user settings into its controls on load and writes
''' them back when OK is clicked. The font and colour buttons are the source of truth: their chosen
''' values drive a live preview control and are what saveSettings stores. Every nested control gets
''' hover/focus handlers that show its AccessibleDescription in a shared description box and grey
''' that box out on leave. Save also applies the UI culture named by the chosen language, and the
''' reset button reloads defaults into the controls. A few handlers open links in the shell.
''' </summary>
Public Class SettingsForm

    Private Sub SettingsForm_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        loadSettings()
        ' Hooks are added after loadSettings, so the description text cleared there is not
        ' refilled during loading.
        addHandlersToTLPControls(tlpSettingsForm)

        AddHandler tcSettings.SelectedIndexChanged, AddressOf showTabConfrolDescription

        With My.Application.Info
            Me.Text = .Title
            lblProductName.Text = .ProductName
            ' Appends the version to the label's designer text instead of replacing it.
            lblVersion.Text = String.Format("{0} {1}", lblVersion.Text, .Version.ToString)
            lblCopyright.Text = .Copyright
            lblCompanyName.Text = .CompanyName
        End With

        ' One link spanning the whole text, carrying that text as LinkData, which
        ' lnkTorrizo_LinkClicked then opens.
        lnkTorrizo.Links.Add(0, lnkTorrizo.Text.Length, lnkTorrizo.Text)

        ' Handlers from the Handles clause are attached when the field is assigned, so
        ' SettingsForm_Shutdown (save) runs before this Close handler.
        AddHandler btnOk.Click, AddressOf Close
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively, so controls inside nested panels and tab pages are
    ''' hooked too.
    ''' </summary>
    Private Sub addHandlersToTLPControls(ByVal oParentCtrl As Control)
        If oParentCtrl.HasChildren Then
            For Each oCtrl As Control In oParentCtrl.Controls
                ' A TabControl gets its description from showTabConfrolDescription on tab change,
                ' so it is skipped here but still greys the box when left.
                If TypeOf (oCtrl) IsNot TabControl Then
                    AddHandler oCtrl.MouseHover, AddressOf showOptionDescription
                    AddHandler oCtrl.GotFocus, AddressOf showOptionDescription
                End If
                AddHandler oCtrl.MouseLeave, AddressOf disableOptionDescription
                AddHandler oCtrl.LostFocus, AddressOf disableOptionDescription

                If oCtrl.HasChildren Then addHandlersToTLPControls(oCtrl)
            Next
        End If

    End Sub

    Private Sub showTabConfrolDescription(ByVal sender As Object, ByVal e As System.EventArgs)
        tbOptionDescription.Text = tcSettings.SelectedTab.AccessibleDescription
        tbOptionDescription.Enabled = True
    End Sub

    Private Sub showOptionDescription(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Late-bound member access on Object; works for any Control sender.
        tbOptionDescription.Text = sender.AccessibleDescription
        tbOptionDescription.Enabled = True
    End Sub

    Private Sub disableOptionDescription(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only greys the box; the last description text remains visible.
        tbOptionDescription.Enabled = False
    End Sub

    Private Sub loadSettings()
        Dim settings = My.Settings

        cmbSizeX.Text = settings.SizeX.ToString
        cmbSizeY.Text = settings.SizeY.ToString

        ' Opacity is stored as a fraction and shown as a percent, e.g. 0.85 becomes "85" and
        ' saveSettings turns 85 back into 0.85.
        cmbOpacityHover.Text = (settings.OpacityHover * 100).ToString
        cmbOpacityLeave.Text = (settings.OpacityLeave * 100).ToString

        With settings.Font
            btnFont.Text = String.Format("{0}, {1}, {2}", .Name, .SizeInPoints.ToString, .Style.ToString)
        End With
        btnFont.Font = settings.Font
        fwcPreview.Font = settings.Font

        btnForeColor.Text = settings.ForeColor.Name
        btnForeColor.ForeColor = settings.ForeColor
        fwcPreview.ForeColor = settings.ForeColor
        fwcPreview.rtbPreview.ForeColor = settings.ForeColor

        btnBackColor.Text = settings.BackColor.Name
        btnBackColor.BackColor = settings.BackColor
        ' Back colour fills the inner rich text box, while the border colour below fills the
        ' preview control itself, so the outer area reads as a border.
        fwcPreview.rtbPreview.BackColor = settings.BackColor

        btnBorderColor.Text = settings.BorderColor.Name
        btnBorderColor.BackColor = settings.BorderColor
        fwcPreview.BackColor = settings.BorderColor

        cmbLanguage.Text = settings.Culture

        nudDontShowOften.Value = settings.DontShowOften

        ckbSavePosition.Checked = settings.SavePosition
        ckbMarkAsRead.Checked = settings.MakeAsRead
        ckbUseShortcuts.Checked = settings.UseShortcuts

        tbOptionDescription.Text = Nothing

    End Sub

    Private Sub saveSettings()
        Dim settings = My.Settings

        ' If either size is non-numeric, both stored sizes keep their previous values; Math.Abs
        ' turns "-300" into 300.
        If IsNumeric(cmbSizeX.Text) And IsNumeric(cmbSizeY.Text) Then
            settings.SizeX = Math.Abs(CInt(cmbSizeX.Text))
            settings.SizeY = Math.Abs(CInt(cmbSizeY.Text))
        End If

        settings.OpacityHover = CDbl(cmbOpacityHover.Text) / 100
        settings.OpacityLeave = CDbl(cmbOpacityLeave.Text) / 100

        ' Reads from the buttons rather than the dialogs, because the buttons hold the last
        ' confirmed choice even after a cancelled dialog.
        settings.Font = btnFont.Font
        settings.ForeColor = btnForeColor.ForeColor
        settings.BackColor = btnBackColor.BackColor
        settings.BorderColor = btnBorderColor.BackColor

        settings.Culture = cmbLanguage.Text

        settings.SavePosition = ckbSavePosition.Checked
        settings.MakeAsRead = ckbMarkAsRead.Checked
        settings.UseShortcuts = ckbUseShortcuts.Checked

        settings.DontShowOften = nudDontShowOften.Value

        ' Only when no position has been stored yet (sum zero): with SizeX 200 and SizeY 100 the
        ' result is X 300, Y 150.
        If ckbSavePosition.Checked And (settings.PositionX + settings.PositionY) = 0 Then
            settings.PositionX = (800 / 2) - (settings.SizeX / 2)
            settings.PositionY = (400 / 2) - (settings.SizeY / 2)
        End If

        settings.Save()

        With My.Settings
            ' The settings key is "Language" joined with the chosen Culture text; it is read after
            ' Save, so it reflects the just-saved choice.
            My.Application.ChangeUICulture(.Item("Language" & .Culture))
        End With
    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        Dim sLink = "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=DONATION_ACCOUNT_ID&lc=US&currency_code=EUR&bn=PP%2dDonationsBF%3abtn_donateCC_LG%2egif%3aNonHosted"

        Dim psi As New ProcessStartInfo(sLink)
        Process.Start(psi)
    End Sub

    Private Sub lnkTorrizo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTorrizo.LinkClicked
        Dim psi As New ProcessStartInfo(e.Link.LinkData.ToString)
        Process.Start(psi)
    End Sub

    Private Sub pbTorrizo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbTorrizo.Click
        Dim psi As New ProcessStartInfo(lnkTorrizo.Text)
        Process.Start(psi)
    End Sub

    Private Sub resetSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        My.Settings.Reset()
        ' Reloading pushes the default values back into the controls and preview.
        loadSettings()
    End Sub

    Private Sub setFont(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        ' A cancelled dialog leaves button and preview unchanged.
        If diaFont.ShowDialog() <> DialogResult.OK Then Exit Sub

        btnFont.Text = diaFont.Font.Name & ", " & diaFont.Font.SizeInPoints.ToString & ", " & diaFont.Font.Style.ToString
        btnFont.Font = diaFont.Font
        fwcPreview.Font = diaFont.Font
    End Sub

    Private Sub setForeColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForeColor.Click
        ' diaColor is shared by the three colour buttons, so it opens on whichever colour was last
        ' picked in any of them.
        If diaColor.ShowDialog() <> DialogResult.OK Then Exit Sub

        btnForeColor.Text = diaColor.Color.Name
        btnForeColor.ForeColor = diaColor.Color
        fwcPreview.ForeColor = diaColor.Color
        fwcPreview.rtbPreview.ForeColor = diaColor.Color
    End Sub

    Private Sub setBackColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColor.Click
        If diaColor.ShowDialog() <> DialogResult.OK Then Exit Sub

        btnBackColor.Text = diaColor.Color.Name
        btnBackColor.BackColor = diaColor.Color
        fwcPreview.rtbPreview.BackColor = diaColor.Color
    End Sub

    Private Sub setBorderColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColor.Click
        If diaColor.ShowDialog() <> DialogResult.OK Then Exit Sub

        btnBorderColor.Text = diaColor.Color.Name
        btnBorderColor.BackColor = diaColor.Color
        fwcPreview.BackColor = diaColor.Color
    End Sub

    Private Sub SettingsForm_Shutdown() Handles btnOk.Click
        saveSettings()
    End Sub

End Class
