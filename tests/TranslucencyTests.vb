Imports Sample4_Translucency

''' <summary>The jobs of the translucent window, started through main as the program starts.</summary>
Public Class TranslucencyTests

    <Fact>
    Sub StartShowsTheMovieCentredAndTheMenuMinimizesAndCloses()
        ' These locals are filled inside the callback while main's message loop runs, and they are
        ' checked only after main returns.
        Dim form As MyTranslucencyForm = Nothing, bounds As Rectangle, frame As Bitmap = Nothing, windowState As String = Nothing
        RunMain(
            Sub(window)
                form = window
                ' Position, size and picture are captured before the menu items minimize and close
                ' the window.
                bounds = New Rectangle(form.PointToScreen(Point.Empty), form.Size)
                frame = New Bitmap(form.Width, form.Height)
                form.DrawToBitmap(frame, New Rectangle(Point.Empty, form.Size))
                ' Item 0 minimizes the window; Pump gives the window manager time to act before
                ' WM_STATE is read.
                form.ContextMenu.MenuItems(0).PerformClick()
                Pump()
                windowState = XProperty(form, "WM_STATE")
                ' Item 1 closes the window, which must end main's loop so that RunMain returns to
                ' the asserts.
                form.ContextMenu.MenuItems(1).PerformClick()
            End Sub)

        Dim area = Screen.PrimaryScreen.WorkingArea
        ' The window must be 400 by 400 and centred in the working area: an area of (0, 0, 1920,
        ' 1040) gives X = 960 - 200 = 760 and Y = 520 - 200 = 320.
        Assert.Equal(New Rectangle(area.X + area.Width \ 2 - 200, area.Y + area.Height \ 2 - 200, 400, 400), bounds)
        Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
        ' (200, 200) is the centre of the 400 by 400 window.
        Assert.Equal(MovieColour, frame.GetPixel(200, 200).ToArgb())
        Assert.Contains("window state: Iconic", windowState)
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Sub LeftDragAnywhereMovesTheWindow()
        Dim before, after As Point
        RunMain(
            Sub(form)
                Pump()
                before = form.PointToScreen(Point.Empty)
                ' Button 1 is pressed 100 pixels inside the window, dragged 50 right and 30 down,
                ' then released, so the window must move by (50, 30).
                For Each arguments In {$"mousemove {before.X + 100} {before.Y + 100} mousedown 1",
                                     $"mousemove {before.X + 150} {before.Y + 130}", "mouseup 1"}
                    Process.Start("xdotool", arguments).WaitForExit()
                    Pump()
                Next
                after = form.PointToScreen(Point.Empty)
                form.Close()
            End Sub)

        Assert.Equal(before + New Size(50, 30), after)
    End Sub

    ''' <summary>Starts the program through main, and uses its window once it shows.</summary>
    Private Sub RunMain(use As Action(Of MyTranslucencyForm))
        ' The Tick runs on the UI thread once main's loop is going; the 300 ms delay lets the
        ' window show first.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                ' The timer is disposed before use, so later ticks cannot call use a second time.
                timer.Dispose()
                use(Application.OpenForms.OfType(Of MyTranslucencyForm)().Single())
            End Sub
        timer.Start()
        MainModule.main()
    End Sub

    ''' <summary>What the window manager says of the window, as xprop prints it.</summary>
    Private Function XProperty(form As Form, name As String) As String
        ' xprop finds the window by its title, and the quotes keep a title with spaces as one
        ' argument.
        Dim xprop = Process.Start(New ProcessStartInfo("xprop", "-name """ & form.Text & """ " & name) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Return xprop.StandardOutput.ReadToEnd()
    End Function

End Class
