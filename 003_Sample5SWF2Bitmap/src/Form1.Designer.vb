Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FlashPlayerControl1 As FlashPlayerControlLibrary.FlashPlayerControl
    Friend WithEvents PlaySWFFromFileButton As System.Windows.Forms.Button
    Friend WithEvents MoreAboutComponentButton As System.Windows.Forms.Button
    Friend WithEvents OrderButton As System.Windows.Forms.Button
    Friend WithEvents OpenSWFFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFrameButton As System.Windows.Forms.Button
    Friend WithEvents SaveBMPFileDialog As System.Windows.Forms.SaveFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FlashPlayerControl1 = New FlashPlayerControlLibrary.FlashPlayerControl
        Me.PlaySWFFromFileButton = New System.Windows.Forms.Button
        Me.MoreAboutComponentButton = New System.Windows.Forms.Button
        Me.OrderButton = New System.Windows.Forms.Button
        Me.OpenSWFFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFrameButton = New System.Windows.Forms.Button
        Me.SaveBMPFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'FlashPlayerControl1
        '
        Me.FlashPlayerControl1.FlashProperty_AlignMode = FlashPlayerControlLibrary.FlashPlayerControl.axFlashAlignMode.axAlignModeC
        Me.FlashPlayerControl1.FlashProperty_AllowScriptAccess = "always"
        Me.FlashPlayerControl1.FlashProperty_BackgroundColor = -1
        Me.FlashPlayerControl1.FlashProperty_Base = ""
        Me.FlashPlayerControl1.FlashProperty_BGColor = ""
        Me.FlashPlayerControl1.FlashProperty_DeviceFont = 0
        Me.FlashPlayerControl1.FlashProperty_EmbedMovie = 0
        Me.FlashPlayerControl1.FlashProperty_FlashVars = ""
        Me.FlashPlayerControl1.FlashProperty_FrameNum = -1
        Me.FlashPlayerControl1.FlashProperty_Loop = -1
        Me.FlashPlayerControl1.FlashProperty_Menu = -1
        Me.FlashPlayerControl1.FlashProperty_Movie = ""
        Me.FlashPlayerControl1.FlashProperty_MovieData = ""
        Me.FlashPlayerControl1.FlashProperty_Playing = -1
        Me.FlashPlayerControl1.FlashProperty_Quality = FlashPlayerControlLibrary.FlashPlayerControl.axFlashQuality.axQualityHigh
        Me.FlashPlayerControl1.FlashProperty_Quality2 = "High"
        Me.FlashPlayerControl1.FlashProperty_SAlign = ""
        Me.FlashPlayerControl1.FlashProperty_Scale = "ShowAll"
        Me.FlashPlayerControl1.FlashProperty_ScaleMode = FlashPlayerControlLibrary.FlashPlayerControl.axFlashScaleMode.axScaleModeShowAll
        Me.FlashPlayerControl1.FlashProperty_Stacking = ""
        Me.FlashPlayerControl1.FlashProperty_SWRemote = ""
        Me.FlashPlayerControl1.FlashProperty_WMode = "Window"
        Me.FlashPlayerControl1.Location = New System.Drawing.Point(8, 8)
        Me.FlashPlayerControl1.Name = "FlashPlayerControl1"
        Me.FlashPlayerControl1.Size = New System.Drawing.Size(616, 360)
        Me.FlashPlayerControl1.StandardMenu = False
        Me.FlashPlayerControl1.TabIndex = 0
        Me.FlashPlayerControl1.Text = "FlashPlayerControl1"
        '
        'PlaySWFFromFileButton
        '
        Me.PlaySWFFromFileButton.Location = New System.Drawing.Point(8, 376)
        Me.PlaySWFFromFileButton.Name = "PlaySWFFromFileButton"
        Me.PlaySWFFromFileButton.Size = New System.Drawing.Size(128, 24)
        Me.PlaySWFFromFileButton.TabIndex = 3
        Me.PlaySWFFromFileButton.Text = "Play SWF from file..."
        '
        'MoreAboutComponentButton
        '
        Me.MoreAboutComponentButton.Location = New System.Drawing.Point(272, 408)
        Me.MoreAboutComponentButton.Name = "MoreAboutComponentButton"
        Me.MoreAboutComponentButton.Size = New System.Drawing.Size(176, 24)
        Me.MoreAboutComponentButton.TabIndex = 3
        Me.MoreAboutComponentButton.Text = "More about FlashPlayerControl"
        '
        'OrderButton
        '
        Me.OrderButton.Location = New System.Drawing.Point(456, 408)
        Me.OrderButton.Name = "OrderButton"
        Me.OrderButton.Size = New System.Drawing.Size(168, 24)
        Me.OrderButton.TabIndex = 3
        Me.OrderButton.Text = "Order FlashPlayerControl"
        '
        'OpenSWFFileDialog
        '
        Me.OpenSWFFileDialog.Filter = "Flash Movies (*.swf)|*.swf|All Files (*.*)|*.*"
        '
        'SaveFrameButton
        '
        Me.SaveFrameButton.Location = New System.Drawing.Point(144, 376)
        Me.SaveFrameButton.Name = "SaveFrameButton"
        Me.SaveFrameButton.Size = New System.Drawing.Size(184, 24)
        Me.SaveFrameButton.TabIndex = 3
        Me.SaveFrameButton.Text = "Save frame as bitmap..."
        '
        'SaveBMPFileDialog
        '
        Me.SaveBMPFileDialog.Filter = "Bitmap Files (*.bmp)|*.bmp|All Files (*.*)|*.*"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.PlaySWFFromFileButton)
        Me.Controls.Add(Me.FlashPlayerControl1)
        Me.Controls.Add(Me.MoreAboutComponentButton)
        Me.Controls.Add(Me.OrderButton)
        Me.Controls.Add(Me.SaveFrameButton)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Sample 5 - Saving Frame As Bitmap"
        Me.ResumeLayout(False)

    End Sub

End Class
