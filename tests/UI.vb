<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one thread that owns a message loop, as the program's forms expect, in a
''' working folder holding the program's data folders, with the stand-in's addresses in the
''' settings.
''' </summary>
Friend Module UI
    Private Owner As Control

    Public ReadOnly Property Settings As Meteo_Fusion.My.MySettings
        Get
            Return Meteo_Fusion.My.MySettings.Default
        End Get
    End Property

    Public ReadOnly Property Forms As Meteo_Fusion.My.MyProject.MyForms
        Get
            Return Meteo_Fusion.My.MyProject.Forms
        End Get
    End Property

    Public Sub Run(ByVal Body As Action)
        If Owner Is Nothing Then
            Directory.SetCurrentDirectory(Path.GetDirectoryName(GetType(UI).Assembly.Location))
            Directory.CreateDirectory("Plugins")
            File.Copy("../../../../stubs/SampleAddIn/bin/Debug/net48/SampleAddIn.dll", "Plugins/SampleAddIn.dll", True)
            Directory.CreateDirectory("Skins")
            Settings.Reset()
            Settings.WeatherURLInfo = "http://localhost/weather/local/"
            Settings.WeatherURLSearch = "http://localhost/search/search?where="
            Settings.UpdateURL = "http://localhost/updates/"
            Settings.WeatherCityCode = "FRXX0076"
            Settings.WeatherUpdateAtStart = False
            Settings.SettingsCallUpgrade = False
            Dim Ready As New Threading.ManualResetEvent(False)
            Dim MessageLoop As New Threading.Thread(Sub()
                                                 Owner = New Control
                                                 Owner.CreateControl()
                                                 Dim Handle As IntPtr = Owner.Handle
                                                 Ready.Set()
                                                 Application.Run()
                                             End Sub)
            MessageLoop.SetApartmentState(Threading.ApartmentState.STA)
            MessageLoop.IsBackground = True
            MessageLoop.Start()
            Ready.WaitOne()
        End If
        Dim Failure As Exception = Nothing
        Owner.Invoke(Sub()
                         Try
                             Body()
                         Catch ex As Exception
                             Failure = ex
                         End Try
                     End Sub)
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Lets the message loop run until Done holds or ten seconds have passed.
    ''' </summary>
    Public Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Limit As DateTime = DateTime.Now.AddSeconds(10)
        While Not Done() AndAlso DateTime.Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Writes a skin file in the order clsDraw.LoadConfig and frmOptions read it.
    ''' </summary>
    Public Sub WriteSkin(ByVal FilePath As String, ByVal ParamArray Values() As Object)
        Using Stream As New FileStream(FilePath, FileMode.Create)
            Dim Writer As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            For Each Value As Object In Values
                Writer.Serialize(Stream, Value)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A new Options window, shown, in place of the default one. The program keeps one Options
    ''' window, so the add-in's control is taken out of the old one before it is disposed.
    ''' </summary>
    Public Function OpenOptions() As frmOptions
        MainWindow()
        Forms.frmOptions.tabOptions.TabPages.RemoveByKey("Sample add-in")
        Forms.frmOptions = Nothing
        Forms.frmOptions.Show()
        Return Forms.frmOptions
    End Function

    ''' <summary>
    ''' Closes the Options window as its OK or Cancel button does, keeping the add-in's control.
    ''' </summary>
    Public Sub CloseOptions(ByVal Result As DialogResult)
        Forms.frmOptions.tabOptions.TabPages.RemoveByKey("Sample add-in")
        Forms.frmOptions.DialogResult = Result
        Forms.frmOptions.Close()
    End Sub

    ''' <summary>
    ''' Runs Open, which shows a dialog as the program does, and hands that dialog to Close once it
    ''' shows; returns when the dialog has closed.
    ''' </summary>
    Public Sub Answer(ByVal Open As Action, ByVal Close As Action(Of Form))
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    Dim Dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                    If Dialog Is Nothing Then Exit Sub
                                    Closer.Stop()
                                    Close(Dialog)
                                End Sub
        Closer.Start()
        Open()
        Closer.Dispose()
    End Sub

    ''' <summary>
    ''' Runs Body and closes each message box it shows; returns the boxes' texts.
    ''' </summary>
    Public Function ClosingMessageBoxes(ByVal Body As Action) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                        Messages.Add(String.Join(" ", Box.Controls.Cast(Of Control).Select(Function(c) c.Text)) & Box.Text)
                                        Box.BeginInvoke(New MethodInvoker(AddressOf Box.Close))
                                    Next
                                End Sub
        Closer.Start()
        Body()
        Closer.Dispose()
        Return Messages
    End Function

    ''' <summary>
    ''' The main window, started as the program starts it.
    ''' </summary>
    Public Function MainWindow() As Meteo_Fusion.frmMain
        If Not Forms.frmMain.Visible Then Forms.frmMain.Show()
        Return Forms.frmMain
    End Function
End Module
