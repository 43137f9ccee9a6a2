' Finds plugin classes in a directory of DLLs and creates instances of them by reflection.
' FindPlugins loads each assembly and hands it to ExamineAssembly, which records every public,
' non-abstract type implementing the named interface as an AvailablePlugin. CreateInstance later
' turns one of those records back into an object by loading the assembly from its stored path.
Option Strict On
Option Explicit On

Imports System.Collections

Public Class clsPluginServices
    ''' <summary>
    ''' Holds only what is needed to rebuild a plugin later: the assembly file path and the type's
    ''' full name.
    ''' </summary>
    Public Structure AvailablePlugin
        Public AssemblyPath As String
        Public ClassName As String
    End Structure

    ''' <summary>
    ''' Returns Nothing rather than an empty array when no plugin is found, so callers must test for
    ''' Nothing before using the result.
    ''' </summary>
    Public Shared Function FindPlugins(ByVal strPath As String, ByVal strInterface As String) As AvailablePlugin()

        Dim Plugins As Collections.ArrayList
        Dim objDLL As Reflection.Assembly
        Dim i As Integer
        Dim strDLLs() As String
        Dim objAvailablePlugins() As AvailablePlugin

        Plugins = New Collections.ArrayList

        ' GetFileSystemEntries matches directories as well as files; a directory named like a DLL
        ' fails in LoadFrom and is dropped by the empty Catch.
        strDLLs = IO.Directory.GetFileSystemEntries(strPath, "*.dll")
        For i = 0 To strDLLs.Length - 1
            Try
                ' Any file that fails to load or to be examined is skipped silently, and scanning
                ' continues with the next entry.
                objDLL = System.Reflection.Assembly.LoadFrom(strDLLs(i))
                ExamineAssembly(objDLL, strInterface, Plugins)
            Catch
            End Try
        Next i

        ' Copy the plugins from the ArrayList into an array of AvailablePlugin

        ReDim objAvailablePlugins(Plugins.Count - 1)
        ' With a count of zero, the ReDim above produced an empty array, which is discarded in
        ' favour of Nothing.
        If Plugins.Count <> 0 Then
            Plugins.CopyTo(objAvailablePlugins)
            Return objAvailablePlugins
        Else
            Return Nothing
        End If
    End Function

    Private Shared Sub ExamineAssembly(ByVal objDLL As Reflection.Assembly, ByVal strInterface As String, ByVal Plugins As ArrayList)
        Dim InterfaceType As Type
        Dim ObjectType As Type
        Dim objFoundPlugin As AvailablePlugin
        Dim Types() As Type
        Dim i As Integer

        Types = objDLL.GetTypes
        For i = 0 To Types.Length - 1
            ObjectType = Types(i)
            ' Interfaces carry the Abstract attribute, so this test also keeps interface types out
            ' of the list.
            If ObjectType.IsPublic Then
                If (Not ((ObjectType.Attributes And Reflection.TypeAttributes.Abstract) = Reflection.TypeAttributes.Abstract)) Then
                    ' See if this type implements our interface 
                    InterfaceType = ObjectType.GetInterface(strInterface, True)
                    If Not InterfaceType Is Nothing Then
                        ' Add to the list of plugins on offer 
                        objFoundPlugin = New AvailablePlugin
                        objFoundPlugin.AssemblyPath = objDLL.Location
                        objFoundPlugin.ClassName = ObjectType.FullName
                        Plugins.Add(objFoundPlugin)
                    End If
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Assembly.CreateInstance uses the public parameterless constructor and returns Nothing when
    ''' the class name is not found; a load or constructor exception also yields Nothing.
    ''' </summary>
    Public Shared Function CreateInstance(ByVal Plugin As AvailablePlugin) As System.Object

        Dim objDLL As System.Reflection.Assembly
        Dim objPlugin As Object

        Try
            objDLL = System.Reflection.Assembly.LoadFrom(Plugin.AssemblyPath)
            objPlugin = objDLL.CreateInstance(Plugin.ClassName)
        Catch
            Return Nothing
        End Try

        Return objPlugin
    End Function

End Class
