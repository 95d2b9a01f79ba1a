Imports System.IO
Imports System.Linq
Imports Xunit

Public Class HelpTests

    ''' <summary>
    ''' With MONO_HELP_VIEWER at a script that records what it is given, each help request names a
    ''' page beside OLLE.exe that holds the part it asks for.
    ''' </summary>
    <Fact()> Public Sub EachHelpRequestOpensItsPartOfThePageBesideTheProgram()
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Dim record As String = Path.GetTempFileName(), viewer As String = Path.GetTempFileName()
        ' The viewer script appends its first argument to the record file as one line, so the
        ' record holds exactly what each help request handed to MONO_HELP_VIEWER.
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> " & record & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        ' Help page names are relative to the current folder, so the current folder is set to
        ' where OLLE.exe and its pages lie; the checks below read the pages from there too.
        Environment.CurrentDirectory = here

        Using menu As New Welcome, options As New Options, download As New download
            menu.HelpMenu.PerformClick()
            options.MenuItem2.PerformClick()
            ' The download screen's help is raised through the protected Control.OnHelpRequested,
            ' as a help key would, because the test has no public member that asks for it.
            GetType(Control).GetMethod("OnHelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(download, {New HelpEventArgs(Point.Empty)})
            ' Each request runs the script as a separate process, so this waits up to 100 × 50 ms
            ' = 5 s for all three lines.
            For i As Integer = 1 To 100
                If File.ReadAllLines(record).Length = 3 Then Exit For
                Threading.Thread.Sleep(50)
            Next
        End Using

        Dim requests As String() = File.ReadAllLines(record)
        ' The requests are sorted first because the three script processes may append their lines
        ' in any order.
        Assert.Equal({"OLLE.htm", "OLLE.htm#download", "OLLE.htm#options"}, requests.OrderBy(Function(r) r))
        For Each request As String In requests
            Dim parts As String() = request.Split("#"c)
            Dim page As String = File.ReadAllText(Path.Combine(here, parts(0)))
            ' A requested part is found when the page holds an anchor with that name. A request
            ' without "#" only needs the page to exist, since ReadAllText throws on a missing
            ' file.
            If parts.Length = 2 Then Assert.Contains("name=""" & parts(1) & """", page)
        Next
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        File.Delete(record)
        File.Delete(viewer)
    End Sub
End Class
