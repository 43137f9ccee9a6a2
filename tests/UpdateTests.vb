''' <summary>
''' Tests the update window against a local file tree under the downloads folder of the UPDATES
''' directory. Check writes version files for the application and a sample add-in, shows an
''' frmUpdate, and returns once its version label leaves the checking text. Each test then inspects
''' the form's label, update button and plugin list, and one runs the setup download through bgw2
''' and compares the bytes. Files written by Check stay on disk between tests.
''' </summary>
Public Class UpdateTests

    Private Shared ReadOnly Downloads As String = Path.Combine(Environment.GetEnvironmentVariable("UPDATES"), "downloads")

    Private Shared Function Check(ByVal AppVersion As String, ByVal AddInVersion As String) As frmUpdate
        ' The folder name is the application title lower-cased with spaces turned into hyphens, so
        ' a title "Ab Cd" gives "ab-cd". MissingVersionFileSaysSoAndCloses rebuilds the same path.
        Dim AppFolder As String = Path.Combine(Downloads, Meteo_Fusion.My.MyProject.Application.Info.Title.ToLower().Replace(" ", "-"))
        Directory.CreateDirectory(AppFolder)
        Directory.CreateDirectory(Path.Combine(Downloads, "sample-add-in"))
        ' Each version file holds the offered version on its first line and the download URL on
        ' its second.
        File.WriteAllLines(Path.Combine(AppFolder, "version"), {AppVersion, "http://localhost/updates/downloads/setup.exe"})
        File.WriteAllText(Path.Combine(AppFolder, "changelog.htm"), "<html><body>Changes</body></html>")
        File.WriteAllLines(Path.Combine(Downloads, "sample-add-in", "version"), {AddInVersion, "http://localhost/updates/downloads/sample-add-in/SampleAddIn.dll"})
        UI.MainWindow()
        Dim Update As New frmUpdate
        Update.Show()
        ' Waiting until the label no longer shows the checking text lets the version check run
        ' before any assertion reads the form.
        UI.WaitFor(Function() Update.lblVersion.Text <> Language.Item("checkingversion"))
        Return Update
    End Function

    <Fact>
    Public Sub EqualVersionsAreTheLatest()
        UI.Run(Sub()
                   Using Update As frmUpdate = Check(Meteo_Fusion.My.MyProject.Application.Info.Version.ToString, "1.0.0.0")
                       Assert.StartsWith(Language.Item("alreadylastversion"), Update.lblVersion.Text)
                       Assert.False(Update.btnUpdateMF.Visible)
                       Assert.Empty(Update.lstPlugins.Items)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NewerVersionsAreOfferedAndTheSetupDownloadedByteForByte()
        UI.Run(Sub()
                   ' The byte pattern repeats every 251 bytes, so a copy that drops or shifts
                   ' bytes by less than that period no longer matches. A truncated copy fails on
                   ' length.
                   Dim Setup As Byte() = Enumerable.Range(0, 300000).Select(Function(i) CByte(i Mod 251)).ToArray
                   File.WriteAllBytes(Path.Combine(Downloads, "setup.exe"), Setup)
                   Using Update As frmUpdate = Check("999.0.0.0", "9.0.0.0")
                       Assert.StartsWith(Language.Item("newversion"), Update.lblVersion.Text)
                       Assert.True(Update.btnUpdateMF.Visible)
                       ' The single add-in row carries the offered version in its third column,
                       ' SubItems index 2.
                       Assert.Equal("9.0.0.0", Assert.Single(Update.lstPlugins.Items.Cast(Of ListViewItem)).SubItems(2).Text)
                       Assert.True(Update.grpPlugins.Visible)
                       ' The plugin group must fit inside the window and sit below the application
                       ' group.
                       Assert.True(Update.ClientRectangle.Contains(Update.grpPlugins.Bounds))
                       Assert.True(Update.grpPlugins.Top >= Update.grpMeteoFusion.Bottom)

                       ' A unique temp path keeps runs apart. The worker is started directly, with
                       ' the target preset on saveDlg.
                       Dim Target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".exe")
                       Update.saveDlg.FileName = Target
                       Update.bgw2.RunWorkerAsync()
                       ' The button switching to the install text marks the end of the download.
                       UI.WaitFor(Function() Update.btnUpdateMF.Text = Language.Item("install"))
                       Assert.Equal(Setup, File.ReadAllBytes(Target))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingVersionFileSaysSoAndCloses()
        UI.Run(Sub()
                   Dim Update As frmUpdate = Check("1.0.0.0", "1.0.0.0")
                   ' The first form is closed before the application's version file is deleted, so
                   ' only the new form meets the missing file. The add-in version file stays in
                   ' place.
                   Update.Close()
                   File.Delete(Path.Combine(Downloads, Meteo_Fusion.My.MyProject.Application.Info.Title.ToLower().Replace(" ", "-"), "version"))
                   ' ClosingMessageBoxes returns the messages shown while the callback runs. At
                   ' least one is required, and the form must dispose itself.
                   Dim Messages As List(Of String) = UI.ClosingMessageBoxes(Sub()
                                                                                 Update = New frmUpdate
                                                                                 Update.Show()
                                                                                 UI.WaitFor(Function() Update.IsDisposed)
                                                                             End Sub)
                   Assert.True(Update.IsDisposed)
                   Assert.NotEmpty(Messages)
               End Sub)
    End Sub

End Class
