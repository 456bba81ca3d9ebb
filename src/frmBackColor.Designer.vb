Imports System.Drawing.Drawing2D

Partial Class frmBackColor
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabBackColor = New System.Windows.Forms.TabControl
        Me.TabSolidColor = New System.Windows.Forms.TabPage
        Me.PicSolid = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabGradientTwo = New System.Windows.Forms.TabPage
        Me.PnlGradientTwo = New System.Windows.Forms.Panel
        Me.PnlGradientModeTwo = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboGradientTwoMode = New System.Windows.Forms.ComboBox
        Me.PnlEffect = New System.Windows.Forms.Panel
        Me.PnlFocusAndScale = New System.Windows.Forms.Panel
        Me.TrackScale = New System.Windows.Forms.TrackBar
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TrackFocus = New System.Windows.Forms.TrackBar
        Me.cboGradientTwoEffect = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PicGradient2 = New System.Windows.Forms.PictureBox
        Me.PicGradient1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabHatchStyle = New System.Windows.Forms.TabPage
        Me.PnlHatchColors = New System.Windows.Forms.Panel
        Me.PicHatchBackColor = New System.Windows.Forms.PictureBox
        Me.PicHatchForeColor = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PnlHatchStyle = New System.Windows.Forms.Panel
        Me.cboHatchStyles = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabTexture = New System.Windows.Forms.TabPage
        Me.PnlTextureScaling = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.TrackTextureScaleY = New System.Windows.Forms.TrackBar
        Me.Label18 = New System.Windows.Forms.Label
        Me.TrackTextureScaleX = New System.Windows.Forms.TrackBar
        Me.LblScaling = New System.Windows.Forms.Label
        Me.PnlTextureWrapStyle = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboWrapStyles = New System.Windows.Forms.ComboBox
        Me.btnBrowseImage = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupPreview = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.PnlPreview = New System.Windows.Forms.Panel
        Me.PnlAlpha = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.TrackAlpha = New System.Windows.Forms.TrackBar
        Me.TabBackColor.SuspendLayout()
        Me.TabSolidColor.SuspendLayout()
        CType(Me.PicSolid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGradientTwo.SuspendLayout()
        Me.PnlGradientTwo.SuspendLayout()
        Me.PnlGradientModeTwo.SuspendLayout()
        Me.PnlEffect.SuspendLayout()
        Me.PnlFocusAndScale.SuspendLayout()
        CType(Me.TrackScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicGradient2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicGradient1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabHatchStyle.SuspendLayout()
        Me.PnlHatchColors.SuspendLayout()
        CType(Me.PicHatchBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHatchForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHatchStyle.SuspendLayout()
        Me.TabTexture.SuspendLayout()
        Me.PnlTextureScaling.SuspendLayout()
        CType(Me.TrackTextureScaleY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackTextureScaleX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTextureWrapStyle.SuspendLayout()
        Me.GroupPreview.SuspendLayout()
        Me.PnlAlpha.SuspendLayout()
        CType(Me.TrackAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabBackColor
        '
        Me.TabBackColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabBackColor.Controls.Add(Me.TabSolidColor)
        Me.TabBackColor.Controls.Add(Me.TabGradientTwo)
        Me.TabBackColor.Controls.Add(Me.TabHatchStyle)
        Me.TabBackColor.Controls.Add(Me.TabTexture)
        Me.TabBackColor.Location = New System.Drawing.Point(0, 2)
        Me.TabBackColor.Name = "TabBackColor"
        Me.TabBackColor.SelectedIndex = 0
        Me.TabBackColor.Size = New System.Drawing.Size(426, 259)
        Me.TabBackColor.TabIndex = 0
        '
        'TabSolidColor
        '
        Me.TabSolidColor.Controls.Add(Me.PicSolid)
        Me.TabSolidColor.Controls.Add(Me.Label1)
        Me.TabSolidColor.Location = New System.Drawing.Point(4, 22)
        Me.TabSolidColor.Name = "TabSolidColor"
        Me.TabSolidColor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSolidColor.Size = New System.Drawing.Size(418, 233)
        Me.TabSolidColor.TabIndex = 0
        Me.TabSolidColor.Text = "Solid Color"
        Me.TabSolidColor.UseVisualStyleBackColor = True
        '
        'PicSolid
        '
        Me.PicSolid.BackColor = System.Drawing.Color.LightGray
        Me.PicSolid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSolid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSolid.Location = New System.Drawing.Point(224, 12)
        Me.PicSolid.Name = "PicSolid"
        Me.PicSolid.Size = New System.Drawing.Size(62, 21)
        Me.PicSolid.TabIndex = 1
        Me.PicSolid.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the Solid Color to fill the background :"
        '
        'TabGradientTwo
        '
        Me.TabGradientTwo.Controls.Add(Me.PnlGradientTwo)
        Me.TabGradientTwo.Location = New System.Drawing.Point(4, 22)
        Me.TabGradientTwo.Name = "TabGradientTwo"
        Me.TabGradientTwo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGradientTwo.Size = New System.Drawing.Size(418, 233)
        Me.TabGradientTwo.TabIndex = 1
        Me.TabGradientTwo.Text = "Gradient Two"
        Me.TabGradientTwo.UseVisualStyleBackColor = True
        '
        'PnlGradientTwo
        '
        Me.PnlGradientTwo.Controls.Add(Me.PnlGradientModeTwo)
        Me.PnlGradientTwo.Controls.Add(Me.PnlEffect)
        Me.PnlGradientTwo.Controls.Add(Me.Label3)
        Me.PnlGradientTwo.Controls.Add(Me.PicGradient2)
        Me.PnlGradientTwo.Controls.Add(Me.PicGradient1)
        Me.PnlGradientTwo.Controls.Add(Me.Label2)
        Me.PnlGradientTwo.Location = New System.Drawing.Point(0, 6)
        Me.PnlGradientTwo.Name = "PnlGradientTwo"
        Me.PnlGradientTwo.Size = New System.Drawing.Size(408, 204)
        Me.PnlGradientTwo.TabIndex = 3
        '
        'PnlGradientModeTwo
        '
        Me.PnlGradientModeTwo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlGradientModeTwo.Controls.Add(Me.Label4)
        Me.PnlGradientModeTwo.Controls.Add(Me.cboGradientTwoMode)
        Me.PnlGradientModeTwo.Location = New System.Drawing.Point(12, 71)
        Me.PnlGradientModeTwo.Name = "PnlGradientModeTwo"
        Me.PnlGradientModeTwo.Size = New System.Drawing.Size(169, 121)
        Me.PnlGradientModeTwo.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 19)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Gradient mode :"
        '
        'cboGradientTwoMode
        '
        Me.cboGradientTwoMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGradientTwoMode.FormattingEnabled = True
        Me.cboGradientTwoMode.Location = New System.Drawing.Point(6, 24)
        Me.cboGradientTwoMode.Name = "cboGradientTwoMode"
        Me.cboGradientTwoMode.Size = New System.Drawing.Size(121, 21)
        Me.cboGradientTwoMode.TabIndex = 6
        '
        'PnlEffect
        '
        Me.PnlEffect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlEffect.Controls.Add(Me.PnlFocusAndScale)
        Me.PnlEffect.Controls.Add(Me.cboGradientTwoEffect)
        Me.PnlEffect.Controls.Add(Me.Label6)
        Me.PnlEffect.Location = New System.Drawing.Point(188, 71)
        Me.PnlEffect.Name = "PnlEffect"
        Me.PnlEffect.Size = New System.Drawing.Size(169, 121)
        Me.PnlEffect.TabIndex = 10
        '
        'PnlFocusAndScale
        '
        Me.PnlFocusAndScale.Controls.Add(Me.TrackScale)
        Me.PnlFocusAndScale.Controls.Add(Me.Label8)
        Me.PnlFocusAndScale.Controls.Add(Me.Label7)
        Me.PnlFocusAndScale.Controls.Add(Me.TrackFocus)
        Me.PnlFocusAndScale.Location = New System.Drawing.Point(-1, 51)
        Me.PnlFocusAndScale.Name = "PnlFocusAndScale"
        Me.PnlFocusAndScale.Size = New System.Drawing.Size(165, 65)
        Me.PnlFocusAndScale.TabIndex = 12
        '
        'TrackScale
        '
        Me.TrackScale.AutoSize = False
        Me.TrackScale.Location = New System.Drawing.Point(56, 36)
        Me.TrackScale.Maximum = 100
        Me.TrackScale.Name = "TrackScale"
        Me.TrackScale.Size = New System.Drawing.Size(101, 24)
        Me.TrackScale.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 19)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Scale :"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 19)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Focus :"
        '
        'TrackFocus
        '
        Me.TrackFocus.AutoSize = False
        Me.TrackFocus.Location = New System.Drawing.Point(56, 8)
        Me.TrackFocus.Maximum = 100
        Me.TrackFocus.Name = "TrackFocus"
        Me.TrackFocus.Size = New System.Drawing.Size(101, 22)
        Me.TrackFocus.TabIndex = 12
        '
        'cboGradientTwoEffect
        '
        Me.cboGradientTwoEffect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGradientTwoEffect.FormattingEnabled = True
        Me.cboGradientTwoEffect.Location = New System.Drawing.Point(6, 24)
        Me.cboGradientTwoEffect.Name = "cboGradientTwoEffect"
        Me.cboGradientTwoEffect.Size = New System.Drawing.Size(150, 21)
        Me.cboGradientTwoEffect.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 19)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Blend Effect :"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(173, 19)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Select the Second Gradient Color :"
        '
        'PicGradient2
        '
        Me.PicGradient2.BackColor = System.Drawing.Color.LightGray
        Me.PicGradient2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicGradient2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicGradient2.Location = New System.Drawing.Point(188, 36)
        Me.PicGradient2.Name = "PicGradient2"
        Me.PicGradient2.Size = New System.Drawing.Size(62, 21)
        Me.PicGradient2.TabIndex = 3
        Me.PicGradient2.TabStop = False
        '
        'PicGradient1
        '
        Me.PicGradient1.BackColor = System.Drawing.Color.LightGray
        Me.PicGradient1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicGradient1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicGradient1.Location = New System.Drawing.Point(188, 9)
        Me.PicGradient1.Name = "PicGradient1"
        Me.PicGradient1.Size = New System.Drawing.Size(62, 21)
        Me.PicGradient1.TabIndex = 2
        Me.PicGradient1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Select the First Gradient Color :"
        '
        'TabHatchStyle
        '
        Me.TabHatchStyle.Controls.Add(Me.PnlHatchColors)
        Me.TabHatchStyle.Controls.Add(Me.Label13)
        Me.TabHatchStyle.Controls.Add(Me.PnlHatchStyle)
        Me.TabHatchStyle.Location = New System.Drawing.Point(4, 22)
        Me.TabHatchStyle.Name = "TabHatchStyle"
        Me.TabHatchStyle.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHatchStyle.Size = New System.Drawing.Size(418, 233)
        Me.TabHatchStyle.TabIndex = 3
        Me.TabHatchStyle.Text = "Hatch Style"
        Me.TabHatchStyle.UseVisualStyleBackColor = True
        '
        'PnlHatchColors
        '
        Me.PnlHatchColors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlHatchColors.Controls.Add(Me.PicHatchBackColor)
        Me.PnlHatchColors.Controls.Add(Me.PicHatchForeColor)
        Me.PnlHatchColors.Controls.Add(Me.Label15)
        Me.PnlHatchColors.Controls.Add(Me.Label14)
        Me.PnlHatchColors.Location = New System.Drawing.Point(211, 46)
        Me.PnlHatchColors.Name = "PnlHatchColors"
        Me.PnlHatchColors.Size = New System.Drawing.Size(184, 100)
        Me.PnlHatchColors.TabIndex = 125
        '
        'PicHatchBackColor
        '
        Me.PicHatchBackColor.BackColor = System.Drawing.Color.LightGray
        Me.PicHatchBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicHatchBackColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicHatchBackColor.Location = New System.Drawing.Point(108, 46)
        Me.PicHatchBackColor.Name = "PicHatchBackColor"
        Me.PicHatchBackColor.Size = New System.Drawing.Size(62, 21)
        Me.PicHatchBackColor.TabIndex = 6
        Me.PicHatchBackColor.TabStop = False
        '
        'PicHatchForeColor
        '
        Me.PicHatchForeColor.BackColor = System.Drawing.Color.LightGray
        Me.PicHatchForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicHatchForeColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicHatchForeColor.Location = New System.Drawing.Point(108, 21)
        Me.PicHatchForeColor.Name = "PicHatchForeColor"
        Me.PicHatchForeColor.Size = New System.Drawing.Size(62, 21)
        Me.PicHatchForeColor.TabIndex = 5
        Me.PicHatchForeColor.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(5, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 19)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Background Color :"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(5, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 21)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Foreground Color :"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(9, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(254, 19)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Select the Hatch style to fill the background :"
        '
        'PnlHatchStyle
        '
        Me.PnlHatchStyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlHatchStyle.Controls.Add(Me.cboHatchStyles)
        Me.PnlHatchStyle.Controls.Add(Me.Label12)
        Me.PnlHatchStyle.Location = New System.Drawing.Point(12, 46)
        Me.PnlHatchStyle.Name = "PnlHatchStyle"
        Me.PnlHatchStyle.Size = New System.Drawing.Size(184, 100)
        Me.PnlHatchStyle.TabIndex = 120
        '
        'cboHatchStyles
        '
        Me.cboHatchStyles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHatchStyles.FormattingEnabled = True
        Me.cboHatchStyles.Location = New System.Drawing.Point(3, 22)
        Me.cboHatchStyles.Name = "cboHatchStyles"
        Me.cboHatchStyles.Size = New System.Drawing.Size(162, 21)
        Me.cboHatchStyles.TabIndex = 121
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Hatch Style :"
        '
        'TabTexture
        '
        Me.TabTexture.Controls.Add(Me.PnlTextureScaling)
        Me.TabTexture.Controls.Add(Me.PnlTextureWrapStyle)
        Me.TabTexture.Controls.Add(Me.btnBrowseImage)
        Me.TabTexture.Controls.Add(Me.Label16)
        Me.TabTexture.Location = New System.Drawing.Point(4, 22)
        Me.TabTexture.Name = "TabTexture"
        Me.TabTexture.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTexture.Size = New System.Drawing.Size(418, 233)
        Me.TabTexture.TabIndex = 4
        Me.TabTexture.Text = "Texture"
        Me.TabTexture.UseVisualStyleBackColor = True
        '
        'PnlTextureScaling
        '
        Me.PnlTextureScaling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTextureScaling.Controls.Add(Me.Label19)
        Me.PnlTextureScaling.Controls.Add(Me.TrackTextureScaleY)
        Me.PnlTextureScaling.Controls.Add(Me.Label18)
        Me.PnlTextureScaling.Controls.Add(Me.TrackTextureScaleX)
        Me.PnlTextureScaling.Controls.Add(Me.LblScaling)
        Me.PnlTextureScaling.Location = New System.Drawing.Point(192, 44)
        Me.PnlTextureScaling.Name = "PnlTextureScaling"
        Me.PnlTextureScaling.Size = New System.Drawing.Size(169, 121)
        Me.PnlTextureScaling.TabIndex = 150
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 19)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Y :"
        '
        'TrackTextureScaleY
        '
        Me.TrackTextureScaleY.AutoSize = False
        Me.TrackTextureScaleY.Location = New System.Drawing.Point(31, 57)
        Me.TrackTextureScaleY.Maximum = 100
        Me.TrackTextureScaleY.Name = "TrackTextureScaleY"
        Me.TrackTextureScaleY.Size = New System.Drawing.Size(107, 24)
        Me.TrackTextureScaleY.TabIndex = 152
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 19)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "X :"
        '
        'TrackTextureScaleX
        '
        Me.TrackTextureScaleX.AutoSize = False
        Me.TrackTextureScaleX.Location = New System.Drawing.Point(31, 27)
        Me.TrackTextureScaleX.Maximum = 100
        Me.TrackTextureScaleX.Name = "TrackTextureScaleX"
        Me.TrackTextureScaleX.Size = New System.Drawing.Size(107, 24)
        Me.TrackTextureScaleX.TabIndex = 151
        '
        'LblScaling
        '
        Me.LblScaling.Location = New System.Drawing.Point(3, 5)
        Me.LblScaling.Name = "LblScaling"
        Me.LblScaling.Size = New System.Drawing.Size(94, 19)
        Me.LblScaling.TabIndex = 5
        Me.LblScaling.Text = "Tile scaling :"
        '
        'PnlTextureWrapStyle
        '
        Me.PnlTextureWrapStyle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTextureWrapStyle.Controls.Add(Me.Label17)
        Me.PnlTextureWrapStyle.Controls.Add(Me.cboWrapStyles)
        Me.PnlTextureWrapStyle.Location = New System.Drawing.Point(12, 44)
        Me.PnlTextureWrapStyle.Name = "PnlTextureWrapStyle"
        Me.PnlTextureWrapStyle.Size = New System.Drawing.Size(169, 121)
        Me.PnlTextureWrapStyle.TabIndex = 141
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(3, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 19)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Wrap style :"
        '
        'cboWrapStyles
        '
        Me.cboWrapStyles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWrapStyles.FormattingEnabled = True
        Me.cboWrapStyles.Location = New System.Drawing.Point(6, 24)
        Me.cboWrapStyles.Name = "cboWrapStyles"
        Me.cboWrapStyles.Size = New System.Drawing.Size(121, 21)
        Me.cboWrapStyles.TabIndex = 142
        '
        'btnBrowseImage
        '
        Me.btnBrowseImage.Location = New System.Drawing.Point(208, 10)
        Me.btnBrowseImage.Name = "btnBrowseImage"
        Me.btnBrowseImage.Size = New System.Drawing.Size(68, 21)
        Me.btnBrowseImage.TabIndex = 140
        Me.btnBrowseImage.Text = "Browse..."
        Me.btnBrowseImage.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(9, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(204, 19)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Select the Image to fill the background :"
        '
        'GroupPreview
        '
        Me.GroupPreview.Controls.Add(Me.btnCancel)
        Me.GroupPreview.Controls.Add(Me.btnOK)
        Me.GroupPreview.Controls.Add(Me.PnlPreview)
        Me.GroupPreview.Location = New System.Drawing.Point(163, 263)
        Me.GroupPreview.Name = "GroupPreview"
        Me.GroupPreview.Size = New System.Drawing.Size(263, 91)
        Me.GroupPreview.TabIndex = 1
        Me.GroupPreview.TabStop = False
        Me.GroupPreview.Text = "Preview :"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(174, 50)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 21)
        Me.btnCancel.TabIndex = 220
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(174, 23)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 21)
        Me.btnOK.TabIndex = 210
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'PnlPreview
        '
        Me.PnlPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPreview.Location = New System.Drawing.Point(10, 19)
        Me.PnlPreview.Name = "PnlPreview"
        Me.PnlPreview.Size = New System.Drawing.Size(152, 58)
        Me.PnlPreview.TabIndex = 0
        '
        'PnlAlpha
        '
        Me.PnlAlpha.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PnlAlpha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlAlpha.Controls.Add(Me.Label5)
        Me.PnlAlpha.Controls.Add(Me.TrackAlpha)
        Me.PnlAlpha.Location = New System.Drawing.Point(16, 275)
        Me.PnlAlpha.Name = "PnlAlpha"
        Me.PnlAlpha.Size = New System.Drawing.Size(141, 65)
        Me.PnlAlpha.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(17, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 19)
        Me.Label5.TabIndex = 200
        Me.Label5.Text = "Alpha :"
        '
        'TrackAlpha
        '
        Me.TrackAlpha.AutoSize = False
        Me.TrackAlpha.Location = New System.Drawing.Point(8, 30)
        Me.TrackAlpha.Maximum = 255
        Me.TrackAlpha.Name = "TrackAlpha"
        Me.TrackAlpha.Size = New System.Drawing.Size(107, 24)
        Me.TrackAlpha.TabIndex = 7
        '
        'frmBackColor
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(431, 359)
        Me.Controls.Add(Me.PnlAlpha)
        Me.Controls.Add(Me.GroupPreview)
        Me.Controls.Add(Me.TabBackColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackColor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select a BackColor"
        Me.TabBackColor.ResumeLayout(False)
        Me.TabSolidColor.ResumeLayout(False)
        CType(Me.PicSolid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGradientTwo.ResumeLayout(False)
        Me.PnlGradientTwo.ResumeLayout(False)
        Me.PnlGradientModeTwo.ResumeLayout(False)
        Me.PnlEffect.ResumeLayout(False)
        Me.PnlFocusAndScale.ResumeLayout(False)
        CType(Me.TrackScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackFocus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicGradient2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicGradient1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabHatchStyle.ResumeLayout(False)
        Me.PnlHatchColors.ResumeLayout(False)
        CType(Me.PicHatchBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHatchForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHatchStyle.ResumeLayout(False)
        Me.PnlHatchStyle.PerformLayout()
        Me.TabTexture.ResumeLayout(False)
        Me.PnlTextureScaling.ResumeLayout(False)
        CType(Me.TrackTextureScaleY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackTextureScaleX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTextureWrapStyle.ResumeLayout(False)
        Me.GroupPreview.ResumeLayout(False)
        Me.PnlAlpha.ResumeLayout(False)
        CType(Me.TrackAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabBackColor As System.Windows.Forms.TabControl
    Friend WithEvents TabSolidColor As System.Windows.Forms.TabPage
    Friend WithEvents TabGradientTwo As System.Windows.Forms.TabPage
    Friend WithEvents GroupPreview As System.Windows.Forms.GroupBox
    Friend WithEvents PnlPreview As System.Windows.Forms.Panel
    Friend WithEvents PicSolid As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnlGradientTwo As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PicGradient2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicGradient1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboGradientTwoMode As System.Windows.Forms.ComboBox
    Friend WithEvents PnlAlpha As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TrackAlpha As System.Windows.Forms.TrackBar
    Friend WithEvents PnlEffect As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboGradientTwoEffect As System.Windows.Forms.ComboBox
    Friend WithEvents PnlGradientModeTwo As System.Windows.Forms.Panel
    Friend WithEvents PnlFocusAndScale As System.Windows.Forms.Panel
    Friend WithEvents TrackScale As System.Windows.Forms.TrackBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrackFocus As System.Windows.Forms.TrackBar
    Friend WithEvents TabHatchStyle As System.Windows.Forms.TabPage
    Friend WithEvents PnlHatchStyle As System.Windows.Forms.Panel
    Friend WithEvents PnlHatchColors As System.Windows.Forms.Panel
    Friend WithEvents PicHatchBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents PicHatchForeColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboHatchStyles As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabTexture As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseImage As System.Windows.Forms.Button
    Friend WithEvents PnlTextureWrapStyle As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboWrapStyles As System.Windows.Forms.ComboBox
    Friend WithEvents PnlTextureScaling As System.Windows.Forms.Panel
    Friend WithEvents LblScaling As System.Windows.Forms.Label
    Friend WithEvents TrackTextureScaleX As System.Windows.Forms.TrackBar
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TrackTextureScaleY As System.Windows.Forms.TrackBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
