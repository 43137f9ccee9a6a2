Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Adding a member to this interface breaks every existing add-in compiled against it, since
''' each must implement all members.
''' </summary>
Public Interface IPlugin

    ReadOnly Property PlugType() As PluginType
    ReadOnly Property PlugIcon() As Bitmap
    ReadOnly Property PlugName() As String
    ReadOnly Property PlugURL() As String
    ReadOnly Property PlugVersion() As Version
    ReadOnly Property PlugVersionRequired() As Version

    ''' <summary>
    ''' Returns the UserControl to display as a tab in the Plugins dialog
    ''' </summary>
    ReadOnly Property PlugNewTab() As UserControl

    ''' <summary>
    ''' Returns the UserControl to display in the configuration dialog
    ''' </summary>
    ReadOnly Property PlugConfig() As UserControl

    ''' <summary>
    ''' Returns the UserControl to display in the "About" tab of the plugin
    ''' </summary>
    ReadOnly Property PlugAbout() As UserControl

    ReadOnly Property PercentageReport() As Boolean

    ''' <summary>
    ''' Nothing here bounds this by PercentageMax.
    ''' </summary>
    Property Percentage() As Integer

    ReadOnly Property PercentageMax() As Integer

    Property PercentageText() As String

    Sub UpdateConfig()

    Sub UpdateInterface()

    Sub CancelUpdateInterface()

    ''' <summary>
    ''' Members carry explicit numbers, so adding or reordering entries does not shift the value
    ''' of existing kinds.
    ''' </summary>
    Enum PluginType As Integer
        ''' <summary>
        ''' File code highlighting
        ''' </summary>
        Code = 0
        ''' <summary>
        ''' A new tab in the list at the bottom of Aurora
        ''' </summary>
        NewTab = 1
    End Enum

End Interface
