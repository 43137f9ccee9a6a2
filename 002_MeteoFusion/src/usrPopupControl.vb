Public Class usrPopupControl
    Private Sub usrPopupControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Titles are set on Load, replacing the designer text in the chosen language.
        grpDay.Text = Language.Item("day")
        grpNight.Text = Language.Item("night")
    End Sub

End Class
