Namespace ViewModel

    ''' <summary>
    ''' Opens a web address or a document with the desktop's handler. On Windows that is
    ''' Process.Start. Mono's shell execute never starts a handler (it throws Win32Exception), so
    ''' elsewhere xdg-open is run with the address, its backslashes turned into slashes.
    ''' </summary>
    Public Module DesktopShell

        Public Sub Open(target As String)
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Diagnostics.Process.Start(target)
            Else
                Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdg-open", """" & target.Replace("\", "/") & """") With {.UseShellExecute = False})
            End If
        End Sub

    End Module

End Namespace
