<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPNG
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmsDesktop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMainWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocked = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsDesktop.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsDesktop
        '
        Me.cmsDesktop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainWindow, Me.mnuShow, Me.mnuLocked, Me.mnuSeparator1, Me.mnuUpdate, Me.mnuOptions, Me.mnuCheckUpdate, Me.mnuAbout, Me.mnuSeparator2, Me.mnuExit})
        Me.cmsDesktop.Name = "cmsDesktop"
        '
        'mnuMainWindow
        '
        Me.mnuMainWindow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.mnuMainWindow.Name = "mnuMainWindow"
        Me.mnuMainWindow.Text = "_mainwindow"
        '
        'mnuShow
        '
        Me.mnuShow.CheckOnClick = True
        Me.mnuShow.Name = "mnuShow"
        Me.mnuShow.Text = "_show"
        '
        'mnuLocked
        '
        Me.mnuLocked.CheckOnClick = True
        Me.mnuLocked.Name = "mnuLocked"
        Me.mnuLocked.Text = "_locked"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Image = Global.Meteo_Fusion.My.Resources.Resources.application_get
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Text = "_update"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = Global.Meteo_Fusion.My.Resources.Resources.settings
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Text = "_options"
        '
        'mnuCheckUpdate
        '
        Me.mnuCheckUpdate.Image = Global.Meteo_Fusion.My.Resources.Resources.help
        Me.mnuCheckUpdate.Name = "mnuCheckUpdate"
        Me.mnuCheckUpdate.Text = "_checkupdate"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = Global.Meteo_Fusion.My.Resources.Resources.information
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "_about"
        '
        'mnuExit
        '
        Me.mnuExit.Image = Global.Meteo_Fusion.My.Resources.Resources.door_open
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "_exit"
        '
        'frmPNG
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(270, 244)
        Me.ContextMenuStrip = Me.cmsDesktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPNG"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Meteo Fusion"
        Me.cmsDesktop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmsDesktop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuMainWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLocked As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem

End Class
