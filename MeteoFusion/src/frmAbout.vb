Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class frmAbout

    ''' <summary>
    ''' One block of names and its measured pixel height, which Paint uses as the height of the
    ''' block's layout rectangle.
    ''' </summary>
    Public Structure NamesList
        Dim Text As String
        Dim Height As Integer
    End Structure

    ''' <summary>
    ''' y is the scroll offset: Paint starts drawing at -y, so a growing y moves the text upward.
    ''' totalHeight is the offset at which the timer wraps.
    ''' </summary>
    Private y, textHeight, normalHeight, titleHeight, totalHeight As Integer
    Private titleFont As Font
    Private titleBrush As SolidBrush
    Private linePen As Pen
    Private textAlign As StringFormat
    Private _sectionsList As List(Of String)
    Private _namesList As List(Of NamesList)

    Private rect As Rectangle
    Private oB As LinearGradientBrush
    Private oCB As ColorBlend
    Private oColors() As Color
    Private oPositions() As Single

    Public Sub New()
        InitializeComponent()
        ' The credits' lists and drawing tools
        _sectionsList = New List(Of String)
        _namesList = New List(Of NamesList)
        titleFont = New Font(Me.Font.FontFamily, 10, FontStyle.Bold)
        titleBrush = New SolidBrush(Color.SteelBlue)
        linePen = New Pen(Color.SteelBlue)
        textAlign = New StringFormat
        ' The gradient fades the scrolling credits out at the top and bottom of picCredits.
        rect = New Rectangle(0, 0, picCredits.Width, picCredits.Height)
        oB = New LinearGradientBrush(rect, picCredits.BackColor, picCredits.BackColor, LinearGradientMode.Vertical)
        oCB = New ColorBlend
        ' Opaque at both edges and transparent from 25% to 75% of the height, so only the middle
        ' half shows the text at full strength.
        oColors = {picCredits.BackColor, Color.FromArgb(0, picCredits.BackColor), Color.FromArgb(0, picCredits.BackColor), picCredits.BackColor}
        oPositions = {0.0F, 0.25F, 0.75F, 1.0F}
    End Sub

    Private Sub frmAbout_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Load appends to both lists, so they are emptied here so a later Load does not duplicate
        ' entries.
        _sectionsList.Clear()
        _namesList.Clear()
        ' Load adds the add-ins' about controls again; they must outlive this window once it is disposed.
        tabPlugins.TabPages.Clear()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Language.SetFormLanguage(My.Settings.AppLanguage, Me.Name)
        lblName.Text = My.Application.Info.Title
        lblVersion.Text = "version " & My.Application.Info.Version.ToString
        ' Adds the last-write date of the running assembly's file to the label's designer text.
        lblLastBuilt.Text &= " " & IO.File.GetLastWriteTime(Reflection.Assembly.GetExecutingAssembly.Location).ToShortDateString
        lblCopyright.Text = My.Application.Info.Copyright

        Dim g As Graphics = Me.CreateGraphics
        ' A backslash becomes a line break and an asterisk separates entries. For example,
        ' "[a]*x\y" gives the section key "a" and one name block holding "x" and "y" on two lines.
        Dim entries() As String = My.Resources.thanksto.Replace("\", Environment.NewLine).Split("*"c)
        Dim nameEntry As NamesList

        For c = 0 To entries.Length - 1
            entries(c) = entries(c).Trim
            ' Paint pairs section a with name block a by index, so the resource is expected to
            ' follow each heading with one name block.
            If entries(c).StartsWith("[") And entries(c).EndsWith("]") Then
                _sectionsList.Add(Language.Item(entries(c).Trim("[]".ToCharArray).ToLower))
            Else
                nameEntry.Text = entries(c)
                nameEntry.Height = CInt(g.MeasureString(entries(c), Me.Font).Height)
                _namesList.Add(nameEntry)
            End If
        Next

        ' Measures the whole text, brackets and asterisks included. Extra height is then added for
        ' each title and for the gaps between sections. With normalHeight 13, titleHeight 16 and 3
        ' sections, the extra is 3*3 + 34*2 = 77.
        textHeight = CInt(g.MeasureString(My.Resources.thanksto.Replace("\", Environment.NewLine), Me.Font).Height)
        normalHeight = CInt(g.MeasureString(" ", Me.Font).Height)
        titleHeight = CInt(g.MeasureString(" ", titleFont).Height)
        totalHeight = textHeight + ((titleHeight - normalHeight) * _sectionsList.Count) + ((normalHeight * 2 + 8) * (_sectionsList.Count - 1))
        g.Dispose()

        ' Paint then starts at picCredits.Height - normalHeight and adds 2*normalHeight before the
        ' first title, so the credits enter from below the bottom edge.
        y = 0 - picCredits.Height + normalHeight

        textAlign.Alignment = StringAlignment.Center
        oCB.Colors = oColors
        oCB.Positions = oPositions
        ' The blend is applied only after both arrays are set. They have the same length and run
        ' from position 0 to 1, as GDI+ requires.
        oB.InterpolationColors = oCB

        ' One tab per add-in, each time About opens: FormClosing takes them out again.
        Dim Icons As New ImageList
        For Each Plugin As Plugins.IPlugin In frmMain.PluginsList
            If Plugin.PlugAbout Is Nothing Then Continue For
            Dim Tab As TabPage = frmMain.PluginTab(Plugin, Plugin.PlugAbout)
            If Plugin.PlugIcon IsNot Nothing Then
                Icons.Images.Add(Plugin.PlugIcon)
                ' Icons are added in the same order as the tabs, so the last index points to the
                ' icon just added.
                Tab.ImageIndex = Icons.Images.Count - 1
            End If
            tabPlugins.TabPages.Add(Tab)
        Next
        tabPlugins.ImageList = Icons
    End Sub

    Private Sub lnkContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkContact.LinkClicked
        ' Opens the default mail handler with the application title as the subject.
        Process.Start("mailto:dev@weatherapp.example?subject=" & My.Application.Info.Title)
    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Process.Start("http://www.weatherapp.example/")
    End Sub

    Private Sub picCredits_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCredits.Paint
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

        Dim curY As Integer = 0 - y

        For a = 0 To _sectionsList.Count - 1
            curY += (normalHeight * 2)
            e.Graphics.DrawString(_sectionsList(a), titleFont, titleBrush, New RectangleF(0, curY, picCredits.Width, titleHeight), textAlign)
            curY += (normalHeight + 4)
            e.Graphics.DrawLine(linePen, 0, curY, picCredits.Width, curY)
            curY += 4
            e.Graphics.DrawString(_namesList(a).Text, Me.Font, Brushes.Black, New RectangleF(0, curY, picCredits.Width, _namesList(a).Height), textAlign)
            curY += _namesList(a).Height
        Next

        ' Drawn last so it covers the text near both edges. rect keeps the size picCredits had at
        ' construction.
        e.Graphics.FillRectangle(oB, rect)
    End Sub

    Private Sub timCredits_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timCredits.Tick
        ' Past the end, y returns to the starting value Load sets; otherwise it moves one pixel,
        ' so the scroll speed follows the timer interval.
        If y > totalHeight Then
            y = 0 - picCredits.Height + normalHeight
        Else
            y += 1
        End If

        picCredits.Invalidate()
    End Sub

End Class
