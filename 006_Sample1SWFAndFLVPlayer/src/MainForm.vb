' Hosts a Flash player control that plays an embedded SWF on load, a SWF file the user picks, or
' an FLV file the user picks through an embedded player movie. The FLV button stores the chosen
' path in a field and then loads the player movie. When that movie asks for its fixed video
' address, the external resource handler returns the stored file as a stream. The checkboxes
' mirror and toggle the control's context menu and the global audio setting.
Imports System.IO

Partial Public Class MainForm
	Private Declare Function ShellExecuteA Lib "shell32.dll" (ByVal hwnd As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	Const SW_SHOW As Integer = 5
	''' <summary>
	''' Only the FLV button sets this. Until then it is empty, so the resource handler declines
	''' every request.
	''' </summary>
	Dim strFLVPath As String

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		OpenFileDialogSWF.InitialDirectory = Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
		' Seeding the checkboxes from the control keeps them in sync. If a value changes here,
		' CheckedChanged writes the same value back.
		CheckBoxEnableStandardContextMenu.Checked = (FlashPlayerControl1.StandardMenu())
		CheckBoxEnableSounds.Checked = (FlashPlayerControlLibrary.FlashPlayerControl.GetAudioEnabled())
		' GetManifestResourceStream looks up the resource by its namespace-qualified manifest
		' name.
		FlashPlayerControl1.PutMovieFromStream(Me.GetType.Assembly.GetManifestResourceStream( _
			"Sample1_SWF_And_FLV_Player.movie.swf"))
		FlashPlayerControl1.FlashMethod_Play()
	End Sub

	Private Sub ButtonPlaySWF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPlaySWF.Click
		If (OpenFileDialogSWF.ShowDialog() = Windows.Forms.DialogResult.OK) Then
			FlashPlayerControl1.FlashProperty_Movie = OpenFileDialogSWF.FileName()
		End If
	End Sub

	Private Sub ButtonPlayFLV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPlayFLV.Click
		If (OpenFileDialogFLV.ShowDialog() = Windows.Forms.DialogResult.OK) Then
			' The path must be stored before the player movie plays, because the movie requests
			' its video then and the handler reads this field.
			strFLVPath = OpenFileDialogFLV.FileName()
			FlashPlayerControl1.PutMovieFromStream(Me.GetType.Assembly.GetManifestResourceStream( _
				"Sample1_SWF_And_FLV_Player.flvplayer.swf"))
			FlashPlayerControl1.FlashMethod_Play()
		End If
	End Sub

	Private Sub CheckBoxEnableStandardContextMenu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxEnableStandardContextMenu.CheckedChanged
		FlashPlayerControl1.StandardMenu = (CheckBoxEnableStandardContextMenu.Checked)
	End Sub

	Private Sub CheckBoxEnableSounds_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxEnableSounds.CheckedChanged
		FlashPlayerControlLibrary.FlashPlayerControl.SetAudioEnabled(CheckBoxEnableSounds.Checked)
	End Sub

	Private Function FlashPlayerControl1_GlobalLoadExternalResource(ByVal strPath As String) As Stream Handles FlashPlayerControl1.GlobalLoadExternalResource
		' Only the player movie's fixed video address is redirected to the chosen file; any other
		' request gets Nothing.
		If (strPath = "http://FLV/FlashVideo.flv") AndAlso strFLVPath <> "" Then
			Return File.OpenRead(strFLVPath)
		End If
		Return Nothing
	End Function

	Private Sub ButtonAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAbout.Click
		' With a null operation, ShellExecute opens the address with its default handler.
		ShellExecuteA(0, Nothing, "http://www.vendor.example/dotnet/", Nothing, Nothing, MainForm.SW_SHOW)
	End Sub

	Private Sub ButtonOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOrder.Click
		ShellExecuteA(0, Nothing, "http://www.vendor.example/dotnet/order.html", Nothing, Nothing, MainForm.SW_SHOW)
	End Sub
End Class
