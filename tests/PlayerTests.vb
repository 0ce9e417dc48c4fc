Imports System.IO
Imports FlashPlayerControlLibrary

''' <summary>The jobs of the programs that play movie.swf at start.</summary>
Public Class PlayerTests

    ''' <summary>
    ''' Each form plays movie.swf at start, so after Pump has let it load and paint, the frame's
    ''' bottom right pixel, which Background reads, must be that movie's background colour.
    ''' </summary>
    <Theory>
    <InlineData(GetType(Sample2_SWF_FLV_Embedding.MainForm))>
    <InlineData(GetType(Sample5_SWF2Bitmap.Form1))>
    <InlineData(GetType(Sample1_SWF_And_FLV_Player.MainForm))>
    <InlineData(GetType(Sample1_SWF_Player.Form1))>
    Sub StartPlaysTheEmbeddedMovie(formType As Type)
        Using form As Form = Activator.CreateInstance(formType)
            form.Show()
            Pump()
            Assert.Equal(MovieColour, Background(form))
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(Sample2_SWF_FLV_Embedding.MainForm), "CheckBoxEnableStandardContextMenu", "CheckBoxEnableSounds")>
    <InlineData(GetType(Sample1_SWF_And_FLV_Player.MainForm), "CheckBoxEnableStandardContextMenu", "CheckBoxEnableSounds")>
    <InlineData(GetType(Sample1_SWF_Player.Form1), "StandardMenuCheckBox", "SoundsCheckBox")>
    Sub CheckBoxesShowAndSetTheMenuAndTheSound(formType As Type, menuBoxName As String, soundBoxName As String)
        ' A new form starts with the standard context menu off and sound on, and the two boxes
        ' must already show that before the test changes them.
        Using form As Form = Activator.CreateInstance(formType)
            form.Show()
            Pump()
            Dim menuBox As CheckBox = form.Controls(menuBoxName), soundBox As CheckBox = form.Controls(soundBoxName)
            Assert.False(menuBox.Checked)
            Assert.True(soundBox.Checked)

            ' No Pump follows these changes, so the form must pass each CheckedChanged on to the
            ' player before the setter returns.
            menuBox.Checked = True
            soundBox.Checked = False
            Assert.True(Player(form).StandardMenu)
            ' Sound is read from the FlashPlayerControl type, not from this form's player, so the
            ' sound box drives one switch shared by the whole process.
            Assert.False(FlashPlayerControl.GetAudioEnabled())

            menuBox.Checked = False
            soundBox.Checked = True
            Assert.False(Player(form).StandardMenu)
            Assert.True(FlashPlayerControl.GetAudioEnabled())
        End Using
    End Sub

    <Theory>
    <InlineData(GetType(Sample5_SWF2Bitmap.Form1), "PlaySWFFromFileButton")>
    <InlineData(GetType(Sample1_SWF_And_FLV_Player.MainForm), "ButtonPlaySWF")>
    <InlineData(GetType(Sample1_SWF_Player.Form1), "PlaySWFFromFileButton")>
    Sub PlaySwfFromFilePlaysThePickedFile(formType As Type, buttonName As String)
        ' The second file has a .swf name but holds plain text, so loading it must fail and leave
        ' a white frame.
        Dim movie = NewFile("picked.swf", Swf(Color.Orange))
        Dim notAMovie = NewFile("notes.swf", Text.Encoding.ASCII.GetBytes("not a movie"))
        Using form As Form = Activator.CreateInstance(formType)
            form.Show()
            Pump()
            Dim button As Button = form.Controls(buttonName)

            ' Cancelling the dialog must leave the start movie playing.
            AnswerFileDialog(Nothing)
            button.PerformClick()
            Pump()
            Assert.Equal(MovieColour, Background(form))

            ' Swf(Color.Orange) builds a movie with an orange background, so the corner pixel
            ' shows which movie is now playing.
            AnswerFileDialog(movie)
            button.PerformClick()
            Pump()
            Assert.Equal(Color.Orange.ToArgb(), Background(form))

            AnswerFileDialog(notAMovie)
            button.PerformClick()
            Pump()
            Assert.Equal(Color.White.ToArgb(), Background(form))
        End Using
    End Sub

    <Fact>
    Sub SaveFrameWritesTheFrameToTheFileNamed()
        ' A fresh, empty folder lets the cancel case be checked by the folder staying empty.
        Dim folder = NewFolder()
        Dim saved = Path.Combine(folder, "frame.bmp"), size As Size
        Using form As New Sample5_SWF2Bitmap.Form1()
            form.Show()
            Pump()
            ' The control's size is taken while the form is open, because the saved bitmap must
            ' match it.
            size = form.FlashPlayerControl1.Size

            AnswerFileDialog(Nothing)
            form.SaveFrameButton.PerformClick()
            Assert.Empty(Directory.GetFiles(folder))

            AnswerFileDialog(saved)
            ' No Pump follows, so the click must write the file before it returns; the file is
            ' opened only after the form is disposed.
            form.SaveFrameButton.PerformClick()
        End Using
        Using frame As New Bitmap(saved)
            Assert.Equal(Imaging.ImageFormat.Bmp, frame.RawFormat)
            Assert.Equal(size, frame.Size)
            ' The pixel at (300, 200) must show the movie's background, so the saved image is the
            ' rendered frame and not a blank bitmap.
            Assert.Equal(MovieColour, frame.GetPixel(300, 200).ToArgb())
        End Using
    End Sub

End Class
