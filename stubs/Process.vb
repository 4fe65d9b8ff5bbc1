' Stand-in for the desktop's URL opener: Process.Start(url) fails under Mono, so the URL is handed
' to xdg-open, which opens it in the desktop's browser.
Friend Class Process

    Public Shared Function Start(url As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", """" & url & """")
    End Function

End Class
