Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1800000")>  _
        Public Property WeatherUpdateInterval() As Integer
            Get
                Return CType(Me("WeatherUpdateInterval"),Integer)
            End Get
            Set
                Me("WeatherUpdateInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property systrayTwoIco() As Boolean
            Get
                Return CType(Me("systrayTwoIco"),Boolean)
            End Get
            Set
                Me("systrayTwoIco") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AppLaunchInTray() As Boolean
            Get
                Return CType(Me("AppLaunchInTray"),Boolean)
            End Get
            Set
                Me("AppLaunchInTray") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Icons/Kapsules/")>  _
        Public Property IconsetPath() As String
            Get
                Return CType(Me("IconsetPath"),String)
            End Get
            Set
                Me("IconsetPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property IconsetActive() As Boolean
            Get
                Return CType(Me("IconsetActive"),Boolean)
            End Get
            Set
                Me("IconsetActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ControlText")>  _
        Public Property systrayTextColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("systrayTextColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("systrayTextColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Window")>  _
        Public Property systrayBackgroundColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("systrayBackgroundColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("systrayBackgroundColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property systrayBackgroundActive() As Boolean
            Get
                Return CType(Me("systrayBackgroundActive"),Boolean)
            End Get
            Set
                Me("systrayBackgroundActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WeatherUpdateActive() As Boolean
            Get
                Return CType(Me("WeatherUpdateActive"),Boolean)
            End Get
            Set
                Me("WeatherUpdateActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WeatherUpdateAtStart() As Boolean
            Get
                Return CType(Me("WeatherUpdateAtStart"),Boolean)
            End Get
            Set
                Me("WeatherUpdateAtStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property desktopActive() As Boolean
            Get
                Return CType(Me("desktopActive"),Boolean)
            End Get
            Set
                Me("desktopActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property desktopLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("desktopLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("desktopLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Skins/silver4.mfs")>  _
        Public Property desktopFile() As String
            Get
                Return CType(Me("desktopFile"),String)
            End Get
            Set
                Me("desktopFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("255")>  _
        Public Property desktopOpacity() As Byte
            Get
                Return CType(Me("desktopOpacity"),Byte)
            End Get
            Set
                Me("desktopOpacity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property desktopCustomCity() As String
            Get
                Return CType(Me("desktopCustomCity"),String)
            End Get
            Set
                Me("desktopCustomCity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property desktopCustomCityActive() As Boolean
            Get
                Return CType(Me("desktopCustomCityActive"),Boolean)
            End Get
            Set
                Me("desktopCustomCityActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property systrayDisplayType() As Integer
            Get
                Return CType(Me("systrayDisplayType"),Integer)
            End Get
            Set
                Me("systrayDisplayType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property desktopLocked() As Boolean
            Get
                Return CType(Me("desktopLocked"),Boolean)
            End Get
            Set
                Me("desktopLocked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1234")>  _
        Public Property desktopInfoItemsList() As String
            Get
                Return CType(Me("desktopInfoItemsList"),String)
            End Get
            Set
                Me("desktopInfoItemsList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WeatherCityCode() As String
            Get
                Return CType(Me("WeatherCityCode"),String)
            End Get
            Set
                Me("WeatherCityCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WeatherListSelectedCity() As String
            Get
                Return CType(Me("WeatherListSelectedCity"),String)
            End Get
            Set
                Me("WeatherListSelectedCity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AppLanguage() As String
            Get
                Return CType(Me("AppLanguage"),String)
            End Get
            Set
                Me("AppLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("France.txt")>  _
        Public Property WeatherCitiesList() As String
            Get
                Return CType(Me("WeatherCitiesList"),String)
            End Get
            Set
                Me("WeatherCitiesList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://xml.weather.com/weather/local/")>  _
        Public Property WeatherURLInfo() As String
            Get
                Return CType(Me("WeatherURLInfo"),String)
            End Get
            Set
                Me("WeatherURLInfo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("m")>  _
        Public Property WeatherUnits() As String
            Get
                Return CType(Me("WeatherUnits"),String)
            End Get
            Set
                Me("WeatherUnits") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://xml.weather.com/search/search?where=")>  _
        Public Property WeatherURLSearch() As String
            Get
                Return CType(Me("WeatherURLSearch"),String)
            End Get
            Set
                Me("WeatherURLSearch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WeatherUseCitiesList() As Boolean
            Get
                Return CType(Me("WeatherUseCitiesList"),Boolean)
            End Get
            Set
                Me("WeatherUseCitiesList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property systrayDrawMode() As Integer
            Get
                Return CType(Me("systrayDrawMode"),Integer)
            End Get
            Set
                Me("systrayDrawMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property desktopDrawMode() As Integer
            Get
                Return CType(Me("desktopDrawMode"),Integer)
            End Get
            Set
                Me("desktopDrawMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property systrayFontSize() As Integer
            Get
                Return CType(Me("systrayFontSize"),Integer)
            End Get
            Set
                Me("systrayFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property systrayFontBold() As Boolean
            Get
                Return CType(Me("systrayFontBold"),Boolean)
            End Get
            Set
                Me("systrayFontBold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WeatherCustomCityName() As String
            Get
                Return CType(Me("WeatherCustomCityName"),String)
            End Get
            Set
                Me("WeatherCustomCityName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WeatherCustomCityCode() As String
            Get
                Return CType(Me("WeatherCustomCityCode"),String)
            End Get
            Set
                Me("WeatherCustomCityCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property systrayBold() As Boolean
            Get
                Return CType(Me("systrayBold"),Boolean)
            End Get
            Set
                Me("systrayBold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SettingsCallUpgrade() As Boolean
            Get
                Return CType(Me("SettingsCallUpgrade"),Boolean)
            End Get
            Set
                Me("SettingsCallUpgrade") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://updates.example/")>  _
        Public Property UpdateURL() As String
            Get
                Return CType(Me("UpdateURL"),String)
            End Get
            Set
                Me("UpdateURL") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Meteo_Fusion.My.MySettings
            Get
                Return Global.Meteo_Fusion.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
