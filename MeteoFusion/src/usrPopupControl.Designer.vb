<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrPopupControl
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla in nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDayWeatherType = New System.Windows.Forms.Label()
        Me.lblDayWind = New System.Windows.Forms.Label()
        Me.lblDayPrecipitationProbability = New System.Windows.Forms.Label()
        Me.lblDayMoistureProbability = New System.Windows.Forms.Label()
        Me.lblNightWeatherType = New System.Windows.Forms.Label()
        Me.lblNightWind = New System.Windows.Forms.Label()
        Me.lblNightPrecipitationProbability = New System.Windows.Forms.Label()
        Me.lblNightMoistureProbability = New System.Windows.Forms.Label()
        Me.picDayImageID = New System.Windows.Forms.PictureBox()
        Me.picNightImageID = New System.Windows.Forms.PictureBox()
        Me.grpDay = New System.Windows.Forms.GroupBox()
        Me.grpNight = New System.Windows.Forms.GroupBox()
        CType(Me.picDayImageID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNightImageID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDay.SuspendLayout()
        Me.grpNight.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDayWeatherType
        '
        Me.lblDayWeatherType.AutoSize = True
        Me.lblDayWeatherType.Location = New System.Drawing.Point(48, 16)
        Me.lblDayWeatherType.Name = "lblDayWeatherType"
        Me.lblDayWeatherType.Size = New System.Drawing.Size(0, 13)
        Me.lblDayWeatherType.TabIndex = 1
        '
        'lblDayWind
        '
        Me.lblDayWind.AutoSize = True
        Me.lblDayWind.Location = New System.Drawing.Point(48, 32)
        Me.lblDayWind.Name = "lblDayWind"
        Me.lblDayWind.Size = New System.Drawing.Size(0, 13)
        Me.lblDayWind.TabIndex = 2
        '
        'lblDayPrecipitationProbability
        '
        Me.lblDayPrecipitationProbability.AutoSize = True
        Me.lblDayPrecipitationProbability.Location = New System.Drawing.Point(48, 48)
        Me.lblDayPrecipitationProbability.Name = "lblDayPrecipitationProbability"
        Me.lblDayPrecipitationProbability.Size = New System.Drawing.Size(0, 13)
        Me.lblDayPrecipitationProbability.TabIndex = 3
        '
        'lblDayMoistureProbability
        '
        Me.lblDayMoistureProbability.AutoSize = True
        Me.lblDayMoistureProbability.Location = New System.Drawing.Point(48, 64)
        Me.lblDayMoistureProbability.Name = "lblDayMoistureProbability"
        Me.lblDayMoistureProbability.Size = New System.Drawing.Size(0, 13)
        Me.lblDayMoistureProbability.TabIndex = 4
        '
        'lblNightWeatherType
        '
        Me.lblNightWeatherType.AutoSize = True
        Me.lblNightWeatherType.Location = New System.Drawing.Point(48, 16)
        Me.lblNightWeatherType.Name = "lblNightWeatherType"
        Me.lblNightWeatherType.Size = New System.Drawing.Size(0, 13)
        Me.lblNightWeatherType.TabIndex = 6
        '
        'lblNightWind
        '
        Me.lblNightWind.AutoSize = True
        Me.lblNightWind.Location = New System.Drawing.Point(48, 32)
        Me.lblNightWind.Name = "lblNightWind"
        Me.lblNightWind.Size = New System.Drawing.Size(0, 13)
        Me.lblNightWind.TabIndex = 6
        '
        'lblNightPrecipitationProbability
        '
        Me.lblNightPrecipitationProbability.AutoSize = True
        Me.lblNightPrecipitationProbability.Location = New System.Drawing.Point(48, 48)
        Me.lblNightPrecipitationProbability.Name = "lblNightPrecipitationProbability"
        Me.lblNightPrecipitationProbability.Size = New System.Drawing.Size(0, 13)
        Me.lblNightPrecipitationProbability.TabIndex = 7
        '
        'lblNightMoistureProbability
        '
        Me.lblNightMoistureProbability.AutoSize = True
        Me.lblNightMoistureProbability.Location = New System.Drawing.Point(48, 64)
        Me.lblNightMoistureProbability.Name = "lblNightMoistureProbability"
        Me.lblNightMoistureProbability.Size = New System.Drawing.Size(0, 13)
        Me.lblNightMoistureProbability.TabIndex = 8
        '
        'picDayImageID
        '
        Me.picDayImageID.Location = New System.Drawing.Point(8, 28)
        Me.picDayImageID.Name = "picDayImageID"
        Me.picDayImageID.Size = New System.Drawing.Size(32, 32)
        Me.picDayImageID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picDayImageID.TabIndex = 9
        Me.picDayImageID.TabStop = False
        '
        'picNightImageID
        '
        Me.picNightImageID.Location = New System.Drawing.Point(8, 28)
        Me.picNightImageID.Name = "picNightImageID"
        Me.picNightImageID.Size = New System.Drawing.Size(32, 32)
        Me.picNightImageID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNightImageID.TabIndex = 10
        Me.picNightImageID.TabStop = False
        '
        'grpDay
        '
        Me.grpDay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDay.Controls.Add(Me.picDayImageID)
        Me.grpDay.Controls.Add(Me.lblDayWeatherType)
        Me.grpDay.Controls.Add(Me.lblDayWind)
        Me.grpDay.Controls.Add(Me.lblDayPrecipitationProbability)
        Me.grpDay.Controls.Add(Me.lblDayMoistureProbability)
        Me.grpDay.Location = New System.Drawing.Point(0, 0)
        Me.grpDay.Name = "grpDay"
        Me.grpDay.Size = New System.Drawing.Size(232, 88)
        Me.grpDay.TabIndex = 11
        Me.grpDay.TabStop = False
        Me.grpDay.Text = "_day"
        '
        'grpNight
        '
        Me.grpNight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNight.Controls.Add(Me.picNightImageID)
        Me.grpNight.Controls.Add(Me.lblNightWeatherType)
        Me.grpNight.Controls.Add(Me.lblNightWind)
        Me.grpNight.Controls.Add(Me.lblNightMoistureProbability)
        Me.grpNight.Controls.Add(Me.lblNightPrecipitationProbability)
        Me.grpNight.Location = New System.Drawing.Point(0, 92)
        Me.grpNight.Name = "grpNight"
        Me.grpNight.Size = New System.Drawing.Size(232, 88)
        Me.grpNight.TabIndex = 12
        Me.grpNight.TabStop = False
        Me.grpNight.Text = "_night"
        '
        'usrPopupControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpNight)
        Me.Controls.Add(Me.grpDay)
        Me.Name = "usrPopupControl"
        Me.Size = New System.Drawing.Size(232, 181)
        CType(Me.picDayImageID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNightImageID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDay.ResumeLayout(False)
        Me.grpDay.PerformLayout()
        Me.grpNight.ResumeLayout(False)
        Me.grpNight.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDayWeatherType As System.Windows.Forms.Label
    Friend WithEvents lblDayWind As System.Windows.Forms.Label
    Friend WithEvents lblDayPrecipitationProbability As System.Windows.Forms.Label
    Friend WithEvents lblDayMoistureProbability As System.Windows.Forms.Label
    Friend WithEvents lblNightWeatherType As System.Windows.Forms.Label
    Friend WithEvents lblNightWind As System.Windows.Forms.Label
    Friend WithEvents lblNightPrecipitationProbability As System.Windows.Forms.Label
    Friend WithEvents lblNightMoistureProbability As System.Windows.Forms.Label
    Friend WithEvents picDayImageID As System.Windows.Forms.PictureBox
    Friend WithEvents picNightImageID As System.Windows.Forms.PictureBox
    Friend WithEvents grpDay As System.Windows.Forms.GroupBox
    Friend WithEvents grpNight As System.Windows.Forms.GroupBox

End Class
