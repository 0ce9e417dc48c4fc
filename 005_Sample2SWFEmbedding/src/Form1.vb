Option Strict On

Imports System.IO

''' <summary>
''' This form plays an embedded movie and answers its relative-path requests for images.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "ShellExecuteLib"
    Const SW_SHOW As Integer = 5
    ''' <summary>
    ''' The A entry point takes ANSI strings. A null operation runs the default verb, which opens a
    ''' URL in the browser.
    ''' </summary>
    Declare Function ShellExecuteA Lib "shell32.dll" (ByVal hwnd As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
#End Region

#Region "Form Load"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initial directory of a open file dialog
        Me.OpenJPEGFileDialog.InitialDirectory = Path.GetDirectoryName(Application.ExecutablePath)

        'Put a movie from the resources
        ' GetManifestResourceStream returns Nothing unless the name matches an embedded resource
        ' exactly. Renaming the file or the root namespace would hand Nothing to the control.
        Me.FlashPlayerControl1.PutMovieFromStream(Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_Embedding.load_images.swf"))
        ' Playback is started only after the movie has been put from the stream.
        Me.FlashPlayerControl1.FlashMethod_Play()
    End Sub
#End Region

#Region "Shell Execute"
    Private Sub MoreAboutComponentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreAboutComponentButton.Click
        ShellExecuteA(0, Nothing, "http://www.componentvendor.example/dotnet/", Nothing, Nothing, SW_SHOW)
    End Sub

    Private Sub OrderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderButton.Click
        'You can order the Flash Player Control .NET component here
        ShellExecuteA(0, Nothing, "http://www.componentvendor.example/dotnet/order.html", Nothing, Nothing, SW_SHOW)
    End Sub
#End Region

    ' OnLoadExternalResource - Called on loading an external resource. Provide a content by returning a Stream object.
    Private Function FlashPlayerControl1_OnLoadExternalResource(ByVal strRelativePath As String) As Stream Handles FlashPlayerControl1.OnLoadExternalResource
        ' We loading the content from resources
        If (strRelativePath = "images/embedded_image1.jpg") Then
            ' Embedded images
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_Embedding.embedded_image1.jpg")
        ElseIf (strRelativePath = "images/embedded_image2.jpg") Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_Embedding.embedded_image2.jpg")
        ElseIf (strRelativePath = "images/embedded_image3.jpg") Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_Embedding.embedded_image3.jpg")
        ElseIf (strRelativePath = "images/embedded_image4.jpg") Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_Embedding.embedded_image4.jpg")
        ElseIf (strRelativePath = "images/embedded_image5.jpg") Then
            Return Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_Embedding.embedded_image5.jpg")
        ElseIf (strRelativePath = "images/external_image.jpg") Then
            ' Allow user to select an external image
            If Me.OpenJPEGFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The filter also offers All Files, so the chosen file need not be a JPEG.
                ' OpenFile opens it read-only.
                Return Me.OpenJPEGFileDialog.OpenFile()
            End If
        End If

        ' Unmatched paths and a cancelled dialog both end here, so the movie gets no content for
        ' them.
        Return Nothing
    End Function
End Class
