<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlyoutView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FlyoutView))
        Me.tlpFlyoutView = New System.Windows.Forms.TableLayoutPanel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.rtbPreview = New System.Windows.Forms.RichTextBox
        Me.lblResize = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.lblSubject = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.lblCreationTime = New System.Windows.Forms.Label
        Me.ttInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlFlyoutView = New System.Windows.Forms.Panel
        Me.tlpFlyoutView.SuspendLayout()
        Me.pnlFlyoutView.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpFlyoutView
        '
        resources.ApplyResources(Me.tlpFlyoutView, "tlpFlyoutView")
        Me.tlpFlyoutView.Controls.Add(Me.btnCancel, 2, 2)
        Me.tlpFlyoutView.Controls.Add(Me.rtbPreview, 0, 1)
        Me.tlpFlyoutView.Controls.Add(Me.lblResize, 3, 2)
        Me.tlpFlyoutView.Controls.Add(Me.lblClose, 3, 0)
        Me.tlpFlyoutView.Controls.Add(Me.lblSubject, 0, 0)
        Me.tlpFlyoutView.Controls.Add(Me.lblSize, 0, 2)
        Me.tlpFlyoutView.Controls.Add(Me.lblCreationTime, 1, 2)
        Me.tlpFlyoutView.Name = "tlpFlyoutView"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'rtbPreview
        '
        Me.rtbPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpFlyoutView.SetColumnSpan(Me.rtbPreview, 4)
        resources.ApplyResources(Me.rtbPreview, "rtbPreview")
        Me.rtbPreview.Name = "rtbPreview"
        Me.rtbPreview.ReadOnly = True
        '
        'lblResize
        '
        resources.ApplyResources(Me.lblResize, "lblResize")
        Me.lblResize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblResize.Image = My.Resources.Resources.resize_12
        Me.lblResize.Name = "lblResize"
        '
        'lblClose
        '
        resources.ApplyResources(Me.lblClose, "lblClose")
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Image = My.Resources.Resources.close_12
        Me.lblClose.Name = "lblClose"
        '
        'lblSubject
        '
        resources.ApplyResources(Me.lblSubject, "lblSubject")
        Me.tlpFlyoutView.SetColumnSpan(Me.lblSubject, 3)
        Me.lblSubject.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSubject.Name = "lblSubject"
        '
        'lblSize
        '
        resources.ApplyResources(Me.lblSize, "lblSize")
        Me.lblSize.Name = "lblSize"
        '
        'lblCreationTime
        '
        resources.ApplyResources(Me.lblCreationTime, "lblCreationTime")
        Me.lblCreationTime.Name = "lblCreationTime"
        '
        'ttInfo
        '
        '
        'pnlFlyoutView
        '
        Me.pnlFlyoutView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFlyoutView.Controls.Add(Me.tlpFlyoutView)
        resources.ApplyResources(Me.pnlFlyoutView, "pnlFlyoutView")
        Me.pnlFlyoutView.Name = "pnlFlyoutView"
        '
        'FlyoutView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.pnlFlyoutView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FlyoutView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.tlpFlyoutView.ResumeLayout(False)
        Me.pnlFlyoutView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbPreview As System.Windows.Forms.RichTextBox
    Friend WithEvents tlpFlyoutView As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblResize As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblCreationTime As System.Windows.Forms.Label
    Friend WithEvents ttInfo As System.Windows.Forms.ToolTip
    Friend WithEvents pnlFlyoutView As System.Windows.Forms.Panel
End Class
