Imports System.IO
Imports FlashPlayerControlLibrary

''' <summary>
''' What the tests do as a user would: let the window run, answer its file dialogs, look at the frame.
''' </summary>
Module Ui

    ''' <summary>The background colour of movie.swf, the movie each program plays at start.</summary>
    Public ReadOnly MovieColour As Integer = Color.FromArgb(51, 102, 153).ToArgb()

    ''' <summary>Runs the message loop a while, so the player makes its requests and paints.</summary>
    Sub Pump()
        For i = 1 To 30
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    Function Player(form As Form) As FlashPlayerControl
        Return form.Controls("FlashPlayerControl1")
    End Function

    ''' <summary>The colour of the frame's bottom right corner, where nothing served is drawn.</summary>
    Function Background(form As Form) As Integer
        Using frame = Player(form).FrameBitmap
            Return frame.GetPixel(frame.Width - 1, frame.Height - 1).ToArgb()
        End Using
    End Function

    ''' <summary>Asserts that the frame shows just one text line, at its top, on the background.</summary>
    Sub AssertFrameShowsLine(form As Form, line As String)
        Dim background = Color.FromArgb(Ui.Background(form))
        Using expected As New Bitmap(Player(form).Width, Player(form).Height), graphics = Drawing.Graphics.FromImage(expected),
              frame = Player(form).FrameBitmap
            graphics.Clear(background)
            graphics.DrawString(line, Player(form).Font, Brushes.Black, 0, 0)
            Assert.Equal(Png(expected), Png(frame))
        End Using
    End Sub

    Private Function Png(image As Bitmap) As Byte()
        Using stream As New MemoryStream()
            image.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Answers the next file dialog: types fileName and clicks its accept button, or clicks Cancel
    ''' where fileName is Nothing. Disposing the timer stops it waiting.
    ''' </summary>
    Function AnswerFileDialog(fileName As String) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "DialogForm").ToArray()
                    timer.Dispose()
                    If fileName Is Nothing Then
                        CType(dialog.CancelButton, Button).PerformClick()
                    Else
                        dialog.ActiveControl.Text = fileName
                        CType(dialog.AcceptButton, Button).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    Function NewFile(name As String, bytes As Byte()) As String
        Dim file = Path.Combine(NewFolder(), name)
        IO.File.WriteAllBytes(file, bytes)
        Return file
    End Function

    ''' <summary>A one-frame SWF whose background is the given colour.</summary>
    Function Swf(colour As Color) As Byte()
        Return New Byte() {&H46, &H57, &H53, 8, 30, 0, 0, 0, &H78, 0, 6, 4, 0, 0, &HE, &H10, 0, 0, &HC, 1, 0, &H43, 2,
                           colour.R, colour.G, colour.B, &H40, 0, 0, 0}
    End Function

End Module
