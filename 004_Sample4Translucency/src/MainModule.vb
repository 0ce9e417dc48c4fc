Imports FlashPlayerControlLibrary
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Reflection

Module MainModule

       ''' <summary>
       ''' Main function
       ''' </summary>
       <STAThread()> Public Sub main()

           If FlashPlayerForm.IsTransparentModeAvailable() Then

               ' Create a new window
               Dim MyForm As New MyTranslucencyForm

               ' Load and play the movie
               ' The resource name is the root namespace plus the file name. Renaming either
               ' makes GetManifestResourceStream return Nothing.
               MyForm.PutMovieFromStream(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Sample4_Translucency.movie.swf"))

               ' Size and position the window
               MyForm.Width = 400
               MyForm.Height = 400
               ' "/" yields a Double that is rounded on assignment. On a 1920-pixel-wide work
               ' area whose left edge is at 0, Left = 0 + 1920 / 2 - 400 / 2 = 760.
               MyForm.Left = Screen.PrimaryScreen.WorkingArea.Left + Screen.PrimaryScreen.WorkingArea.Width / 2 - MyForm.Width / 2
               MyForm.Top = Screen.PrimaryScreen.WorkingArea.Top + Screen.PrimaryScreen.WorkingArea.Height / 2 - MyForm.Height / 2

               ' Start the movie
               MyForm.FlashMethod_Play()

               ' Show the window and run the application
               MyForm.ShowDialog()
           Else
               MessageBox.Show("Transparent mode is not available", Application.ProductName)
           End If

       End Sub

   End Module
