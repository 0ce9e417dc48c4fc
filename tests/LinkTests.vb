Imports System.IO

''' <summary>"More about" and "Order" reach the desktop's default handler, xdg-open, through the shell.</summary>
Public Class LinkTests

    <Theory>
    <InlineData(GetType(Sample6_ExternalResourcesEmbedding.Form1), "MoreAboutComponentButton", "OrderButton")>
    <InlineData(GetType(Sample2_SWF_FLV_Embedding.MainForm), "ButtonAbout", "ButtonOrder")>
    <InlineData(GetType(Sample5_SWF2Bitmap.Form1), "MoreAboutComponentButton", "OrderButton")>
    <InlineData(GetType(Sample4_Translucency.MyTranslucencyForm), "More about", "Order")>
    <InlineData(GetType(Sample2_SWF_Embedding.Form1), "MoreAboutComponentButton", "OrderButton")>
    <InlineData(GetType(Sample1_SWF_And_FLV_Player.MainForm), "ButtonAbout", "ButtonOrder")>
    <InlineData(GetType(Sample1_SWF_Player.Form1), "MoreAboutComponentButton", "OrderButton")>
    Sub MoreAboutAndOrderOpenTheProgramsPages(formType As Type, aboutName As String, orderName As String)
        ' 001 and 005 ask for the external image at start.
        Using dialogAnswer = AnswerFileDialog(Nothing), form As Form = Activator.CreateInstance(formType)
            form.Show()
            Pump()
            Dim about = Opened(Sub() Click(form, aboutName)), order = Opened(Sub() Click(form, orderName))
            Assert.Matches("^http://www\.[a-z-]+\.[a-z]+/dotnet/$", about)
            Assert.Equal(about & "order.html", order)
        End Using
    End Sub

    ''' <summary>Clicks the button of that name, or else the menu item whose text starts so (004).</summary>
    Private Shared Sub Click(form As Form, name As String)
        If form.Controls.ContainsKey(name) Then
            CType(form.Controls(name), Button).PerformClick()
        Else
            form.ContextMenu.MenuItems.Cast(Of MenuItem)().Single(Function(item) item.Text.StartsWith(name)).PerformClick()
        End If
    End Sub

    ''' <summary>The URL that click hands to a stand-in xdg-open, put first on PATH.</summary>
    Private Shared Function Opened(click As Action) As String
        Dim xdgOpen = Path.Combine(NewFolder(), "xdg-open"), url = xdgOpen & ".url"
        File.WriteAllText(xdgOpen, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & url & ".new' && mv '" & url & ".new' '" & url & "'" & vbLf)
        Process.Start("chmod", "+x " & xdgOpen).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(xdgOpen) & ":" & Environment.GetEnvironmentVariable("PATH"))
        click()
        For i = 1 To 100
            If File.Exists(url) Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return File.ReadAllText(url).TrimEnd()
    End Function

End Class
