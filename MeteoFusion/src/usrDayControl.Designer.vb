<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class usrDayControl
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.lblMinDay = New System.Windows.Forms.Label
        Me.lnkDay = New System.Windows.Forms.LinkLabel
        Me.lblDay = New System.Windows.Forms.Label
        Me.lblMaxDay = New System.Windows.Forms.Label
        Me.picDay = New System.Windows.Forms.PictureBox
        CType(Me.picDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMinDay
        '
        Me.lblMinDay.Location = New System.Drawing.Point(328, 0)
        Me.lblMinDay.Name = "lblMinDay"
        Me.lblMinDay.Size = New System.Drawing.Size(32, 32)
        Me.lblMinDay.TabIndex = 3
        Me.lblMinDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDay
        '
        Me.lnkDay.Location = New System.Drawing.Point(0, 0)
        Me.lnkDay.Name = "lnkDay"
        Me.lnkDay.Size = New System.Drawing.Size(88, 32)
        Me.lnkDay.TabIndex = 0
        Me.lnkDay.TabStop = True
        Me.lnkDay.Text = "_day"
        '
        'lblDay
        '
        Me.lblDay.Location = New System.Drawing.Point(132, 0)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(152, 32)
        Me.lblDay.TabIndex = 1
        Me.lblDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxDay
        '
        Me.lblMaxDay.Location = New System.Drawing.Point(288, 0)
        Me.lblMaxDay.Name = "lblMaxDay"
        Me.lblMaxDay.Size = New System.Drawing.Size(32, 32)
        Me.lblMaxDay.TabIndex = 2
        Me.lblMaxDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picDay
        '
        Me.picDay.Location = New System.Drawing.Point(96, 0)
        Me.picDay.Name = "picDay"
        Me.picDay.Size = New System.Drawing.Size(32, 32)
        Me.picDay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picDay.TabIndex = 65
        Me.picDay.TabStop = False
        '
        'usrDayControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblMinDay)
        Me.Controls.Add(Me.lnkDay)
        Me.Controls.Add(Me.lblDay)
        Me.Controls.Add(Me.lblMaxDay)
        Me.Controls.Add(Me.picDay)
        Me.Name = "usrDayControl"
        Me.Size = New System.Drawing.Size(360, 32)
        CType(Me.picDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMinDay As System.Windows.Forms.Label
    Friend WithEvents lnkDay As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDay As System.Windows.Forms.Label
    Friend WithEvents lblMaxDay As System.Windows.Forms.Label
    Friend WithEvents picDay As System.Windows.Forms.PictureBox

End Class
