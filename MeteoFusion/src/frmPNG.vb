''' <summary>
''' The desktop window: shows what clsDraw.Draw renders, and holds the menu that the tray icons
''' share.
''' </summary>
Public Class frmPNG
    ''' <summary>
    ''' The cursor position inside the window at the last mouse press, kept so that a drag moves the
    ''' window by the cursor's travel.
    ''' </summary>
    Private DragStart As Point

    Private Sub frmPNG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language.SetFormLanguage(My.Settings.AppLanguage, Me.Name)
        Me.Location = My.Settings.desktopLocation
        ' desktopOpacity runs from 0 to 255 and Opacity from 0 to 1, so 204 gives 0.8.
        Me.Opacity = My.Settings.desktopOpacity / 255
        Me.mnuLocked.Checked = My.Settings.desktopLocked
    End Sub

    Private Sub frmPNG_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        DragStart = e.Location
    End Sub

    Private Sub frmPNG_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left AndAlso Not My.Settings.desktopLocked Then
            ' Mouse events give client coordinates, so the window moves by the cursor's offset
            ' from DragStart and the grabbed point stays under the cursor. A DragStart of (10, 10)
            ' and a move to (15, 12) shift it 5 right and 2 down.
            Me.Location = New Point(Me.Left + e.X - DragStart.X, Me.Top + e.Y - DragStart.Y)
        End If
    End Sub

    Private Sub frmPNG_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' The position set in Load, before the window shows, is not written back.
        If Me.Visible Then My.Settings.desktopLocation = Me.Location
    End Sub

    Private Sub mnuShow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShow.CheckedChanged
        _clsDraw.Draw()
    End Sub

    Private Sub mnuLocked_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLocked.CheckedChanged
        My.Settings.desktopLocked = Me.mnuLocked.Checked
    End Sub

    Private Sub mnuMainWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainWindow.Click
        frmMain.ShowMainWindow()
    End Sub

    ''' <summary>
    ''' These items do what the main window's items of the same name do.
    ''' </summary>
    Private Sub mnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click, mnuOptions.Click, mnuCheckUpdate.Click, mnuAbout.Click, mnuExit.Click
        Dim ItemName As String = CType(sender, ToolStripItem).Name
        ' If returns the File menu item when one has this Name, and otherwise the Help menu item,
        ' so each item here needs an item of the same name in one of those menus.
        Call If(frmMain.mnuFile.DropDownItems(ItemName), frmMain.mnuHelp.DropDownItems(ItemName)).PerformClick()
    End Sub
End Class
