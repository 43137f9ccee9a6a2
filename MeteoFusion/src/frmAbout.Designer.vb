<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblLastBuilt = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.lnkContact = New System.Windows.Forms.LinkLabel
        Me.lblContact = New System.Windows.Forms.Label
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.lblWebsite = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.tabPlugins = New System.Windows.Forms.TabControl
        Me.grpPlugins = New System.Windows.Forms.GroupBox
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.timCredits = New System.Windows.Forms.Timer(Me.components)
        Me.picCredits = New System.Windows.Forms.PictureBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.grpCredits = New System.Windows.Forms.GroupBox
        Me.grpPlugins.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCredits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCredits.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLastBuilt
        '
        Me.lblLastBuilt.AutoSize = True
        Me.lblLastBuilt.Location = New System.Drawing.Point(144, 56)
        Me.lblLastBuilt.Name = "lblLastBuilt"
        Me.lblLastBuilt.Size = New System.Drawing.Size(48, 13)
        Me.lblLastBuilt.TabIndex = 2
        Me.lblLastBuilt.Text = "_lastbuilt"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(288, 432)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        '
        'lnkContact
        '
        Me.lnkContact.AutoSize = True
        Me.lnkContact.Location = New System.Drawing.Point(216, 80)
        Me.lnkContact.Name = "lnkContact"
        Me.lnkContact.Size = New System.Drawing.Size(79, 13)
        Me.lnkContact.TabIndex = 4
        Me.lnkContact.TabStop = True
        Me.lnkContact.Text = "dev@weatherapp.example"
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(144, 80)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(49, 13)
        Me.lblContact.TabIndex = 3
        Me.lblContact.Text = "_contact"
        '
        'lnkWebsite
        '
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.Location = New System.Drawing.Point(216, 96)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(77, 13)
        Me.lnkWebsite.TabIndex = 6
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "www.weatherapp.example"
        '
        'lblWebsite
        '
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.Location = New System.Drawing.Point(144, 96)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(49, 13)
        Me.lblWebsite.TabIndex = 5
        Me.lblWebsite.Text = "_website"
        '
        'lblCopyright
        '
        Me.lblCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCopyright.Location = New System.Drawing.Point(8, 432)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(272, 23)
        Me.lblCopyright.TabIndex = 9
        Me.lblCopyright.Text = "_copyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(144, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(77, 25)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "_name"
        '
        'tabPlugins
        '
        Me.tabPlugins.Location = New System.Drawing.Point(8, 16)
        Me.tabPlugins.Multiline = True
        Me.tabPlugins.Name = "tabPlugins"
        Me.tabPlugins.SelectedIndex = 0
        Me.tabPlugins.Size = New System.Drawing.Size(336, 120)
        Me.tabPlugins.TabIndex = 0
        '
        'grpPlugins
        '
        Me.grpPlugins.Controls.Add(Me.tabPlugins)
        Me.grpPlugins.Location = New System.Drawing.Point(8, 280)
        Me.grpPlugins.Name = "grpPlugins"
        Me.grpPlugins.Size = New System.Drawing.Size(352, 144)
        Me.grpPlugins.TabIndex = 8
        Me.grpPlugins.TabStop = False
        Me.grpPlugins.Text = "_plugins"
        '
        'picIcon
        '
        Me.picIcon.Image = My.Resources.Resources.icon
        Me.picIcon.Location = New System.Drawing.Point(8, 8)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(128, 128)
        Me.picIcon.TabIndex = 1
        Me.picIcon.TabStop = False
        '
        'timCredits
        '
        Me.timCredits.Enabled = True
        Me.timCredits.Interval = 25
        '
        'picCredits
        '
        Me.picCredits.BackColor = System.Drawing.Color.White
        Me.picCredits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCredits.Location = New System.Drawing.Point(3, 16)
        Me.picCredits.Name = "picCredits"
        Me.picCredits.Size = New System.Drawing.Size(346, 109)
        Me.picCredits.TabIndex = 10
        Me.picCredits.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(144, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(48, 13)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "_lastbuilt"
        '
        'grpCredits
        '
        Me.grpCredits.Controls.Add(Me.picCredits)
        Me.grpCredits.Location = New System.Drawing.Point(8, 144)
        Me.grpCredits.Name = "grpCredits"
        Me.grpCredits.Size = New System.Drawing.Size(352, 128)
        Me.grpCredits.TabIndex = 7
        Me.grpCredits.TabStop = False
        Me.grpCredits.Text = "_credits"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(369, 465)
        Me.Controls.Add(Me.grpCredits)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.grpPlugins)
        Me.Controls.Add(Me.lblLastBuilt)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lnkContact)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.lnkWebsite)
        Me.Controls.Add(Me.lblWebsite)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.grpPlugins.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCredits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCredits.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblLastBuilt As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lnkContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWebsite As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents tabPlugins As System.Windows.Forms.TabControl
    Friend WithEvents grpPlugins As System.Windows.Forms.GroupBox
    Friend WithEvents timCredits As System.Windows.Forms.Timer
    Friend WithEvents picCredits As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents grpCredits As System.Windows.Forms.GroupBox
End Class
