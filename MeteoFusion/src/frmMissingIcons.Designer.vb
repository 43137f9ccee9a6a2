<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMissingIcons
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtFolder = New System.Windows.Forms.TextBox
        Me.lnkIconset = New System.Windows.Forms.LinkLabel
        Me.lstMissingIcons = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(208, 216)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "_close"
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(8, 8)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.Size = New System.Drawing.Size(272, 20)
        Me.txtFolder.TabIndex = 0
        '
        'lnkIconset
        '
        Me.lnkIconset.AutoSize = True
        Me.lnkIconset.Location = New System.Drawing.Point(8, 216)
        Me.lnkIconset.Name = "lnkIconset"
        Me.lnkIconset.Size = New System.Drawing.Size(47, 13)
        Me.lnkIconset.TabIndex = 2
        Me.lnkIconset.TabStop = True
        Me.lnkIconset.Text = "_iconset"
        '
        'lstMissingIcons
        '
        Me.lstMissingIcons.FormattingEnabled = True
        Me.lstMissingIcons.Location = New System.Drawing.Point(8, 32)
        Me.lstMissingIcons.Name = "lstMissingIcons"
        Me.lstMissingIcons.Size = New System.Drawing.Size(272, 173)
        Me.lstMissingIcons.TabIndex = 1
        '
        'frmMissingIcons
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(289, 249)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lstMissingIcons)
        Me.Controls.Add(Me.lnkIconset)
        Me.Controls.Add(Me.txtFolder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMissingIcons"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents lnkIconset As System.Windows.Forms.LinkLabel
    Friend WithEvents lstMissingIcons As System.Windows.Forms.ListBox
End Class
