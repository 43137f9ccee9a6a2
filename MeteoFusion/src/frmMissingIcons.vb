''' <summary>
''' Dialog that localizes its text when it loads and lets the user open an icon download page from a
''' link.
''' </summary>
Public Class frmMissingIcons

    Private Sub frmMissingIcons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language.SetFormLanguage(My.Settings.AppLanguage, Me.Name)
    End Sub

    Private Sub lnkIconset_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIconset.LinkClicked
        ' Passing a URL to Process.Start opens it in the system's default browser.
        Process.Start("http://www.iconsite.example/redirect.php?page=mf_icons")
    End Sub

End Class
