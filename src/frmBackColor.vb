' Lets the user edit a background fill held in a Win.clsBackColorInfo instance and shows the
' result live in a preview panel. Each tab of TabBackColor selects the fill type, and the controls
' on that tab write straight into the held instance. Changes that affect the look invalidate
' PnlPreview, whose Paint handler asks the instance to fill the panel. SetupControls copies the
' instance's values back into the controls on Load and whenever ColorBackInfo is assigned, and
' setting those selections can fire the same change handlers. Combo box positions, tab positions
' and enum values are converted with plain integer casts.
Imports System.Drawing.Drawing2D

Friend Class frmBackColor

#Region "Private variables / Proprietes"
    ''' <summary>
    ''' The single settings object that every handler reads and writes; the getter hands out this
    ''' same reference, so a caller reading ColorBackInfo after the dialog sees the user's edits.
    ''' </summary>
    Private _ColorBackInfo As New Win.clsBackColorInfo

    Public Property ColorBackInfo() As Win.clsBackColorInfo
        Get
            Return _ColorBackInfo
        End Get
        Set(ByVal value As Win.clsBackColorInfo)
            ' A Nothing value is ignored. Otherwise the values are passed to CopyFrom on the held
            ' instance rather than replacing it, so the form keeps one object, and the controls
            ' are refreshed to match.
            If (value Is Nothing) Then Return
            _ColorBackInfo.CopyFrom(value)
            SetupControls()
        End Set
    End Property
#End Region

#Region "Events / Methodes"
    Private Sub frmBackColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupControls()
    End Sub
    Private Sub TabBackColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabBackColor.SelectedIndexChanged
        ' The tab position decides the fill type; SetupControls does the reverse mapping, so the
        ' two Select Case blocks must keep the same order.
        Dim intTabIndex As Integer = DirectCast(sender, TabControl).SelectedIndex

        With ColorBackInfo
            Select Case intTabIndex
                Case 0 : .BackColorType = Win.clsBackColorInfo.BackColorTypeEnum.Solid
                Case 1 : .BackColorType = Win.clsBackColorInfo.BackColorTypeEnum.GradientTwo
                Case 2 : .BackColorType = Win.clsBackColorInfo.BackColorTypeEnum.Hatch
                Case 3 : .BackColorType = Win.clsBackColorInfo.BackColorTypeEnum.Texture
            End Select
        End With
        ' And binds tighter than Or, so this reads Not (tab 2 Or (tab 3 And wrap index > 3)). For
        ' example, tab 3 with wrap index 4 disables alpha, tab 3 with wrap index 1 enables it, and
        ' tab 2 always disables it.
        PnlAlpha.Enabled = Not (intTabIndex = 2 Or intTabIndex = 3 And cboWrapStyles.SelectedIndex > 3)
        PnlPreview.Invalidate()
    End Sub
    Private Sub PnlPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PnlPreview.Paint
        ' The rectangle starts at 0,0 because painting uses the panel's own client coordinates and
        ' covers its full width and height.
        Dim PreviewBound As New Rectangle(0, 0, PnlPreview.Width, PnlPreview.Height)

        ColorBackInfo.FillBackGround(e, PreviewBound)
    End Sub

#Region "Alpha / Solid Color Events"
    ''' <summary>
    ''' The preview repaints only when the mouse or key is released, not on each Scroll step.
    ''' </summary>
    Private Sub TrackAlpha_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackAlpha.MouseUp, TrackAlpha.KeyUp
        PnlPreview.Invalidate()
    End Sub
    Private Sub TrackAlpha_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackAlpha.Scroll
        ' The track bar's integer value is stored as is, with no scaling, unlike the focus and
        ' scale bars.
        ColorBackInfo.AlphaValue = CType(sender, TrackBar).Value
    End Sub
    Private Sub PicSolid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSolid.Click
        Dim NewColor As Color? = GetColor(PicSolid.BackColor)

        ' GetColor returns an empty Color? when the dialog is cancelled, so the swatch, the
        ' setting and the preview are all left unchanged.
        If (NewColor.HasValue = True) Then
            PicSolid.BackColor = NewColor
            ColorBackInfo.ColorSolid = NewColor
            PnlPreview.Invalidate()
        End If
    End Sub
#End Region

#Region "Gradient Events"
    Private Sub PicGradientTwo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicGradient1.Click, PicGradient2.Click
        With DirectCast(sender, PictureBox)
            Dim NewColor As Color? = GetColor(.BackColor)

            If (NewColor.HasValue = True) Then
                ' The two swatches share this handler and are told apart by their Name string, so
                ' renaming either control in the designer sends its colour to the second gradient.
                If (.Name = "PicGradient1") Then
                    PicGradient1.BackColor = NewColor
                    ColorBackInfo.ColorGradient1 = NewColor
                Else
                    PicGradient2.BackColor = NewColor
                    ColorBackInfo.ColorGradient2 = NewColor
                End If
                PnlPreview.Invalidate()
            End If
        End With
    End Sub
    Private Sub cboGradientTwoMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGradientTwoMode.SelectedIndexChanged
        With DirectCast(sender, ComboBox)
            If (.SelectedIndex > -1) Then
                ' The list position is cast straight to the enum, so the descriptions from
                ' GetGradientModesDescriptions must be listed in the enum's order. The -1 guard
                ' skips the event raised while no item is selected.
                ColorBackInfo.GradientTwoMode = CType(.SelectedIndex, Win.clsBackColorInfo.GradientModeEnum)
                PnlPreview.Invalidate()
                ' The effect options are disabled for the Centered mode.
                PnlEffect.Enabled = ColorBackInfo.GradientTwoMode <> Win.clsBackColorInfo.GradientModeEnum.Centered
            End If
        End With
    End Sub
    Private Sub cboGradientTwoEffect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGradientTwoEffect.SelectedIndexChanged
        With DirectCast(sender, ComboBox)
            If (.SelectedIndex > -1) Then
                ColorBackInfo.GradientTwoEffectBlendEffect = CType(.SelectedIndex, Win.clsBackColorInfo.GradientTwoEffectEnum)
                PnlPreview.Invalidate()
                ' Focus and scale only apply when a blend effect is chosen, so their panel is
                ' disabled for None.
                PnlFocusAndScale.Enabled = ColorBackInfo.GradientTwoEffectBlendEffect <> Win.clsBackColorInfo.GradientTwoEffectEnum.None
            End If
        End With
    End Sub
    Private Sub TrackFocusAndScale_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackFocus.Scroll, TrackScale.Scroll
        Dim TrackSender As TrackBar = DirectCast(sender, TrackBar)
        ' VB's / operator divides as floating point, so a track value of 50 becomes 0.5 and 100
        ' becomes 1.0; SetupControls multiplies by 100 to go back.
        Dim TrackValue As Single = TrackSender.Value / 100
        With ColorBackInfo
            ' Decided by control name, like the gradient swatches; any other bar wired here
            ' updates the scale.
            If (TrackSender.Name = "TrackFocus") Then
                .GradientTwoEffectFocus = TrackValue
            Else
                .GradientTwoEffectScale = TrackValue
            End If
        End With
        PnlPreview.Invalidate()
    End Sub
#End Region

#Region "Hatch Events"
    Private Sub PicHatchColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicHatchBackColor.Click, PicHatchForeColor.Click
        Dim PicSender As PictureBox = DirectCast(sender, PictureBox)
        Dim NewColor As Color? = GetColor(PicSender.BackColor)

        If (NewColor.HasValue = True) Then
            With ColorBackInfo
                ' Only the fore colour swatch is matched by name; any other sender, including
                ' PicHatchBackColor, sets the back colour.
                If (PicSender.Name = "PicHatchForeColor") Then
                    PicHatchForeColor.BackColor = NewColor
                    .HatchForeColor = NewColor
                Else
                    PicHatchBackColor.BackColor = NewColor
                    .HatchBackColor = NewColor
                End If
            End With
            PnlPreview.Invalidate()
        End If
    End Sub
    Private Sub cboHatchStyles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHatchStyles.SelectedIndexChanged
        With DirectCast(sender, ComboBox)
            If (.SelectedIndex > -1) Then
                ' The position is cast to the HatchStyle enum, so the description list has to
                ' follow that enum's order for the chosen style to match its label.
                ColorBackInfo.HatchHatchStyle = CType(.SelectedIndex, HatchStyle)
                PnlPreview.Invalidate()
            End If
        End With
    End Sub
#End Region

#Region "Texture Events"
    Private Sub btnBrowseImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseImage.Click
        Using OpenDlg As New OpenFileDialog
            With OpenDlg
                .CheckFileExists = True
                .CheckPathExists = True
                .Multiselect = False
                .Title = "Select a bitmap file"
                .Filter = "Bitmap (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|GIF (*.gif)|*.gif|PNG (*.png)|*.png"
                ' FilterIndex is 1-based, so 2 preselects the JPEG entry.
                .FilterIndex = 2

                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    ' Image.FromFile keeps the file locked while the image is alive. A file that
                    ' is not a readable image is reported, and the current image stays.
                    Try
                        ColorBackInfo.TextureImage = Image.FromFile(OpenDlg.FileName)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Select a bitmap file")
                    End Try
                    ' The preview is redrawn even when loading failed, showing the image that is
                    ' still held.
                    PnlPreview.Invalidate()
                End If
            End With
        End Using
    End Sub
    Private Sub cboWrapStyles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWrapStyles.SelectedIndexChanged
        With DirectCast(sender, ComboBox)
            If (.SelectedIndex > -1) Then
                ColorBackInfo.TextureWrapStyle = CType(.SelectedIndex, Win.clsBackColorInfo.WrapStylesEnum)
                ' Wrap positions above 3 enable texture scaling and disable alpha, the same rule
                ' the tab handler applies when the texture tab is selected.
                If (.SelectedIndex > 3) Then
                    PnlAlpha.Enabled = False
                    PnlTextureScaling.Enabled = True
                Else
                    PnlAlpha.Enabled = True
                    PnlTextureScaling.Enabled = False
                End If
                PnlPreview.Invalidate()
            End If
        End With
    End Sub
    Private Sub TrackTextureScale_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackTextureScaleX.Scroll, TrackTextureScaleY.Scroll
        Dim TrackSender As TrackBar = DirectCast(sender, TrackBar)
        ' Same conversion as the gradient bars: a value of 150 becomes a scale of 1.5.
        Dim TrackValue As Single = TrackSender.Value / 100

        With ColorBackInfo
            If (TrackSender.Name = "TrackTextureScaleX") Then
                .TextureScaleX = TrackValue
            Else
                .TextureScaleY = TrackValue
            End If
        End With
        PnlPreview.Invalidate()
    End Sub
#End Region

#End Region

#Region "Constructor / Destructor"
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        _ColorBackInfo = New Win.clsBackColorInfo
        ' Each combo box is filled from the settings object before Load; SetupControls then
        ' selects the stored positions, which only works once these lists exist.
        With _ColorBackInfo
            cboGradientTwoMode.DataSource = .GetGradientModesDescriptions
            cboGradientTwoEffect.DataSource = .GetGradientTwoEffectModesDescriptions
            cboHatchStyles.DataSource = .GetHatchStyleDescriptions
            cboWrapStyles.DataSource = .GetWrapStylesDescriptions
        End With
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Opens the colour dialog preset to the current colour and returns the pick, or an empty
    ''' Color? on cancel so callers can test HasValue.
    ''' </summary>
    Private Function GetColor(ByVal colorInUse As Color) As Color?
        Using ColorDlg As New ColorDialog
            ColorDlg.Color = colorInUse
            If (ColorDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Return ColorDlg.Color
            Else
                Return Nothing
            End If
        End Using
    End Function
    Private Sub SetupControls()
        ' Each stored value is pushed into its control. Combo box assignments can raise their
        ' change handlers, which write the same values back and set the enabled state of the
        ' dependent panels.
        If (_ColorBackInfo Is Nothing) Then Return

        With _ColorBackInfo

            'Solid Color
            PicSolid.BackColor = .ColorSolid

            'GradientTwo
            PicGradient1.BackColor = .ColorGradient1
            PicGradient2.BackColor = .ColorGradient2

            cboGradientTwoMode.SelectedIndex = CType(.GradientTwoMode, Integer)
            cboGradientTwoEffect.SelectedIndex = CType(.GradientTwoEffectBlendEffect, Integer)
            ' Stored fractions are scaled by 100 for the track bars; a result outside a bar's
            ' Minimum to Maximum range makes the Value assignment throw.
            TrackFocus.Value = CType(.GradientTwoEffectFocus * 100, Integer)
            TrackScale.Value = CType(.GradientTwoEffectScale * 100, Integer)

            'Hatch Colors
            cboHatchStyles.SelectedIndex = CType(.HatchHatchStyle, Integer)
            PicHatchForeColor.BackColor = .HatchForeColor
            PicHatchBackColor.BackColor = .HatchBackColor

            'Texture
            cboWrapStyles.SelectedIndex = CType(.TextureWrapStyle, Integer)
            TrackTextureScaleX.Value = CType(.TextureScaleX * 100, Integer)
            TrackTextureScaleY.Value = CType(.TextureScaleY * 100, Integer)

            'Alpha
            TrackAlpha.Value = .AlphaValue


            ' Type BackColor
            Select Case .BackColorType
                Case Win.clsBackColorInfo.BackColorTypeEnum.Solid : TabBackColor.SelectedIndex = 0
                Case Win.clsBackColorInfo.BackColorTypeEnum.GradientTwo : TabBackColor.SelectedIndex = 1
                Case Win.clsBackColorInfo.BackColorTypeEnum.Hatch : TabBackColor.SelectedIndex = 2
                Case Win.clsBackColorInfo.BackColorTypeEnum.Texture : TabBackColor.SelectedIndex = 3
                ' An unknown fill type selects the gradient tab. If that changes the tab, its
                ' handler then stores GradientTwo as the type.
                Case Else : TabBackColor.SelectedIndex = 1
            End Select
            ' An explicit repaint is still needed because the tab handler, and its repaint, only
            ' run when the selected tab actually changes.
            PnlPreview.Invalidate()
        End With
    End Sub
#End Region
End Class
