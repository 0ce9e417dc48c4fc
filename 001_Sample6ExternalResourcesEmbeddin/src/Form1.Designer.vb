Partial Public Class Form1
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

    Friend WithEvents FlashPlayerControl1 As FlashPlayerControlLibrary.FlashPlayerControl
    Friend WithEvents MoreAboutComponentButton As System.Windows.Forms.Button
    Friend WithEvents OrderButton As System.Windows.Forms.Button
    Friend WithEvents OpenJPEGFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FlashPlayerControl1 = New FlashPlayerControlLibrary.FlashPlayerControl()
        Me.MoreAboutComponentButton = New System.Windows.Forms.Button()
        Me.OrderButton = New System.Windows.Forms.Button()
        Me.OpenJPEGFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.FlashPlayerControl1.Location = New System.Drawing.Point(8, 80)
        Me.FlashPlayerControl1.Name = "FlashPlayerControl1"
        Me.FlashPlayerControl1.Size = New System.Drawing.Size(616, 336)
        Me.FlashPlayerControl1.StandardMenu = False
        Me.FlashPlayerControl1.TabIndex = 0
        Me.FlashPlayerControl1.Text = "FlashPlayerControl1"
        '
        'MoreAboutComponentButton
        '
        Me.MoreAboutComponentButton.Location = New System.Drawing.Point(272, 424)
        Me.MoreAboutComponentButton.Name = "MoreAboutComponentButton"
        Me.MoreAboutComponentButton.Size = New System.Drawing.Size(176, 24)
        Me.MoreAboutComponentButton.TabIndex = 3
        Me.MoreAboutComponentButton.Text = "More about FlashPlayerControl"
        '
        'OrderButton
        '
        Me.OrderButton.Location = New System.Drawing.Point(456, 424)
        Me.OrderButton.Name = "OrderButton"
        Me.OrderButton.Size = New System.Drawing.Size(168, 24)
        Me.OrderButton.TabIndex = 3
        Me.OrderButton.Text = "Order FlashPlayerControl"
        '
        'OpenJPEGFileDialog
        '
        Me.OpenJPEGFileDialog.Filter = "JPEG Files (*.jpg, *.jpeg)|*.jpg;*.jpeg|All Files (*.*)|*.*"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(616, 32)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "The movie loads each image using a relative path. The application provides conten" & _
        "t of the images. All images are loading from TStream (TResourceStream, TFileStre" & _
        "am, ...). Click ""Load external image..."" to load image from external file."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(616, 32)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "The application uses the event OnLoadExternalResource. This event is called when " & _
        "a movie tries to load an external resource (xml, jpeg, mp3, etc.) using a relativ" & _
        "e path. Provide a content by handling the event."
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 462)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FlashPlayerControl1)
        Me.Controls.Add(Me.MoreAboutComponentButton)
        Me.Controls.Add(Me.OrderButton)
        Me.Controls.Add(Me.Label2)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Sample 2 - SWF Embedding"
        Me.ResumeLayout(False)

    End Sub

End Class
