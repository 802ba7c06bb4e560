''' <summary>
''' The start-up check for a newer version of the program. The update address is the
''' UpdateAddress setting in App.config.
''' </summary>
Public Class check_update

    Public Shared Sub Main()
        Dim newer As Version = NewerVersion(System.Configuration.ConfigurationManager.AppSettings("UpdateAddress"))
        If newer IsNot Nothing Then
            MsgBox("A newer version (v" & newer.ToString() & ") of this program is available.", MsgBoxStyle.Information, "Update")
        End If
    End Sub

    ''' <summary>
    ''' The version number published at address when it is newer than this program's; Nothing
    ''' when it is not, or when the address gives no answer or a bad one within two seconds.
    ''' </summary>
    Public Shared Function NewerVersion(ByVal address As String) As Version
        Try
            Dim request As Net.WebRequest = Net.WebRequest.Create(address)
            request.Timeout = 2000
            Using response As Net.WebResponse = request.GetResponse(),
                  reader As New IO.StreamReader(response.GetResponseStream())
                Dim latest As New Version(reader.ReadToEnd().Trim())
                If latest > GetType(check_update).Assembly.GetName().Version Then Return latest
            End Using
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

End Class
