Imports System.Net

Namespace UpdateCheck

    ''' <summary>
    ''' Asks the update service (appSettings UpdateServiceUrl) for the newest installer of a
    ''' product. Installer names are "name_version_md5.msi".
    ''' </summary>
    Public Class UpdateChecker

        Private ReadOnly _currentVersion As String
        Private ReadOnly _productId As Integer

        Public Sub New(currentVersion As String, productId As Integer)
            _currentVersion = currentVersion
            _productId = productId
        End Sub

        ''' <summary>The newest installer's name when it is newer than this version, else "".</summary>
        Public Property NewVersionFile As String = String.Empty

        Public Shared ReadOnly Property ServiceUrl As String
            Get
                Return ConfigurationManager.AppSettings("UpdateServiceUrl")
            End Get
        End Property

        Public Sub CheckNewVersion()
            NewVersionFile = String.Empty
            Using client As New WebClient()
                Dim latest = client.DownloadString($"{ServiceUrl}/latest?productId={_productId}").Trim()
                If latest.Split("_"c).Length >= 3 AndAlso
                   New Version(latest.Split("_"c)(1).TrimStart("v"c)) > New Version(_currentVersion) Then
                    NewVersionFile = latest
                End If
            End Using
        End Sub

        ''' <summary>Downloads an installer the service named into a folder and returns its path.</summary>
        Public Shared Function Download(fileName As String, folder As String) As String
            Dim target = Path.Combine(folder, fileName)
            Using client As New WebClient()
                client.DownloadFile($"{ServiceUrl}/files/{Uri.EscapeDataString(fileName)}", target)
            End Using
            Return target
        End Function

    End Class

End Namespace
