<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tcSettingsForm = New System.Windows.Forms.TabControl
        Me.tpSettings = New System.Windows.Forms.TabPage
        Me.tlpSettings = New System.Windows.Forms.TableLayoutPanel
        Me.tbOptionDescription = New System.Windows.Forms.TextBox
        Me.pnlSettings = New System.Windows.Forms.Panel
        Me.tcSettings = New System.Windows.Forms.TabControl
        Me.tpGeneral = New System.Windows.Forms.TabPage
        Me.tlpGeneral = New System.Windows.Forms.TableLayoutPanel
        Me.cmbOpacityLeave = New System.Windows.Forms.ComboBox
        Me.lblOpacityHover = New System.Windows.Forms.Label
        Me.cmbOpacityHover = New System.Windows.Forms.ComboBox
        Me.lblOpacity = New System.Windows.Forms.Label
        Me.ckbSavePosition = New System.Windows.Forms.CheckBox
        Me.lblSizeY = New System.Windows.Forms.Label
        Me.cmbSizeX = New System.Windows.Forms.ComboBox
        Me.lblSizeX = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.lblOpacityLeave = New System.Windows.Forms.Label
        Me.cmbLanguage = New System.Windows.Forms.ComboBox
        Me.cmbSizeY = New System.Windows.Forms.ComboBox
        Me.ckbMarkAsRead = New System.Windows.Forms.CheckBox
        Me.lblDontShowOften = New System.Windows.Forms.Label
        Me.nudDontShowOften = New System.Windows.Forms.NumericUpDown
        Me.ckbUseShortcuts = New System.Windows.Forms.CheckBox
        Me.pnlSeparator = New System.Windows.Forms.Panel
        Me.tpAppearance = New System.Windows.Forms.TabPage
        Me.tlpAppearance = New System.Windows.Forms.TableLayoutPanel
        Me.btnBackColor = New System.Windows.Forms.Button
        Me.lblBackColor = New System.Windows.Forms.Label
        Me.btnForeColor = New System.Windows.Forms.Button
        Me.lblColor = New System.Windows.Forms.Label
        Me.btnFont = New System.Windows.Forms.Button
        Me.lblFont = New System.Windows.Forms.Label
        Me.lblBorderColor = New System.Windows.Forms.Label
        Me.btnBorderColor = New System.Windows.Forms.Button
        Me.fwcPreview = New Global.FlyoutAutoPreview.FlyoutViewControl
        Me.tpAbout = New System.Windows.Forms.TabPage
        Me.tlpAbout = New System.Windows.Forms.TableLayoutPanel
        Me.tbDescription = New System.Windows.Forms.TextBox
        Me.btnDonate = New System.Windows.Forms.Button
        Me.pbTorrizo = New System.Windows.Forms.PictureBox
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lnkTorrizo = New System.Windows.Forms.LinkLabel
        Me.tlpSettingsForm = New System.Windows.Forms.TableLayoutPanel
        Me.btnReset = New System.Windows.Forms.Button
        Me.diaFont = New System.Windows.Forms.FontDialog
        Me.diaColor = New System.Windows.Forms.ColorDialog
        Me.tcSettingsForm.SuspendLayout()
        Me.tpSettings.SuspendLayout()
        Me.tlpSettings.SuspendLayout()
        Me.pnlSettings.SuspendLayout()
        Me.tcSettings.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tlpGeneral.SuspendLayout()
        CType(Me.nudDontShowOften, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAppearance.SuspendLayout()
        Me.tlpAppearance.SuspendLayout()
        Me.tpAbout.SuspendLayout()
        Me.tlpAbout.SuspendLayout()
        CType(Me.pbTorrizo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpSettingsForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tcSettingsForm
        '
        Me.tlpSettingsForm.SetColumnSpan(Me.tcSettingsForm, 3)
        Me.tcSettingsForm.Controls.Add(Me.tpSettings)
        Me.tcSettingsForm.Controls.Add(Me.tpAbout)
        resources.ApplyResources(Me.tcSettingsForm, "tcSettingsForm")
        Me.tcSettingsForm.Name = "tcSettingsForm"
        Me.tcSettingsForm.SelectedIndex = 0
        Me.tcSettingsForm.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'tpSettings
        '
        Me.tpSettings.Controls.Add(Me.tlpSettings)
        resources.ApplyResources(Me.tpSettings, "tpSettings")
        Me.tpSettings.Name = "tpSettings"
        Me.tpSettings.UseVisualStyleBackColor = True
        '
        'tlpSettings
        '
        resources.ApplyResources(Me.tlpSettings, "tlpSettings")
        Me.tlpSettings.Controls.Add(Me.tbOptionDescription, 0, 1)
        Me.tlpSettings.Controls.Add(Me.pnlSettings, 0, 0)
        Me.tlpSettings.Name = "tlpSettings"
        '
        'tbOptionDescription
        '
        resources.ApplyResources(Me.tbOptionDescription, "tbOptionDescription")
        Me.tbOptionDescription.Name = "tbOptionDescription"
        Me.tbOptionDescription.ReadOnly = True
        '
        'pnlSettings
        '
        Me.pnlSettings.Controls.Add(Me.tcSettings)
        resources.ApplyResources(Me.pnlSettings, "pnlSettings")
        Me.pnlSettings.Name = "pnlSettings"
        '
        'tcSettings
        '
        Me.tcSettings.Controls.Add(Me.tpGeneral)
        Me.tcSettings.Controls.Add(Me.tpAppearance)
        resources.ApplyResources(Me.tcSettings, "tcSettings")
        Me.tcSettings.Multiline = True
        Me.tcSettings.Name = "tcSettings"
        Me.tcSettings.SelectedIndex = 0
        Me.tcSettings.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'tpGeneral
        '
        resources.ApplyResources(Me.tpGeneral, "tpGeneral")
        Me.tpGeneral.Controls.Add(Me.tlpGeneral)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'tlpGeneral
        '
        resources.ApplyResources(Me.tlpGeneral, "tlpGeneral")
        Me.tlpGeneral.Controls.Add(Me.cmbOpacityLeave, 2, 4)
        Me.tlpGeneral.Controls.Add(Me.lblOpacityHover, 1, 3)
        Me.tlpGeneral.Controls.Add(Me.cmbOpacityHover, 2, 3)
        Me.tlpGeneral.Controls.Add(Me.lblOpacity, 0, 3)
        Me.tlpGeneral.Controls.Add(Me.ckbSavePosition, 4, 3)
        Me.tlpGeneral.Controls.Add(Me.lblSizeY, 0, 2)
        Me.tlpGeneral.Controls.Add(Me.cmbSizeX, 2, 1)
        Me.tlpGeneral.Controls.Add(Me.lblSizeX, 1, 1)
        Me.tlpGeneral.Controls.Add(Me.lblSize, 0, 1)
        Me.tlpGeneral.Controls.Add(Me.lblLanguage, 0, 0)
        Me.tlpGeneral.Controls.Add(Me.lblOpacityLeave, 0, 4)
        Me.tlpGeneral.Controls.Add(Me.cmbLanguage, 1, 0)
        Me.tlpGeneral.Controls.Add(Me.cmbSizeY, 2, 2)
        Me.tlpGeneral.Controls.Add(Me.ckbMarkAsRead, 4, 2)
        Me.tlpGeneral.Controls.Add(Me.lblDontShowOften, 4, 1)
        Me.tlpGeneral.Controls.Add(Me.nudDontShowOften, 5, 1)
        Me.tlpGeneral.Controls.Add(Me.ckbUseShortcuts, 4, 4)
        Me.tlpGeneral.Controls.Add(Me.pnlSeparator, 3, 1)
        Me.tlpGeneral.Name = "tlpGeneral"
        '
        'cmbOpacityLeave
        '
        resources.ApplyResources(Me.cmbOpacityLeave, "cmbOpacityLeave")
        Me.cmbOpacityLeave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOpacityLeave.FormattingEnabled = True
        Me.cmbOpacityLeave.Items.AddRange(New Object() {resources.GetString("cmbOpacityLeave.Items"), resources.GetString("cmbOpacityLeave.Items1"), resources.GetString("cmbOpacityLeave.Items2"), resources.GetString("cmbOpacityLeave.Items3"), resources.GetString("cmbOpacityLeave.Items4"), resources.GetString("cmbOpacityLeave.Items5"), resources.GetString("cmbOpacityLeave.Items6"), resources.GetString("cmbOpacityLeave.Items7"), resources.GetString("cmbOpacityLeave.Items8"), resources.GetString("cmbOpacityLeave.Items9")})
        Me.cmbOpacityLeave.Name = "cmbOpacityLeave"
        '
        'lblOpacityHover
        '
        resources.ApplyResources(Me.lblOpacityHover, "lblOpacityHover")
        Me.lblOpacityHover.Name = "lblOpacityHover"
        '
        'cmbOpacityHover
        '
        resources.ApplyResources(Me.cmbOpacityHover, "cmbOpacityHover")
        Me.cmbOpacityHover.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOpacityHover.FormattingEnabled = True
        Me.cmbOpacityHover.Items.AddRange(New Object() {resources.GetString("cmbOpacityHover.Items"), resources.GetString("cmbOpacityHover.Items1"), resources.GetString("cmbOpacityHover.Items2"), resources.GetString("cmbOpacityHover.Items3"), resources.GetString("cmbOpacityHover.Items4"), resources.GetString("cmbOpacityHover.Items5"), resources.GetString("cmbOpacityHover.Items6"), resources.GetString("cmbOpacityHover.Items7"), resources.GetString("cmbOpacityHover.Items8"), resources.GetString("cmbOpacityHover.Items9")})
        Me.cmbOpacityHover.Name = "cmbOpacityHover"
        '
        'lblOpacity
        '
        resources.ApplyResources(Me.lblOpacity, "lblOpacity")
        Me.lblOpacity.Name = "lblOpacity"
        '
        'ckbSavePosition
        '
        resources.ApplyResources(Me.ckbSavePosition, "ckbSavePosition")
        Me.tlpGeneral.SetColumnSpan(Me.ckbSavePosition, 2)
        Me.ckbSavePosition.Name = "ckbSavePosition"
        Me.ckbSavePosition.UseVisualStyleBackColor = True
        '
        'lblSizeY
        '
        resources.ApplyResources(Me.lblSizeY, "lblSizeY")
        Me.tlpGeneral.SetColumnSpan(Me.lblSizeY, 2)
        Me.lblSizeY.Name = "lblSizeY"
        '
        'cmbSizeX
        '
        resources.ApplyResources(Me.cmbSizeX, "cmbSizeX")
        Me.cmbSizeX.FormattingEnabled = True
        Me.cmbSizeX.Items.AddRange(New Object() {resources.GetString("cmbSizeX.Items"), resources.GetString("cmbSizeX.Items1"), resources.GetString("cmbSizeX.Items2"), resources.GetString("cmbSizeX.Items3"), resources.GetString("cmbSizeX.Items4")})
        Me.cmbSizeX.Name = "cmbSizeX"
        '
        'lblSizeX
        '
        resources.ApplyResources(Me.lblSizeX, "lblSizeX")
        Me.lblSizeX.Name = "lblSizeX"
        '
        'lblSize
        '
        resources.ApplyResources(Me.lblSize, "lblSize")
        Me.lblSize.Name = "lblSize"
        '
        'lblLanguage
        '
        resources.ApplyResources(Me.lblLanguage, "lblLanguage")
        Me.lblLanguage.Name = "lblLanguage"
        '
        'lblOpacityLeave
        '
        resources.ApplyResources(Me.lblOpacityLeave, "lblOpacityLeave")
        Me.tlpGeneral.SetColumnSpan(Me.lblOpacityLeave, 2)
        Me.lblOpacityLeave.Name = "lblOpacityLeave"
        '
        'cmbLanguage
        '
        resources.ApplyResources(Me.cmbLanguage, "cmbLanguage")
        Me.tlpGeneral.SetColumnSpan(Me.cmbLanguage, 5)
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.Items.AddRange(New Object() {resources.GetString("cmbLanguage.Items"), resources.GetString("cmbLanguage.Items1"), resources.GetString("cmbLanguage.Items2"), resources.GetString("cmbLanguage.Items3")})
        Me.cmbLanguage.Name = "cmbLanguage"
        '
        'cmbSizeY
        '
        resources.ApplyResources(Me.cmbSizeY, "cmbSizeY")
        Me.cmbSizeY.FormattingEnabled = True
        Me.cmbSizeY.Items.AddRange(New Object() {resources.GetString("cmbSizeY.Items"), resources.GetString("cmbSizeY.Items1"), resources.GetString("cmbSizeY.Items2"), resources.GetString("cmbSizeY.Items3"), resources.GetString("cmbSizeY.Items4")})
        Me.cmbSizeY.Name = "cmbSizeY"
        '
        'ckbMarkAsRead
        '
        resources.ApplyResources(Me.ckbMarkAsRead, "ckbMarkAsRead")
        Me.tlpGeneral.SetColumnSpan(Me.ckbMarkAsRead, 2)
        Me.ckbMarkAsRead.Name = "ckbMarkAsRead"
        Me.ckbMarkAsRead.UseVisualStyleBackColor = True
        '
        'lblDontShowOften
        '
        resources.ApplyResources(Me.lblDontShowOften, "lblDontShowOften")
        Me.lblDontShowOften.Name = "lblDontShowOften"
        '
        'nudDontShowOften
        '
        resources.ApplyResources(Me.nudDontShowOften, "nudDontShowOften")
        Me.nudDontShowOften.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudDontShowOften.Name = "nudDontShowOften"
        '
        'ckbUseShortcuts
        '
        resources.ApplyResources(Me.ckbUseShortcuts, "ckbUseShortcuts")
        Me.tlpGeneral.SetColumnSpan(Me.ckbUseShortcuts, 2)
        Me.ckbUseShortcuts.Name = "ckbUseShortcuts"
        Me.ckbUseShortcuts.UseVisualStyleBackColor = True
        '
        'pnlSeparator
        '
        resources.ApplyResources(Me.pnlSeparator, "pnlSeparator")
        Me.pnlSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSeparator.Name = "pnlSeparator"
        Me.tlpGeneral.SetRowSpan(Me.pnlSeparator, 4)
        '
        'tpAppearance
        '
        resources.ApplyResources(Me.tpAppearance, "tpAppearance")
        Me.tpAppearance.Controls.Add(Me.tlpAppearance)
        Me.tpAppearance.Name = "tpAppearance"
        Me.tpAppearance.UseVisualStyleBackColor = True
        '
        'tlpAppearance
        '
        resources.ApplyResources(Me.tlpAppearance, "tlpAppearance")
        Me.tlpAppearance.Controls.Add(Me.btnBackColor, 1, 2)
        Me.tlpAppearance.Controls.Add(Me.lblBackColor, 0, 2)
        Me.tlpAppearance.Controls.Add(Me.btnForeColor, 1, 1)
        Me.tlpAppearance.Controls.Add(Me.lblColor, 0, 1)
        Me.tlpAppearance.Controls.Add(Me.btnFont, 1, 0)
        Me.tlpAppearance.Controls.Add(Me.lblFont, 0, 0)
        Me.tlpAppearance.Controls.Add(Me.lblBorderColor, 0, 3)
        Me.tlpAppearance.Controls.Add(Me.btnBorderColor, 1, 3)
        Me.tlpAppearance.Controls.Add(Me.fwcPreview, 2, 1)
        Me.tlpAppearance.Name = "tlpAppearance"
        '
        'btnBackColor
        '
        resources.ApplyResources(Me.btnBackColor, "btnBackColor")
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.UseVisualStyleBackColor = True
        '
        'lblBackColor
        '
        resources.ApplyResources(Me.lblBackColor, "lblBackColor")
        Me.lblBackColor.Name = "lblBackColor"
        '
        'btnForeColor
        '
        resources.ApplyResources(Me.btnForeColor, "btnForeColor")
        Me.btnForeColor.Name = "btnForeColor"
        Me.btnForeColor.UseVisualStyleBackColor = True
        '
        'lblColor
        '
        resources.ApplyResources(Me.lblColor, "lblColor")
        Me.lblColor.Name = "lblColor"
        '
        'btnFont
        '
        resources.ApplyResources(Me.btnFont, "btnFont")
        Me.tlpAppearance.SetColumnSpan(Me.btnFont, 2)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'lblFont
        '
        resources.ApplyResources(Me.lblFont, "lblFont")
        Me.lblFont.Name = "lblFont"
        '
        'lblBorderColor
        '
        resources.ApplyResources(Me.lblBorderColor, "lblBorderColor")
        Me.lblBorderColor.Name = "lblBorderColor"
        '
        'btnBorderColor
        '
        resources.ApplyResources(Me.btnBorderColor, "btnBorderColor")
        Me.btnBorderColor.Name = "btnBorderColor"
        Me.btnBorderColor.UseVisualStyleBackColor = True
        '
        'fwcPreview
        '
        resources.ApplyResources(Me.fwcPreview, "fwcPreview")
        Me.fwcPreview.ForeColor = System.Drawing.Color.Black
        Me.fwcPreview.Name = "fwcPreview"
        Me.tlpAppearance.SetRowSpan(Me.fwcPreview, 4)
        '
        'tpAbout
        '
        Me.tpAbout.Controls.Add(Me.tlpAbout)
        resources.ApplyResources(Me.tpAbout, "tpAbout")
        Me.tpAbout.Name = "tpAbout"
        Me.tpAbout.UseVisualStyleBackColor = True
        '
        'tlpAbout
        '
        resources.ApplyResources(Me.tlpAbout, "tlpAbout")
        Me.tlpAbout.Controls.Add(Me.tbDescription, 1, 5)
        Me.tlpAbout.Controls.Add(Me.btnDonate, 0, 5)
        Me.tlpAbout.Controls.Add(Me.pbTorrizo, 0, 0)
        Me.tlpAbout.Controls.Add(Me.lblProductName, 1, 0)
        Me.tlpAbout.Controls.Add(Me.lblVersion, 1, 1)
        Me.tlpAbout.Controls.Add(Me.lblCopyright, 1, 2)
        Me.tlpAbout.Controls.Add(Me.lblCompanyName, 1, 3)
        Me.tlpAbout.Controls.Add(Me.lblDescription, 1, 4)
        Me.tlpAbout.Controls.Add(Me.lnkTorrizo, 0, 4)
        Me.tlpAbout.Name = "tlpAbout"
        '
        'tbDescription
        '
        resources.ApplyResources(Me.tbDescription, "tbDescription")
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.ReadOnly = True
        Me.tlpAbout.SetRowSpan(Me.tbDescription, 2)
        '
        'btnDonate
        '
        resources.ApplyResources(Me.btnDonate, "btnDonate")
        Me.btnDonate.Image = Global.FlyoutAutoPreview.My.Resources.Resources.btn_donateCC_LG
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.UseVisualStyleBackColor = True
        '
        'pbTorrizo
        '
        resources.ApplyResources(Me.pbTorrizo, "pbTorrizo")
        Me.pbTorrizo.Image = Global.FlyoutAutoPreview.My.Resources.Resources.torrizo
        Me.pbTorrizo.Name = "pbTorrizo"
        Me.tlpAbout.SetRowSpan(Me.pbTorrizo, 4)
        Me.pbTorrizo.TabStop = False
        '
        'lblProductName
        '
        resources.ApplyResources(Me.lblProductName, "lblProductName")
        Me.lblProductName.Name = "lblProductName"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'lblCopyright
        '
        resources.ApplyResources(Me.lblCopyright, "lblCopyright")
        Me.lblCopyright.Name = "lblCopyright"
        '
        'lblCompanyName
        '
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        Me.lblCompanyName.Name = "lblCompanyName"
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'lnkTorrizo
        '
        resources.ApplyResources(Me.lnkTorrizo, "lnkTorrizo")
        Me.lnkTorrizo.Name = "lnkTorrizo"
        Me.lnkTorrizo.TabStop = True
        '
        'tlpSettingsForm
        '
        resources.ApplyResources(Me.tlpSettingsForm, "tlpSettingsForm")
        Me.tlpSettingsForm.Controls.Add(Me.btnCancel, 2, 1)
        Me.tlpSettingsForm.Controls.Add(Me.tcSettingsForm, 0, 0)
        Me.tlpSettingsForm.Controls.Add(Me.btnOk, 1, 1)
        Me.tlpSettingsForm.Controls.Add(Me.btnReset, 0, 1)
        Me.tlpSettingsForm.Name = "tlpSettingsForm"
        '
        'btnReset
        '
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'SettingsForm
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpSettingsForm)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.ShowIcon = False
        Me.tcSettingsForm.ResumeLayout(False)
        Me.tpSettings.ResumeLayout(False)
        Me.tpSettings.PerformLayout()
        Me.tlpSettings.ResumeLayout(False)
        Me.tlpSettings.PerformLayout()
        Me.pnlSettings.ResumeLayout(False)
        Me.tcSettings.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tlpGeneral.ResumeLayout(False)
        Me.tlpGeneral.PerformLayout()
        CType(Me.nudDontShowOften, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAppearance.ResumeLayout(False)
        Me.tlpAppearance.ResumeLayout(False)
        Me.tlpAppearance.PerformLayout()
        Me.tpAbout.ResumeLayout(False)
        Me.tpAbout.PerformLayout()
        Me.tlpAbout.ResumeLayout(False)
        Me.tlpAbout.PerformLayout()
        CType(Me.pbTorrizo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpSettingsForm.ResumeLayout(False)
        Me.tlpSettingsForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tcSettingsForm As System.Windows.Forms.TabControl
    Friend WithEvents tpSettings As System.Windows.Forms.TabPage
    Friend WithEvents tpAbout As System.Windows.Forms.TabPage
    Friend WithEvents tlpAbout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pbTorrizo As System.Windows.Forms.PictureBox
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lnkTorrizo As System.Windows.Forms.LinkLabel
    Friend WithEvents tbDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnDonate As System.Windows.Forms.Button
    Friend WithEvents tlpSettingsForm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbOptionDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents cmbSizeX As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSizeY As System.Windows.Forms.ComboBox
    Friend WithEvents lblSizeX As System.Windows.Forms.Label
    Friend WithEvents lblSizeY As System.Windows.Forms.Label
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents lblOpacityHover As System.Windows.Forms.Label
    Friend WithEvents lblOpacityLeave As System.Windows.Forms.Label
    Friend WithEvents cmbOpacityHover As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOpacityLeave As System.Windows.Forms.ComboBox
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents diaFont As System.Windows.Forms.FontDialog
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents btnForeColor As System.Windows.Forms.Button
    Friend WithEvents diaColor As System.Windows.Forms.ColorDialog
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents ckbSavePosition As System.Windows.Forms.CheckBox
    Friend WithEvents lblBackColor As System.Windows.Forms.Label
    Friend WithEvents btnBackColor As System.Windows.Forms.Button
    Friend WithEvents tlpSettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tcSettings As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpAppearance As System.Windows.Forms.TabPage
    Friend WithEvents tlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpAppearance As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents fwcPreview As Global.FlyoutAutoPreview.FlyoutViewControl
    Friend WithEvents lblBorderColor As System.Windows.Forms.Label
    Friend WithEvents btnBorderColor As System.Windows.Forms.Button
    Friend WithEvents ckbMarkAsRead As System.Windows.Forms.CheckBox
    Friend WithEvents lblDontShowOften As System.Windows.Forms.Label
    Friend WithEvents nudDontShowOften As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckbUseShortcuts As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSeparator As System.Windows.Forms.Panel
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents pnlSettings As System.Windows.Forms.Panel
End Class
