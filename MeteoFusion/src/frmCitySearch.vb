' Lets the user search for cities by name through a web service whose base URL is read from
' frmOptions, list each hit as "name = id", and copy the chosen name and code back to frmOptions.
' Clicking search clears the list, disables the button and starts the background worker. The
' worker downloads the XML and hands each result to the UI thread through the shared addElement
' field. Completion re-enables the button and shows any error.
Imports System.Net
Imports System.Xml
Imports System.IO
Public Class frmCitySearch

#Region "     Dichiarazione delle variabili"

    ''' <summary>
    ''' Written on the worker thread and read by listAddItem on the UI thread.
    ''' </summary>
    Dim addElement As String
    Dim loc As String
    Dim id As String
    Dim URL As String = String.Empty

#End Region

#Region "     Form Load"

    Private Sub frmCitySearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Language.SetFormLanguage(My.Settings.AppLanguage, Name)

    End Sub

#End Region

#Region "     Background Worker"

    Private Sub bgwCitySearch_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCitySearch.DoWork

        ' If the ping fails, nothing is downloaded, so the list stays empty without a warning.
        If _Ping(TruncURL(URL)) = True Then

            Using wc As New WebClient
                Dim doc As New XmlDocument
                ' The text to search for, read from txtCity on the UI thread by btnSearch_Click.
                Using stream As Stream = wc.OpenRead(URL & CStr(e.Argument))
                    doc.Load(stream)
                End Using

                For Each elem As XmlNode In doc.SelectNodes("//loc")

                    ' For example, a loc node with id "X" and text "Rome" becomes "Rome = X".
                    addElement = elem.InnerText & " = " & elem.Attributes.ItemOf("id").InnerText

                    ' Invoke waits until listAddItem has run, so addElement is not overwritten
                    ' before it is read.
                    lstResults.Invoke(New MethodInvoker(AddressOf listAddItem))

                Next
            End Using
        End If

    End Sub

    Private Sub bgwCitySearch_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwCitySearch.RunWorkerCompleted
        btnSearch.Enabled = True
        ' Exceptions thrown in DoWork arrive here in e.Error; an empty string clears any earlier
        ' warning.
        lblWarning.Text = If(e.Error Is Nothing, String.Empty, e.Error.Message)
    End Sub

#End Region

#Region "     Funzione CERCA: chiama il WS designato, per cercare le città"

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        lstResults.Items.Clear()
        URL = frmOptions.txtSearchURL.Text

        btnSearch.Enabled = False

        bgwCitySearch.RunWorkerAsync(txtCity.Text)

    End Sub

#End Region

#Region "     Salva il Codice della città nelle opzioni (potrebbe essere inutile)"

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        If lstResults.SelectedItems.Count > 0 Then

            ' "Rome = X" splits into "Rome " and " X"; Trim drops the spaces around the separator.
            frmOptions.txtCityCode.Text = _
                lstResults.SelectedItem.ToString.Split("="c)(1).Trim

            frmOptions.txtCityName.Text = _
                lstResults.SelectedItem.ToString.Split("="c)(0).Trim

        End If
    End Sub

#End Region

#Region "     Funzioni di lista"

    Private Sub listAddItem()
        lstResults.Items.Add(addElement)
    End Sub

    Private Sub lstResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResults.DoubleClick

        btnSelect.PerformClick()

    End Sub

#End Region

End Class
