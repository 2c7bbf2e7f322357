''' <summary>
''' Opens a web address or a document with the desktop's handler. On Windows that is
''' Process.Start. Mono's shell execute never starts a handler (it throws Win32Exception), so
''' elsewhere xdg-open is run with the address, its backslashes turned into slashes.
''' </summary>
Friend Module DesktopShell

    Friend Sub Open(target As String)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(target)
        Else
            Process.Start(New ProcessStartInfo("xdg-open", """" & target.Replace("\", "/") & """") With {.UseShellExecute = False})
        End If
    End Sub

End Module
