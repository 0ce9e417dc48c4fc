Imports Sample4_Translucency

''' <summary>The jobs of the translucent window, started through main as the program starts.</summary>
Public Class TranslucencyTests

    <Fact>
    Sub StartShowsTheMovieCentredAndTheMenuMinimizesAndCloses()
        Dim form As MyTranslucencyForm = Nothing, bounds As Rectangle, frame As Bitmap = Nothing, windowState As String = Nothing
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                timer.Dispose()
                form = Application.OpenForms.OfType(Of MyTranslucencyForm)().Single()
                bounds = form.Bounds
                frame = New Bitmap(form.Width, form.Height)
                form.DrawToBitmap(frame, New Rectangle(Point.Empty, form.Size))
                form.ContextMenu.MenuItems(0).PerformClick()
                Pump()
                windowState = XProperty(form, "WM_STATE")
                form.ContextMenu.MenuItems(1).PerformClick()
            End Sub
        timer.Start()

        MainModule.main()

        Dim area = Screen.PrimaryScreen.WorkingArea
        Assert.Equal(New Rectangle(area.Width \ 2 - 200, area.Height \ 2 - 200, 400, 400), bounds)
        Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
        Assert.Equal(MovieColour, frame.GetPixel(200, 200).ToArgb())
        Assert.Contains("window state: Iconic", windowState)
        Assert.False(form.Visible)
    End Sub

    ''' <summary>What the window manager says of the window, as xprop prints it.</summary>
    Private Function XProperty(form As Form, name As String) As String
        Dim xprop = Process.Start(New ProcessStartInfo("xprop", "-name """ & form.Text & """ " & name) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Return xprop.StandardOutput.ReadToEnd()
    End Function

End Class
