' Plays SWF movies in a player control on a form. On load it points the file dialog at the
' executable's folder, copies the control's menu setting and the class-wide audio setting into two
' checkboxes, then streams an embedded movie into the control and starts it. The checkbox handlers
' write changes back to the same settings, and a button swaps in a user-chosen file.
Imports System.IO

Public Class Form1

#Region " Declares "
    ''' <summary>
    ''' ANSI shell call used to open a link in the default browser; Nothing as the operation makes
    ''' the shell use its default verb.
    ''' </summary>
    Private Declare Function ShellExecuteA Lib "shell32.dll" (ByVal hwnd As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, _
                                <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, _
                                <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Const SW_SHOW = 5
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Form Load "
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        OpenSWFFileDialog.InitialDirectory = Path.GetDirectoryName(Application.ExecutablePath)

        StandardMenuCheckBox.Checked = FlashPlayerControl1.StandardMenu
        ' Setting Checked here fires SoundsCheckBox_CheckedChanged only if the value changes, and
        ' that handler writes the same state back.
        SoundsCheckBox.Checked = FlashPlayerControlLibrary.FlashPlayerControl.GetAudioEnabled()

        'play movie from embedded resource
        FlashPlayerControl1.PutMovieFromStream(Me.GetType.Assembly.GetManifestResourceStream("Sample1_SWF_Player.movie.swf"))
        FlashPlayerControl1.FlashMethod_Play()

    End Sub
#End Region

#Region " Load SWF from file "
    Private Sub PlaySWFFromFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySWFFromFileButton.Click
        ' A cancelled dialog leaves the current movie playing.
        If (OpenSWFFileDialog.ShowDialog() = DialogResult.OK) Then
            ' Note: In difference to shockwaveflash control you can open SWF file with help
            '       of the Movie property as bellow. With Loadmovie() method it is not possible to be load SWF from file.
            FlashPlayerControl1.FlashProperty_Movie = OpenSWFFileDialog.FileName
        End If
    End Sub
#End Region

#Region " Turn on/off standard flash menu  "
    Private Sub StandardMenuCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardMenuCheckBox.CheckedChanged
        FlashPlayerControl1.StandardMenu = StandardMenuCheckBox.Checked
    End Sub
#End Region

#Region " Turn on/off sounds "
    Private Sub SoundsCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundsCheckBox.CheckedChanged
        ' Audio is set through a shared method, so it applies to the whole class rather than one
        ' control.
        FlashPlayerControlLibrary.FlashPlayerControl.SetAudioEnabled(SoundsCheckBox.Checked)
    End Sub
#End Region

#Region " More about FlashPlayerControl page in your default browser "
    Private Sub MoreAboutComponentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreAboutComponentButton.Click
        ' The call's return value is ignored, so a failed launch shows nothing to the user.
        ShellExecuteA(Nothing, Nothing, "http://www.flashplayercontrol.com/dotnet/", Nothing, Nothing, SW_SHOW)
    End Sub
#End Region

#Region " Order FlashPlayerControl page in your default browser "
    Private Sub OrderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderButton.Click
        ShellExecuteA(Nothing, Nothing, "http://www.flashplayercontrol.com/dotnet/order.html", Nothing, Nothing, SW_SHOW)
    End Sub
#End Region

End Class
