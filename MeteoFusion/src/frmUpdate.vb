Imports Plugins
Imports System.Text
Imports System.IO
Imports System.Drawing
Imports System.ComponentModel
Imports System.Net
Imports System.Diagnostics

Public Class frmUpdate
    ''' <summary>
    ''' Stays Nothing until the remote version file is read; the completion handler treats Nothing
    ''' as "no update found" and closes the form.
    ''' </summary>
    Private appNewVersion As Version
    Private sizeDownloadedInByte As Integer
    Private totalSizeInByte As Integer
    Private totalSizeWithUnit As String

    ''' <summary>
    ''' The update URLs are built by plain concatenation with no separator, so UpdateURL must end
    ''' with "/". Each remote path lives under downloads/&lt;appName&gt;/.
    ''' </summary>
    Private baseURL As String = My.Settings.UpdateURL
    Private downloadsFolder As String = baseURL + "downloads/"
    ''' <summary>
    ''' The application title is lowercased and its spaces become hyphens, e.g. "My App" gives
    ''' "my-app".
    ''' </summary>
    Private appName As String = My.Application.Info.Title.ToLower().Replace(" ", "-")
    Private appFolder As String = downloadsFolder & appName & "/"
    Private versionFile As String = appFolder & "version"
    ''' <summary>
    ''' This is the second line of the remote version file. bgw2 later downloads the installer from
    ''' this URL.
    ''' </summary>
    Private setupFile As String
    Private iconsList As New ImageList
    Private _pluginsList As List(Of IPlugin)
    ''' <summary>
    ''' Holds the setup URLs of outdated plugins, added in the same order as their rows in
    ''' lstPlugins; btnUpdatePlugins_Click relies on that shared index.
    ''' </summary>
    Private pluginsToUpdate As New List(Of String)

#Region "UpgradeCheck - Background worker"

    Private Sub bkgdwr1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw1.DoWork
        ' If the host does not answer, the check ends without setting Cancel, so appNewVersion
        ' stays Nothing and the completion handler reports that no update was found.
        If _Ping(TruncURL(baseURL)) Then
            Try
                Dim updateWebClient As New WebClient()
                Dim versiontxtReader As New StreamReader(updateWebClient.OpenRead(versionFile), System.Text.Encoding.Default)

                ' The version file is read as two lines: the version string, then the setup URL.
                ' Plugin files at PlugURL use the same layout.
                appNewVersion = New Version(versiontxtReader.ReadLine())
                setupFile = versiontxtReader.ReadLine()
                versiontxtReader.Close()

                If _pluginsList.Count > 0 Then
                    Dim pV As Plugins.IPlugin
                    For i As Integer = 0 To _pluginsList.Count - 1
                        pV = _pluginsList(i)
                        If pV.PlugURL <> String.Empty Then
                            versiontxtReader = New StreamReader(updateWebClient.OpenRead(pV.PlugURL), System.Text.Encoding.Default)
                            Dim pNewVersion As New Version(versiontxtReader.ReadLine)
                            Dim pSetupFile As String = versiontxtReader.ReadLine
                            versiontxtReader.Close()
                            ' This is a Version comparison, field by field, so 1.10.0 counts as
                            ' newer than 1.9.5.
                            If pNewVersion > pV.PlugVersion Then
                                Dim item As New ListViewItem({pV.PlugName, pV.PlugVersion.ToString, pNewVersion.ToString, pSetupFile})
                                ' iconsList was filled in frmMain.PluginsList order, and
                                ' _pluginsList is that same list, so the loop index is also the
                                ' icon index.
                                item.ImageIndex = i
                                ' DoWork runs on a worker thread, so the row is added on the UI
                                ' thread through Invoke.
                                lstPlugins.Invoke(New MethodInvoker(Sub() lstPlugins.Items.Add(item)))
                                pluginsToUpdate.Add(pSetupFile)
                            End If
                        End If
                    Next
                End If

                updateWebClient.Dispose()

            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & Language("trylater"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Setting Cancel makes RunWorkerCompleted see Cancelled and close the form.
                e.Cancel = True
            End Try
        End If
    End Sub

    Private Sub bkgdwr1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw1.RunWorkerCompleted
        If e.Cancelled Then
            Me.Close()
        Else
            ' The update is accepted only when a version was read and its text starts with a
            ' digit.
            If appNewVersion IsNot Nothing AndAlso Char.IsDigit(CChar(appNewVersion.ToString)) Then
                If (My.Application.Info.Version) >= appNewVersion Then
                    lblVersion.Text = Language("alreadylastversion") & " " & My.Application.Info.Version.ToString
                ElseIf (My.Application.Info.Version) < appNewVersion Then
                    btnUpdateMF.Visible = True
                    btnUpdateMF.Enabled = True
                    wbChangelog.Visible = True
                    wbChangelog.Navigate(appFolder & "changelog.htm")
                    ' These sizes expand the form from the compact 144 pixels set in the
                    ' constructor so the changelog browser fits.
                    grpMeteoFusion.Height = 192
                    Me.Height = 271
                    btnUpdateMF.Select()
                    lblVersion.Text = Language("newversion") & " " & My.Application.Info.Title & " " & appNewVersion.ToString & " :"
                End If
            Else
                lblVersion.Text = String.Empty
                MessageBox.Show(Language("updatenotfound") & Environment.NewLine & Language("trylater"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
            If lstPlugins.Items.Count > 0 Then
                grpPlugins.Visible = True
                btnUpdatePlugins.Enabled = True
                ' The extra height is added to whatever height the application branch left, so the
                ' plugin group fits below it.
                Me.Height = Me.Height + 168
                ' Between grpMeteoFusion and btnClose: Mono does not move a hidden control by its anchor when the form shrinks.
                grpPlugins.Top = grpMeteoFusion.Bottom + (btnClose.Top - grpMeteoFusion.Bottom - grpPlugins.Height) \ 2
            End If
        End If
    End Sub

#End Region

#Region "Download and Save"

    Private Sub bkgdwr2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw2.DoWork
        Dim stream As Stream
        Dim fileToDownloadSize As Integer = 0
        Dim buffer() As Byte
        Dim bufferSize As Integer
        Dim GetBytes As Integer

        If _Ping(TruncURL(baseURL)) Then
            Try
                Dim request As WebRequest = WebRequest.Create(setupFile)
                Dim writeStream As FileStream

                stream = request.GetResponse.GetResponseStream
                totalSizeInByte = CInt(request.GetResponse.ContentLength)
                totalSizeWithUnit = FileSize(totalSizeInByte)
                ' The buffer is sized from the response's ContentLength, and the whole file is
                ' held in memory before anything is written to disk.
                ReDim buffer(totalSizeInByte)
                bufferSize = buffer.Length

                ' Each Read fills the buffer from offset fileToDownloadSize with at most the
                ' remaining space. The loop ends when that space is used up or the stream returns
                ' 0 bytes.
                While (bufferSize > 0)
                    ' Annulation du téléchargement
                    If (bgw2.CancellationPending) Then
                        e.Cancel = True
                        stream.Close()
                        Exit Sub
                    End If
                    ' The progress sent is a percentage: 50,000 of 200,000 bytes reports 25.
                    GetBytes = stream.Read(buffer, fileToDownloadSize, bufferSize)
                    If (GetBytes = 0) Then
                        Exit While
                    End If
                    fileToDownloadSize += GetBytes
                    bufferSize -= GetBytes
                    ' Avancement du téléchargement
                    bgw2.ReportProgress(CInt((fileToDownloadSize / totalSizeInByte) * 100))
                End While

                stream.Close()
                ' Only the bytes actually received are written to the file chosen in saveDlg,
                ' which is created or overwritten.
                writeStream = New FileStream(saveDlg.FileName, FileMode.Create, FileAccess.Write)
                writeStream.Write(buffer, 0, fileToDownloadSize)
                writeStream.Close()

                request.GetResponse.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & Language("trylater"), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End Try
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub bkgdwr2_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw2.ProgressChanged
        Me.Text = e.ProgressPercentage & Language("percenton") & " " & Path.GetFileName(saveDlg.FileName) & " " & Language("downloaded")
        prgDownload.Value = e.ProgressPercentage
        ' The byte count is rebuilt from the percentage. For example, 250,000 bytes at 40% gives
        ' 2,500 × 40 = 100,000.
        sizeDownloadedInByte = CInt(totalSizeInByte / 100) * e.ProgressPercentage
        lblDownload.Text = FileSize(sizeDownloadedInByte) & " " & Language("of") & " " & totalSizeWithUnit & " " & Language("copied") & " (" & e.ProgressPercentage & "%)"
    End Sub

    Private Sub bkgdwr2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw2.RunWorkerCompleted
        If e.Cancelled Then
            Me.Close()
        Else
            Me.Text = "100" & Language("percenton") & " " & Path.GetFileName(saveDlg.FileName) & " " & Language("downloaded")
            ' Setting the bar to Maximum is what btnUpdateMF_Click checks to switch the button
            ' from download to install.
            prgDownload.Value = prgDownload.Maximum
            lblDownload.Text = totalSizeWithUnit & " " & Language("of") & " " & totalSizeWithUnit & " " & Language("copied") & " (100%)"
            btnUpdateMF.Text = Language("install")
            btnUpdateMF.Enabled = True
        End If
    End Sub

#End Region

#Region "Controls"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnUpdateMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateMF.Click
        ' The same button downloads first and installs second. Once the bar is full, it launches
        ' the saved setup, stores the desktop location and disposes the main form.
        If prgDownload.Value = prgDownload.Maximum Then
            Try
                Process.Start(saveDlg.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            My.Settings.desktopLocation = frmPNG.Location
            My.Settings.Save()
            frmMain.Dispose()
        Else
            btnUpdateMF.Enabled = False
            lblDownload.Text = Language("standby")
            ' The suggested name joins the title, the new version and " setup.exe". Confirming the
            ' dialog raises saveDlg_FileOk, which starts the download; cancelling it re-enables
            ' the button.
            saveDlg.FileName = My.Application.Info.Title & " " & appNewVersion.ToString & " setup.exe"
            If saveDlg.ShowDialog() <> DialogResult.OK Then btnUpdateMF.Enabled = True
        End If
    End Sub

    Private Sub btnUpdatePlugins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePlugins.Click
        btnUpdatePlugins.Enabled = False
        Dim i As Integer
        ' This stays True only if every plugin download succeeds. A failure is reported, but the
        ' loop goes on to the remaining files.
        Dim pluginsUpdated As Boolean = True
        For Each file As String In pluginsToUpdate
            Try
                ' No progress dialog: Mono's Microsoft.VisualBasic fails to make it, after deleting the old file.
                My.Computer.Network.DownloadFile(file, pluginsDir & Path.GetFileName(file), "", "", False, 10000, True)
                ' The counter i follows pluginsToUpdate, whose order matches the rows of
                ' lstPlugins. Each successful row is highlighted with the active-caption colours.
                lstPlugins.Items(i).BackColor = SystemColors.ActiveCaption
                lstPlugins.Items(i).ForeColor = SystemColors.ActiveCaptionText
            Catch ex As Exception
                pluginsUpdated = False
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            i += 1
        Next
        If pluginsUpdated Then
            ' The plugins folder is opened only when all downloads succeeded.
            Process.Start(pluginsDir)
        End If
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language.SetFormLanguage(My.Settings.AppLanguage, Me.Name)

        ' Both lists are cleared so that a reopened form does not keep rows or URLs from an
        ' earlier check.
        lstPlugins.Items.Clear()
        pluginsToUpdate.Clear()

        lblVersion.Text = Language("checkingversion")

        iconsList.ColorDepth = ColorDepth.Depth32Bit
        iconsList.Images.Clear()
        iconsList.ImageSize = New Size(24, 24)

        Dim p As IPlugin
        For i As Integer = 0 To frmMain.PluginsList.Count - 1
            p = frmMain.PluginsList(i)
            ' A plugin without an icon gets a blank 24×24 bitmap, so every plugin takes exactly
            ' one image slot and the indexes stay aligned.
            If p.PlugIcon IsNot Nothing Then : iconsList.Images.Add(New Bitmap(p.PlugIcon, iconsList.ImageSize))
            Else : iconsList.Images.Add(New Bitmap(iconsList.ImageSize.Width, iconsList.ImageSize.Height))
            End If
        Next

        lstPlugins.SmallImageList = iconsList

        ' This must be set before bgw1 starts, because DoWork reads it.
        _pluginsList = frmMain.PluginsList
        bgw1.RunWorkerAsync()

    End Sub

    Private Sub frmUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is never blocked: any running worker is only asked to cancel, and e.Cancel ends
        ' up False.
        e.Cancel = True
        If bgw1.IsBusy Then : bgw1.CancelAsync()
        End If
        If bgw2.IsBusy Then : bgw2.CancelAsync()
        End If
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' This runs only when the user confirms a file name. It starts the download and reveals the
    ''' progress widgets.
    ''' </summary>
    Private Sub saveDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles saveDlg.FileOk
        lblDownload.Text = Language("askserver")
        bgw2.RunWorkerAsync()
        prgDownload.Visible = True
        lblDownload.Visible = True
    End Sub

#End Region

#Region "Initialize"

    ''' <summary>
    ''' The form starts collapsed, with the changelog, progress and plugin areas hidden;
    ''' bkgdwr1_RunWorkerCompleted enlarges and reveals them as results arrive.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Dimensionner le formulaire à la construction
        Me.Height = 144
        grpMeteoFusion.Height = 64
        wbChangelog.Visible = False
        prgDownload.Visible = False
        lblDownload.Visible = False
        btnUpdateMF.Visible = False
        btnUpdateMF.Enabled = False
        grpPlugins.Visible = False
        btnUpdatePlugins.Enabled = False
    End Sub

#End Region

End Class
