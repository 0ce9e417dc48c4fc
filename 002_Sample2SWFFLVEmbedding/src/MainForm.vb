Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		InitializeComponent()
	End Sub

	Private Const SW_SHOW As Integer = 5
	Private strFLVPath As String
	Private Declare Function ShellExecuteA Lib "shell32.dll" ( _
		ByVal hwnd As Integer, _
		<MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, _
		<MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, _
		<MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, _
		<MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, _
		ByVal nShowCmd As Integer _
	) As Integer

	''' <summary>
	''' Windows Forms needs a single-threaded apartment for COM-based features such as the clipboard
	''' and drag and drop.
	''' </summary>
	<System.STAThread()> _
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New MainForm())
	End Sub

	'
	' Load SWF
	'
	Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		' Initialize the checkbox to an appropriate value.
		CheckBoxEnableStandardContextMenu.Checked = FlashPlayerControl1.StandardMenu
		' GetAudioEnabled is Shared, so the sound setting applies to every FlashPlayerControl in
		' the process, not just this one. If this assignment changes Checked, CheckedChanged fires
		' and writes the same value back.
		CheckBoxEnableSounds.Checked = FlashPlayerControlLibrary.FlashPlayerControl.GetAudioEnabled()

		' Embed a SWF as a resource into the application assembly and load it.
		FlashPlayerControl1.PutMovieFromStream(Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_FLV_Embedding.movie.swf"))

		' Start playing.
		FlashPlayerControl1.FlashMethod_Play()
	End Sub

	Private Sub ButtonPlaySWF_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlaySWF.Click
		' Embed a SWF as a resource into the application assembly and load it.
		FlashPlayerControl1.PutMovieFromStream(Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_FLV_Embedding.movie.swf"))

		' Start playing.
		FlashPlayerControl1.FlashMethod_Play()
	End Sub

	Private Sub ButtonPlayFLV_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlayFLV.Click
		' Embed a SWF as a resource into the application assembly and load it.
		FlashPlayerControl1.PutMovieFromStream(Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_FLV_Embedding.flvplayer.swf"))

		' Start playing.
		FlashPlayerControl1.FlashMethod_Play()
	End Sub

	Private Sub CheckBoxEnableStandardContextMenu_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxEnableStandardContextMenu.CheckedChanged
		' Load first copies the designer's StandardMenu value (False) into the box, so the box and
		' the control start out in agreement.
		FlashPlayerControl1.StandardMenu = CheckBoxEnableStandardContextMenu.Checked
	End Sub

	Private Sub CheckBoxEnableSounds_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxEnableSounds.CheckedChanged
		' Enable/Disable sound support in the component.
		FlashPlayerControlLibrary.FlashPlayerControl.SetAudioEnabled(CheckBoxEnableSounds.Checked)
	End Sub

	' 
	' Embed an FLV file
	'
	Private Function FlashPlayerControl1_GlobalLoadExternalResource(ByVal strPath As String) As System.IO.Stream Handles FlashPlayerControl1.GlobalLoadExternalResource
		' The embedded SWF is set to request an FLV file from an external server.
		' No need to actually set a path to any server
		' Because we embed SWF in assembly, we can catch the request and return file as stream.
		If strPath = "http://FLV/FlashVideo.flv" Then
			' An embedded FLV is set to return as a resource.
			Return Me.GetType().Assembly.GetManifestResourceStream("Sample2_SWF_FLV_Embedding.flashvideo.flv")

		' All other URL requests are handled in the conventional way
		Else
			' We return nothing from this event and the control will try to open the stream using normal methods
			' This means that the control try to load data from file or in URL context.
			Return Nothing
		End If
	End Function

	Private Sub ButtonAbout_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAbout.Click
		' A Nothing operation runs the default verb, so the URL opens in the default browser. A
		' window handle of 0 means there is no owner window.
		ShellExecuteA(0, Nothing, "http://www.vendor.example/dotnet/", Nothing, Nothing, SW_SHOW)
	End Sub

	Private Sub ButtonOrder_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOrder.Click
		ShellExecuteA(0, Nothing, "http://www.vendor.example/dotnet/order.html", Nothing, Nothing, SW_SHOW)
	End Sub

End Class
