' SAMPLE ADD-IN: one small add-in, as other people write them, for trying the program's add-in
' support. It shows a tab in the main window that counts the weather updates (UpdateInterface)
' and the time of the last one, a configuration tab in Options and an about tab in About, and
' reports a short progress after each update. Build it and copy SampleAddIn.dll into Plugins/.
Public Class SampleAddIn
    Implements Plugins.IPlugin

    Private ReadOnly Tab As New UserControl
    Private ReadOnly lblCount As New Label With {.Dock = DockStyle.Fill, .Name = "lblCount", .Text = "No weather update yet."}
    Private ReadOnly Config As New UserControl
    Private ReadOnly chkTime As New CheckBox With {.Dock = DockStyle.Top, .Text = "Show the time of the last update", .Checked = True}
    Private ReadOnly About As New UserControl
    Private WithEvents Progress As New Timer With {.Interval = 200}
    Private ShowTime As Boolean = True
    Private m_Percentage As Integer
    Private m_PercentageText As String = String.Empty

    ''' <summary>
    ''' The number of weather updates seen.
    ''' </summary>
    Public UpdateCount As Integer

    Public Sub New()
        Tab.Controls.Add(lblCount)
        Config.Controls.Add(chkTime)
        About.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = "Sample add-in " & PlugVersion.ToString})
    End Sub

    Public ReadOnly Property PlugType As Plugins.IPlugin.PluginType Implements Plugins.IPlugin.PlugType
        Get
            Return Plugins.IPlugin.PluginType.NewTab
        End Get
    End Property
    Public ReadOnly Property PlugIcon As Bitmap Implements Plugins.IPlugin.PlugIcon
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property
    Public ReadOnly Property PlugName As String Implements Plugins.IPlugin.PlugName
        Get
            Return "Sample add-in"
        End Get
    End Property
    Public ReadOnly Property PlugURL As String Implements Plugins.IPlugin.PlugURL
        Get
            Return "http://localhost/updates/downloads/sample-add-in/version"
        End Get
    End Property
    Public ReadOnly Property PlugVersion As Version Implements Plugins.IPlugin.PlugVersion
        Get
            Return GetType(SampleAddIn).Assembly.GetName.Version
        End Get
    End Property
    Public ReadOnly Property PlugVersionRequired As Version Implements Plugins.IPlugin.PlugVersionRequired
        Get
            Return New Version(1, 0)
        End Get
    End Property
    Public ReadOnly Property PlugNewTab As UserControl Implements Plugins.IPlugin.PlugNewTab
        Get
            Return Tab
        End Get
    End Property
    Public ReadOnly Property PlugConfig As UserControl Implements Plugins.IPlugin.PlugConfig
        Get
            Return Config
        End Get
    End Property
    Public ReadOnly Property PlugAbout As UserControl Implements Plugins.IPlugin.PlugAbout
        Get
            Return About
        End Get
    End Property
    Public ReadOnly Property PercentageReport As Boolean Implements Plugins.IPlugin.PercentageReport
        Get
            Return True
        End Get
    End Property
    Public Property Percentage As Integer Implements Plugins.IPlugin.Percentage
        Get
            Return m_Percentage
        End Get
        Set(value As Integer)
            m_Percentage = value
        End Set
    End Property
    Public ReadOnly Property PercentageMax As Integer Implements Plugins.IPlugin.PercentageMax
        Get
            Return 10
        End Get
    End Property
    Public Property PercentageText As String Implements Plugins.IPlugin.PercentageText
        Get
            Return m_PercentageText
        End Get
        Set(value As String)
            m_PercentageText = value
        End Set
    End Property

    Public Sub UpdateConfig() Implements Plugins.IPlugin.UpdateConfig
        ShowTime = chkTime.Checked
    End Sub

    Public Sub UpdateInterface() Implements Plugins.IPlugin.UpdateInterface
        UpdateCount += 1
        lblCount.Text = "Weather updates seen: " & UpdateCount & If(ShowTime, ", the last at " & DateTime.Now.ToLongTimeString, String.Empty)
        Percentage = 1
        PercentageText = "Sample add-in at work"
        Progress.Start()
    End Sub

    Public Sub CancelUpdateInterface() Implements Plugins.IPlugin.CancelUpdateInterface
        lblCount.Text = "The last weather update failed."
    End Sub

    Private Sub Progress_Tick(sender As Object, e As EventArgs) Handles Progress.Tick
        Percentage += 1
        If Percentage >= PercentageMax Then Progress.Stop()
    End Sub
End Class
