Imports System.IO

''' <summary>The jobs of the movies that load images and video.</summary>
Public Class ResourceTests

    ''' <summary>The colours of embedded_image1.jpg ... embedded_image5.jpg, each 40 pixels wide.</summary>
    Private Shared ReadOnly ImageColours As Color() = {Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Magenta}

    <Theory>
    <InlineData(GetType(Sample6_ExternalResourcesEmbedding.Form1))>
    <InlineData(GetType(Sample2_SWF_Embedding.Form1))>
    Sub StartServesTheEmbeddedImagesAndCancelLeavesTheExternalOneUnserved(formType As Type)
        ' The answer is set up before the form is built, because the form asks for the external
        ' image while it starts; Nothing cancels that request.
        AnswerFileDialog(Nothing)
        Using form As Form = Activator.CreateInstance(formType)
            form.Show()
            Pump()
            Using frame = Player(form).FrameBitmap
                ' The five embedded images lie side by side along the top, each 40 pixels wide, so
                ' x = 20 + 40 * i hits the middle of each one: 20, 60, 100, 140 and 180, all at y
                ' = 20.
                For i = 0 To 4
                    AssertNear(ImageColours(i), frame.GetPixel(20 + 40 * i, 20))
                Next
                ' At x = 220, past the fifth image, which ends at 200, nothing is served after the
                ' cancel, so the pixel must match the background.
                Assert.Equal(Background(form), frame.GetPixel(220, 20).ToArgb())
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(Sample6_ExternalResourcesEmbedding.Form1))>
    <InlineData(GetType(Sample2_SWF_Embedding.Form1))>
    Sub TheJpegPickedForTheExternalImageIsShown(formType As Type)
        ' A 60 by 60 flat cyan JPEG is written to a fresh folder, to be picked as the external
        ' image.
        Dim jpeg = Path.Combine(NewFolder(), "picked.jpg")
        Using picture As New Bitmap(60, 60), graphics = Drawing.Graphics.FromImage(picture)
            graphics.Clear(Color.Cyan)
            picture.Save(jpeg, Imaging.ImageFormat.Jpeg)
        End Using
        AnswerFileDialog(jpeg)
        Using form As Form = Activator.CreateInstance(formType)
            form.Show()
            Pump()
            Using frame = Player(form).FrameBitmap
                ' (230, 50) lies to the right of the embedded row, where the picked image must
                ' show.
                AssertNear(Color.Cyan, frame.GetPixel(230, 50))
            End Using
        End Using
    End Sub

    <Fact>
    Sub PlayEmbeddedFlvServesTheVideoAndPlayEmbeddedSwfPlaysTheMovieAgain()
        Using form As New Sample2_SWF_FLV_Embedding.MainForm()
            form.Show()
            Pump()
            form.ButtonPlayFLV.PerformClick()
            Pump()
            ' The embedded FLV is 13 bytes, and the frame prints its URL with that count as its
            ' single line.
            AssertFrameShowsLine(form, "http://FLV/FlashVideo.flv: 13 bytes")

            form.ButtonPlaySWF.PerformClick()
            Pump()
            ' ButtonPlaySWF must reload movie.swf, which brings its background back.
            Assert.Equal(MovieColour, Background(form))
        End Using
    End Sub

    <Fact>
    Sub PlayFlvFromFileServesThePickedFile()
        ' New Byte(99) makes 100 zero bytes, the count the frame must report once this file is
        ' served.
        Dim video = NewFile("video.flv", New Byte(99) {})
        Using form As New Sample1_SWF_And_FLV_Player.MainForm()
            form.Show()
            Pump()
            AnswerFileDialog(Nothing)
            form.ButtonPlayFLV.PerformClick()
            Pump()
            Assert.Equal(MovieColour, Background(form))

            ' Before an FLV is picked, the FLV player played from file asks for the video in vain.
            Dim flvPlayer As New MemoryStream()
            ' The FLV player movie is copied out of the program's own resources into a file, so it
            ' can be picked through the Play SWF dialog.
            form.GetType().Assembly.GetManifestResourceStream("Sample1_SWF_And_FLV_Player.flvplayer.swf").CopyTo(flvPlayer)
            AnswerFileDialog(NewFile("flvplayer.swf", flvPlayer.ToArray()))
            form.ButtonPlaySWF.PerformClick()
            Pump()
            ' An empty line means the player printed nothing, since no video has been served yet.
            AssertFrameShowsLine(form, "")

            AnswerFileDialog(video)
            form.ButtonPlayFLV.PerformClick()
            Pump()
            AssertFrameShowsLine(form, "http://FLV/FlashVideo.flv: 100 bytes")
        End Using
    End Sub

    ''' <summary>JPEG shifts a flat colour a little.</summary>
    Private Shared Sub AssertNear(expected As Color, actual As Color)
        ' CInt widens the bytes so a difference can go below zero. The summed channel differences
        ' must stay under 30: expected Lime (0, 255, 0) against a found (8, 246, 5) gives 8 + 9 +
        ' 5 = 22, which passes.
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) + Math.Abs(CInt(expected.G) - actual.G) + Math.Abs(CInt(expected.B) - actual.B) < 30,
                    $"expected about {expected}, found {actual}")
    End Sub

End Class
