Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

    Friend WithEvents FlashPlayerControl1 As FlashPlayerControlLibrary.FlashPlayerControl
    Friend WithEvents CheckBoxEnableStandardContextMenu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxEnableSounds As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonPlaySWF As System.Windows.Forms.Button
    Friend WithEvents ButtonAbout As System.Windows.Forms.Button
    Friend WithEvents ButtonPlayFLV As System.Windows.Forms.Button
    Friend WithEvents ButtonOrder As System.Windows.Forms.Button

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FlashPlayerControl1 = New FlashPlayerControlLibrary.FlashPlayerControl()
        Me.CheckBoxEnableStandardContextMenu = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableSounds = New System.Windows.Forms.CheckBox()
        Me.ButtonPlaySWF = New System.Windows.Forms.Button()
        Me.ButtonPlayFLV = New System.Windows.Forms.Button()
        Me.ButtonAbout = New System.Windows.Forms.Button()
        Me.ButtonOrder = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FlashPlayerControl1
        '
        Me.FlashPlayerControl1.FlashProperty_AlignMode = FlashPlayerControlLibrary.FlashPlayerControl.axFlashAlignMode.axAlignModeC
        Me.FlashPlayerControl1.FlashProperty_AllowScriptAccess = "always"
        Me.FlashPlayerControl1.FlashProperty_BackgroundColor = -1
        Me.FlashPlayerControl1.FlashProperty_Base = ""
        Me.FlashPlayerControl1.FlashProperty_BGColor = ""
        Me.FlashPlayerControl1.FlashProperty_DeviceFont = CType(0, Short)
        Me.FlashPlayerControl1.FlashProperty_EmbedMovie = CType(0, Short)
        Me.FlashPlayerControl1.FlashProperty_FlashVars = ""
        Me.FlashPlayerControl1.FlashProperty_FrameNum = -1
        Me.FlashPlayerControl1.FlashProperty_Loop = CType(-1, Short)
        Me.FlashPlayerControl1.FlashProperty_Menu = CType(-1, Short)
        Me.FlashPlayerControl1.FlashProperty_Movie = ""
        Me.FlashPlayerControl1.FlashProperty_MovieData = ""
        Me.FlashPlayerControl1.FlashProperty_Playing = CType(-1, Short)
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
        'CheckBoxEnableStandardContextMenu
        '
        Me.CheckBoxEnableStandardContextMenu.Location = New System.Drawing.Point(8, 376)
        Me.CheckBoxEnableStandardContextMenu.Name = "CheckBoxEnableStandardContextMenu"
        Me.CheckBoxEnableStandardContextMenu.Size = New System.Drawing.Size(184, 24)
        Me.CheckBoxEnableStandardContextMenu.TabIndex = 1
        Me.CheckBoxEnableStandardContextMenu.Text = "Enable Standard Context Menu"
        '
        'CheckBoxEnableSounds
        '
        Me.CheckBoxEnableSounds.Location = New System.Drawing.Point(208, 376)
        Me.CheckBoxEnableSounds.Name = "CheckBoxEnableSounds"
        Me.CheckBoxEnableSounds.TabIndex = 2
        Me.CheckBoxEnableSounds.Text = "Enable Sounds"
        '
        'ButtonPlaySWF
        '
        Me.ButtonPlaySWF.Location = New System.Drawing.Point(8, 408)
        Me.ButtonPlaySWF.Name = "ButtonPlaySWF"
        Me.ButtonPlaySWF.Size = New System.Drawing.Size(120, 23)
        Me.ButtonPlaySWF.TabIndex = 3
        Me.ButtonPlaySWF.Text = "Play embedded SWF"
        '
        'ButtonPlayFLV
        '
        Me.ButtonPlayFLV.Location = New System.Drawing.Point(136, 408)
        Me.ButtonPlayFLV.Name = "ButtonPlayFLV"
        Me.ButtonPlayFLV.Size = New System.Drawing.Size(120, 23)
        Me.ButtonPlayFLV.TabIndex = 4
        Me.ButtonPlayFLV.Text = "Play embedded FLV"
        '
        'ButtonAbout
        '
        Me.ButtonAbout.Location = New System.Drawing.Point(448, 376)
        Me.ButtonAbout.Name = "ButtonAbout"
        Me.ButtonAbout.Size = New System.Drawing.Size(176, 23)
        Me.ButtonAbout.TabIndex = 5
        Me.ButtonAbout.Text = "More about FlashPlayerControl"
        '
        'ButtonOrder
        '
        Me.ButtonOrder.Location = New System.Drawing.Point(448, 408)
        Me.ButtonOrder.Name = "ButtonOrder"
        Me.ButtonOrder.Size = New System.Drawing.Size(176, 23)
        Me.ButtonOrder.TabIndex = 6
        Me.ButtonOrder.Text = "Order FlashPlayerControl"
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.ButtonOrder)
        Me.Controls.Add(Me.ButtonAbout)
        Me.Controls.Add(Me.ButtonPlayFLV)
        Me.Controls.Add(Me.ButtonPlaySWF)
        Me.Controls.Add(Me.CheckBoxEnableSounds)
        Me.Controls.Add(Me.CheckBoxEnableStandardContextMenu)
        Me.Controls.Add(Me.FlashPlayerControl1)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "Sample 2 - SWF Embedding and FLV Embedding"
        Me.ResumeLayout(False)

	End Sub

End Class
