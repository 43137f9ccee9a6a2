Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO

''' <summary>
''' Reads a language file made of "[section]" headers and "key=value" lines. The menus and controls
''' sections set Text on open forms directly. The variables and weather sections fill the two lookup
''' tables read through Item and WeatherVar.
''' </summary>
Public Class clsLanguage
    Private Const LanguageFileExt As String = ".lng"
    Private Const MenuSectionName As String = "menus"
    Private Const CtrlSectionName As String = "controls"
    Private Const VarsSectionName As String = "variables"
    Private Const WeatherSectionName As String = "weather"

    ''' <summary>
    ''' Keys are stored lowercase. Both tables are created only by SetAllLanguage, so before that
    ''' call Item and WeatherVar fail inside their Try and return their fallbacks.
    ''' </summary>
    Private Vars As Generic.Dictionary(Of String, String)
    Private WeatherVars As Generic.Dictionary(Of String, String)

    Private ReadOnly AllowProperty() As String = {"Text", "ToolTipText"}

    Default Public ReadOnly Property Item(ByVal VarName As String) As String
        Get
            Try
                ' A missing key, or no table yet, returns the name with a leading underscore; for
                ' example, "Refresh" gives "_Refresh".
                Return Vars(VarName.ToLower)
            Catch
                Return String.Format("_{0}", VarName)
            End Try
        End Get
    End Property

    Public ReadOnly Property WeatherVar(ByVal xmlStr As String) As String
        Get
            Try
                ' A missing key returns xmlStr unchanged, in its original case.
                Return WeatherVars(xmlStr.ToLower)
            Catch
                Return xmlStr
            End Try
        End Get
    End Property

    Public Function LanguageExist(ByVal lng As String) As Boolean
        ' The path is languagesDir, lng and ".lng" joined with no separator added, so lng "en"
        ' gives languagesDir followed by "en.lng".
        Return File.Exists(languagesDir & lng & LanguageFileExt)
    End Function

    Public Sub SetAllLanguage(ByVal lng As String)
        ' Fresh tables drop every key of the previous language. A key repeated within one file
        ' makes Add throw ArgumentException, which SetLanguage does not catch.
        Vars = New Generic.Dictionary(Of String, String)
        WeatherVars = New Generic.Dictionary(Of String, String)
        SetLanguage(lng)
    End Sub

    Public Sub SetFormLanguage(ByVal lng As String, ByVal FormName As String)
        ' Leaves both tables as they are; only menu and control lines whose first segment names
        ' FormName are applied.
        SetLanguage(lng, FormName)
    End Sub

    Private Sub SetLanguage(ByVal lng As String, Optional ByVal OnlyForm As String = Nothing)
        If LanguageExist(lng) Then
            Using inStream As New StreamReader(languagesDir & lng & LanguageFileExt)
                Dim Section As String = String.Empty
                Dim Line As String
                Dim CtrlPropertyLocation() As String, Value As String
                Dim ComentPos As Integer
                Dim mnu As ToolStripMenuItem
                Dim ctrl As Control

                While Not inStream.EndOfStream
                    Line = inStream.ReadLine

                    ' Everything from "//" on is cut and the rest trimmed, so a "//" inside a
                    ' value also cuts it. A line without "//" is not trimmed, so "[menus] " with a
                    ' trailing space is not taken as a header.
                    ComentPos = Line.IndexOf("//")
                    If ComentPos > -1 Then Line = Line.Remove(ComentPos).Trim

                    If Line.StartsWith("[") AndAlso Line.EndsWith("]") Then
                        Section = Line.Trim("["c, "]"c).ToLower
                    ElseIf Line.IndexOf("="c) > -1 Then
                        CtrlPropertyLocation = Line.Substring(0, Line.IndexOf("="c)).ToLower.Trim.Split("."c)
                        ' The value keeps any spaces after "=". For example, "frmMain.btnOk = OK
                        ' // x" gives the key parts {"frmmain","btnok"} and the value " OK".
                        Value = Line.Substring(Line.IndexOf("="c) + 1)
                        ' The two characters \n become a line break, and App.Name and App.Version
                        ' become the application title and version.
                        Value = Value.Replace("\n", Environment.NewLine)
                        Value = Value.Replace("App.Name", My.Application.Info.Title)
                        Value = Value.Replace("App.Version", My.Application.Info.Version.ToString)

                        ' A form's Load names the form: only its own menus and controls are set then.
                        If Not String.IsNullOrEmpty(OnlyForm) AndAlso (Section = MenuSectionName OrElse Section = CtrlSectionName) _
                            AndAlso Not String.Equals(CtrlPropertyLocation(0), OnlyForm, StringComparison.OrdinalIgnoreCase) Then Continue While

                        ' Lines before the first header, or in any other section, are ignored.
                        Select Case Section
                            Case MenuSectionName
                                mnu = GetMnu(CtrlPropertyLocation)
                                If Not mnu Is Nothing Then
                                    mnu.Text = Value
                                End If
                            Case CtrlSectionName
                                ctrl = GetCtrl(CtrlPropertyLocation)
                                If Not ctrl Is Nothing Then
                                    ctrl.Text = Value
                                End If
                            Case VarsSectionName
                                ' Only the first dotted segment is the key, so "a.b=x" is stored
                                ' under "a".
                                If String.IsNullOrEmpty(OnlyForm) Then Vars.Add(CtrlPropertyLocation(0).ToLower, Value)
                            Case WeatherSectionName
                                If String.IsNullOrEmpty(OnlyForm) Then WeatherVars.Add(CtrlPropertyLocation(0).ToLower, Value)
                        End Select
                    End If
                End While
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The open form of that name, whatever its case (Mono's OpenForms.Item matches case).
    ''' </summary>
    Private Function OpenForm(ByVal FormName As String) As Form
        For Each OpenedForm As Form In My.Application.OpenForms
            If String.Equals(OpenedForm.Name, FormName, StringComparison.OrdinalIgnoreCase) Then Return OpenedForm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The menu item of that name, whatever its case (Mono's ToolStripItemCollection matches case).
    ''' </summary>
    Private Function MenuItem(ByVal Items As ToolStripItemCollection, ByVal ItemName As String) As ToolStripMenuItem
        For Each Item As ToolStripItem In Items
            ' Stops at the first item of that name. If that item is not a ToolStripMenuItem, such
            ' as a separator, the result is Nothing even when a later item has the same name.
            If String.Equals(Item.Name, ItemName, StringComparison.OrdinalIgnoreCase) Then Return TryCast(Item, ToolStripMenuItem)
        Next
        Return Nothing
    End Function

    Private Function GetCtrl(ByVal CtrlLocation() As String) As Control
        Dim ctrl As Control
        Dim i As Integer

        ' The first segment names the form, and each further segment steps one level into the
        ' Controls of the previous one. A missing name gives Nothing and the line is skipped. A
        ' one-segment key returns the form itself, so the form's own Text is set.
        ctrl = OpenForm(CtrlLocation(0))

        If Not ctrl Is Nothing Then
            For i = 1 To CtrlLocation.Length - 1
                If ctrl.Controls.ContainsKey(CtrlLocation(i)) Then
                    ctrl = ctrl.Controls.Item(CtrlLocation(i))
                Else
                    ctrl = Nothing
                    Exit For
                End If
            Next
        End If

        Return ctrl
    End Function

    Private Function GetMnu(ByVal MnuLocation() As String) As ToolStripMenuItem
        Dim fmnu As Form
        Dim mnu As ToolStripMenuItem
        Dim i As Integer

        ' Segment 1 is looked up in the main menu first, then in the context menu, and later
        ' segments walk DropDownItems. A key with only the form name makes MnuLocation(1) throw
        ' IndexOutOfRangeException.
        fmnu = OpenForm(MnuLocation(0))
        mnu = Nothing

        If Not fmnu Is Nothing Then
            If Not fmnu.MainMenuStrip Is Nothing AndAlso MenuItem(fmnu.MainMenuStrip.Items, MnuLocation(1)) IsNot Nothing Then
                mnu = MenuItem(fmnu.MainMenuStrip.Items, MnuLocation(1))
            ElseIf Not fmnu.ContextMenuStrip Is Nothing AndAlso MenuItem(fmnu.ContextMenuStrip.Items, MnuLocation(1)) IsNot Nothing Then
                mnu = MenuItem(fmnu.ContextMenuStrip.Items, MnuLocation(1))
            End If
        End If

        If Not mnu Is Nothing Then
            For i = 2 To MnuLocation.Length - 1
                If MenuItem(mnu.DropDownItems, MnuLocation(i)) IsNot Nothing Then
                    mnu = MenuItem(mnu.DropDownItems, MnuLocation(i))
                Else
                    mnu = Nothing
                    Exit For
                End If
            Next
        End If

        Return mnu
    End Function
End Class
