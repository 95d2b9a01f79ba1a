' Stand-in for the device's help viewer, for MONO_HELP_VIEWER: Mono hands it the name of the help
' page, relative to the folder the program runs in and with the part after "#"; it opens that page
' and part as a file URL in the browser that OLLE_BROWSER names (dillo unless set), since a browser
' takes a name with "#" for a web address.
Module HelpViewer

    Sub Main(ByVal args As String())
        Dim parts As String() = args(0).Split(New Char() {"#"c}, 2)
        Dim url As String = New Uri(IO.Path.GetFullPath(parts(0))).AbsoluteUri & If(parts.Length = 2, "#" & parts(1), "")
        Process.Start(If(Environment.GetEnvironmentVariable("OLLE_BROWSER"), "dillo"), url)
    End Sub

End Module
