Imports System.IO

''' <summary>"More about" reaches the desktop's default handler, xdg-open, through the shell.</summary>
Public Class LinkTests

    <Fact>
    Sub MoreAboutOpensTheProgramsPage()
        Dim xdgOpen = Path.Combine(NewFolder(), "xdg-open"), opened = xdgOpen & ".url"
        File.WriteAllText(xdgOpen, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & ".new' && mv '" & opened & ".new' '" & opened & "'" & vbLf)
        Process.Start("chmod", "+x " & xdgOpen).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(xdgOpen) & ":" & Environment.GetEnvironmentVariable("PATH"))

        Using form As New Sample2_SWF_FLV_Embedding.MainForm()
            form.Show()
            Pump()
            form.ButtonAbout.PerformClick()
        End Using

        For i = 1 To 100
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Assert.Equal("http://www.vendor.example/dotnet/" & vbLf, File.ReadAllText(opened))
    End Sub

End Class
