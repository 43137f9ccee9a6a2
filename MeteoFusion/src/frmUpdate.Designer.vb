<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.btnClose = New System.Windows.Forms.Button
        Me.prgDownload = New System.Windows.Forms.ProgressBar
        Me.saveDlg = New System.Windows.Forms.SaveFileDialog
        Me.btnUpdateMF = New System.Windows.Forms.Button
        Me.bgw1 = New System.ComponentModel.BackgroundWorker
        Me.bgw2 = New System.ComponentModel.BackgroundWorker
        Me.wbChangelog = New System.Windows.Forms.WebBrowser
        Me.grpPlugins = New System.Windows.Forms.GroupBox
        Me.btnUpdatePlugins = New System.Windows.Forms.Button
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lstPlugins = New System.Windows.Forms.ListView
        Me.colID = New System.Windows.Forms.ColumnHeader
        Me.colPastVer = New System.Windows.Forms.ColumnHeader
        Me.colNewVer = New System.Windows.Forms.ColumnHeader
        Me.colURL = New System.Windows.Forms.ColumnHeader
        Me.grpMeteoFusion = New System.Windows.Forms.GroupBox
        Me.lblDownload = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.grpPlugins.SuspendLayout()
        Me.grpMeteoFusion.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(312, 376)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "_close"
        '
        'prgDownload
        '
        Me.prgDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prgDownload.Location = New System.Drawing.Point(8, 160)
        Me.prgDownload.Name = "prgDownload"
        Me.prgDownload.Size = New System.Drawing.Size(272, 16)
        Me.prgDownload.TabIndex = 2
        Me.prgDownload.Visible = False
        '
        'saveDlg
        '
        Me.saveDlg.Filter = "Executable|*.exe"
        '
        'btnUpdateMF
        '
        Me.btnUpdateMF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateMF.Enabled = False
        Me.btnUpdateMF.Location = New System.Drawing.Point(288, 160)
        Me.btnUpdateMF.Name = "btnUpdateMF"
        Me.btnUpdateMF.Size = New System.Drawing.Size(80, 23)
        Me.btnUpdateMF.TabIndex = 4
        Me.btnUpdateMF.Text = "_update"
        Me.btnUpdateMF.Visible = False
        '
        'bgw1
        '
        Me.bgw1.WorkerReportsProgress = True
        Me.bgw1.WorkerSupportsCancellation = True
        '
        'bgw2
        '
        Me.bgw2.WorkerReportsProgress = True
        Me.bgw2.WorkerSupportsCancellation = True
        '
        'wbChangelog
        '
        Me.wbChangelog.AllowWebBrowserDrop = False
        Me.wbChangelog.IsWebBrowserContextMenuEnabled = False
        Me.wbChangelog.Location = New System.Drawing.Point(8, 32)
        Me.wbChangelog.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbChangelog.Name = "wbChangelog"
        Me.wbChangelog.ScriptErrorsSuppressed = True
        Me.wbChangelog.Size = New System.Drawing.Size(360, 120)
        Me.wbChangelog.TabIndex = 1
        Me.wbChangelog.Visible = False
        Me.wbChangelog.WebBrowserShortcutsEnabled = False
        '
        'grpPlugins
        '
        Me.grpPlugins.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpPlugins.Controls.Add(Me.btnUpdatePlugins)
        Me.grpPlugins.Controls.Add(Me.lblInfo)
        Me.grpPlugins.Controls.Add(Me.lstPlugins)
        Me.grpPlugins.Location = New System.Drawing.Point(8, 214)
        Me.grpPlugins.Name = "grpPlugins"
        Me.grpPlugins.Size = New System.Drawing.Size(376, 152)
        Me.grpPlugins.TabIndex = 1
        Me.grpPlugins.TabStop = False
        Me.grpPlugins.Text = "_plugins"
        Me.grpPlugins.Visible = False
        '
        'btnUpdatePlugins
        '
        Me.btnUpdatePlugins.Enabled = False
        Me.btnUpdatePlugins.Location = New System.Drawing.Point(288, 120)
        Me.btnUpdatePlugins.Name = "btnUpdatePlugins"
        Me.btnUpdatePlugins.Size = New System.Drawing.Size(80, 23)
        Me.btnUpdatePlugins.TabIndex = 2
        Me.btnUpdatePlugins.Text = "_update"
        Me.btnUpdatePlugins.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(8, 120)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(272, 30)
        Me.lblInfo.TabIndex = 1
        '
        'lstPlugins
        '
        Me.lstPlugins.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colID, Me.colPastVer, Me.colNewVer, Me.colURL})
        Me.lstPlugins.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstPlugins.FullRowSelect = True
        Me.lstPlugins.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstPlugins.Location = New System.Drawing.Point(3, 16)
        Me.lstPlugins.Name = "lstPlugins"
        Me.lstPlugins.Size = New System.Drawing.Size(370, 96)
        Me.lstPlugins.TabIndex = 0
        Me.lstPlugins.UseCompatibleStateImageBehavior = False
        Me.lstPlugins.View = System.Windows.Forms.View.Details
        '
        'colID
        '
        Me.colID.Text = "ID"
        Me.colID.Width = 90
        '
        'colPastVer
        '
        Me.colPastVer.Text = "Past version"
        Me.colPastVer.Width = 90
        '
        'colNewVer
        '
        Me.colNewVer.Text = "New version"
        Me.colNewVer.Width = 90
        '
        'colURL
        '
        Me.colURL.Text = "URL"
        Me.colURL.Width = 90
        '
        'grpMeteoFusion
        '
        Me.grpMeteoFusion.Controls.Add(Me.lblDownload)
        Me.grpMeteoFusion.Controls.Add(Me.lblVersion)
        Me.grpMeteoFusion.Controls.Add(Me.wbChangelog)
        Me.grpMeteoFusion.Controls.Add(Me.prgDownload)
        Me.grpMeteoFusion.Controls.Add(Me.btnUpdateMF)
        Me.grpMeteoFusion.Location = New System.Drawing.Point(8, 8)
        Me.grpMeteoFusion.Name = "grpMeteoFusion"
        Me.grpMeteoFusion.Size = New System.Drawing.Size(376, 192)
        Me.grpMeteoFusion.TabIndex = 0
        Me.grpMeteoFusion.TabStop = False
        Me.grpMeteoFusion.Text = "_meteofusion"
        '
        'lblDownload
        '
        Me.lblDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDownload.AutoSize = True
        Me.lblDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDownload.Location = New System.Drawing.Point(8, 176)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(0, 12)
        Me.lblDownload.TabIndex = 3
        Me.lblDownload.Visible = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(8, 16)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(0, 13)
        Me.lblVersion.TabIndex = 0
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 407)
        Me.Controls.Add(Me.grpMeteoFusion)
        Me.Controls.Add(Me.grpPlugins)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmUpdate"
        Me.grpPlugins.ResumeLayout(False)
        Me.grpMeteoFusion.ResumeLayout(False)
        Me.grpMeteoFusion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents prgDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents saveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnUpdateMF As System.Windows.Forms.Button
    Friend WithEvents bgw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgw2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents wbChangelog As System.Windows.Forms.WebBrowser
    Friend WithEvents grpPlugins As System.Windows.Forms.GroupBox
    Friend WithEvents lstPlugins As System.Windows.Forms.ListView
    Friend WithEvents colID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPastVer As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNewVer As System.Windows.Forms.ColumnHeader
    Friend WithEvents colURL As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpMeteoFusion As System.Windows.Forms.GroupBox
    Friend WithEvents btnUpdatePlugins As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblDownload As System.Windows.Forms.Label
End Class
