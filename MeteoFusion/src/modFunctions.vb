Option Strict On
Option Explicit On

Imports Meteo_Fusion.clsWeather

Public Module modFunctions
    Public CityCode As Dictionary(Of String, String)

    Public citiesDir As String = "Cities/"
    Public languagesDir As String = "Languages/"
    Public pluginsDir As String = "Plugins/"
    Public skinsDir As String = "Skins/"

    Public Language As New clsLanguage
    Public _clsDraw As New clsDraw

    ''' <summary>
    ''' Returns True only when a network is available and the host answers the ping. An exception is
    ''' shown in a message box. With no network the function ends without a Return, so it yields False.
    ''' </summary>
    Public Function _Ping(ByVal URL As String) As Boolean
        Try
            If My.Computer.Network.IsAvailable Then
                Return My.Computer.Network.Ping(URL)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Public Function TruncURL(ByVal URL As String) As String
        Dim TempBuffer As String = URL.Remove(0, URL.IndexOf("//") + 2)
        If TempBuffer.IndexOf("/"c) < 0 Then Return TempBuffer
        Return TempBuffer.Remove(TempBuffer.IndexOf("/"c))
    End Function

    ''' <summary>
    ''' The MB case is tested before the KB case so large sizes take the larger unit. 1536 gives
    ''' "1.50 Ko" and 3145728 gives "3.00 Mo". The decimal separator follows the current culture.
    ''' </summary>
    Public Function FileSize(ByVal OctSize As Integer) As String
        Select Case OctSize
            Case Is < 1024
                Return String.Format("{0} octets", OctSize)
            Case Is >= 1048576
                Return String.Format("{0} Mo", (OctSize / 1048576).ToString("0.00"))
            Case Is >= 1024
                Return String.Format("{0} Ko", (OctSize / 1024).ToString("0.00"))
            Case Else
                Return OctSize.ToString
        End Select
    End Function
End Module
