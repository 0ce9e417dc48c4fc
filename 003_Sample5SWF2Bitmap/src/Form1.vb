''' <summary>
''' Plays an SWF movie embedded in the assembly as soon as the form loads, lets the user open
''' another SWF file, and saves the frame the player control shows as a BMP file. The Load handler
''' points both file dialogs at the executable's folder before any button is used. Two buttons open
''' fixed web pages through the shell. The save handler reads the frame before it shows the save
''' dialog.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' With Nothing as the operation, the shell uses the default verb for the target, so a web
    ''' address opens in the default browser.
    ''' </summary>
    Private Declare Function ShellExecuteA Lib "shell32.dll" (ByVal hwnd As Int32, <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Int32) As Int32
    ''' <summary>
    ''' Value 5 asks the shell to show the launched window at its current size and position.
    ''' </summary>
    Private Const SW_SHOW As Int32 = 5

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '- Initialize dialogs' directories.
        OpenSWFFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
        SaveBMPFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)

        '- Play movie from stream.
        FlashPlayerControl1.PutMovieFromStream(Me.GetType.Assembly.GetManifestResourceStream("Sample5_SWF2Bitmap.movie.swf"))
        FlashPlayerControl1.FlashMethod_Play()
    End Sub

    Private Sub PlaySWFFromFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySWFFromFileButton.Click
        '- Show OpenFileDialog.
        If OpenSWFFileDialog.ShowDialog = DialogResult.OK Then
            '- Load selected movie.
            FlashPlayerControl1.FlashProperty_Movie = OpenSWFFileDialog.FileName
        End If
    End Sub

    Private Sub MoreAboutComponentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreAboutComponentButton.Click
        '- Launch browser inside window.
        Call ShellExecuteA(0, Nothing, "http://www.flashplayercontrol.com/dotnet/", Nothing, Nothing, SW_SHOW)
    End Sub

    Private Sub OrderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderButton.Click
        '- Launch browser inside window.
        Call ShellExecuteA(0, Nothing, "http://www.flashplayercontrol.com/dotnet/order.html", Nothing, Nothing, SW_SHOW)
    End Sub

    Private Sub SaveFrameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFrameButton.Click
        '- Get Bitmap object with currently displayed Flash movie frame.
        Dim frameBitmap As Bitmap = FlashPlayerControl1.FrameBitmap

        '- Show SaveFileDialog.
        If SaveBMPFileDialog.ShowDialog = DialogResult.OK Then
            '- Save bitmap as a bmp file.
            frameBitmap.Save(SaveBMPFileDialog.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
        End If
    End Sub
End Class
