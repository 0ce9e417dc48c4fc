Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Declare Function ShellExecuteA Lib "shell32.dll" _
     (ByVal hwnd As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, _
      <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, _
      <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' Win32 nShowCmd value for showing the window.
    ''' </summary>
    Const SW_SHOW = 5

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The JPEG dialog starts in the folder holding the executable.
        OpenJPEGFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        ' Embedding the movie
        FlashPlayerControl1.PutMovieFromStream(Me.GetType().Assembly.GetManifestResourceStream("Sample6_ExternalResourcesEmbedding.load_images.swf"))

        ' Begin playing the movie
        FlashPlayerControl1.FlashMethod_Play()

    End Sub

    Private Sub MoreAboutComponentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreAboutComponentButton.Click

        ' With no operation given, the default verb runs, so the URL opens in the default browser.
        ' The result code is ignored.
        ShellExecuteA(0, Nothing, "http://www.flashplayercontrol.com/dotnet/", Nothing, Nothing, SW_SHOW)

    End Sub

    Private Sub OrderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderButton.Click

        ShellExecuteA(0, Nothing, "http://www.flashplayercontrol.com/dotnet/order.html", Nothing, Nothing, SW_SHOW)

    End Sub

    ''' <summary>
    ''' Called when the movie requests a file by relative path. The path must match one of these
    ''' strings exactly. Returning Nothing, including when the user cancels the file dialog, leaves
    ''' the request unserved.
    ''' </summary>
    Private Function FlashPlayerControl1_OnLoadExternalResource(ByVal strRelativePath As String) As System.IO.Stream Handles FlashPlayerControl1.OnLoadExternalResource

        ' Check name (with relative path) of the embedded image.

        If strRelativePath = "images/embedded_image1.jpg" Then
            ' Manifest resource names carry the root namespace as a prefix. If an image is renamed
            ' or not embedded, this returns Nothing.
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample6_ExternalResourcesEmbedding.embedded_image1.jpg")

        ElseIf strRelativePath = "images/embedded_image2.jpg" Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample6_ExternalResourcesEmbedding.embedded_image2.jpg")

        ElseIf strRelativePath = "images/embedded_image3.jpg" Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample6_ExternalResourcesEmbedding.embedded_image3.jpg")

        ElseIf strRelativePath = "images/embedded_image4.jpg" Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample6_ExternalResourcesEmbedding.embedded_image4.jpg")

        ElseIf strRelativePath = "images/embedded_image5.jpg" Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample6_ExternalResourcesEmbedding.embedded_image5.jpg")

        ElseIf strRelativePath = "images/external_image.jpg" Then

                ' Show the dialog box that allows a user to select some jpeg file

                If OpenJPEGFileDialog.ShowDialog() = DialogResult.OK Then
                    ' The user selected some file
                    Return OpenJPEGFileDialog.OpenFile()
                End If

        End If

        ' If the function does not know a content, always return null
        Return Nothing

    End Function

End Class
