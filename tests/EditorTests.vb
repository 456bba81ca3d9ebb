''' <summary>
''' Drives BackColorSelectEditor the way a property grid does, with DialogService playing the grid's
''' editor service. Each test works frmBackColor's controls by name while the dialog is shown, then
''' closes it with OK or Cancel. The tests cover the value returned on each answer, the swatch
''' PaintValue draws, the tab the dialog opens on for each fill type, and which settings panels the
''' dialog enables.
''' </summary>
Public Class EditorTests

    <Fact>
    Public Sub GridEditorHandsBackTheChoiceOnOkAndTheGivenValueOnCancel()
        Using lightPanel As New Win.MLightPanel With {.Size = New Size(40, 40)}
            ' The property grid's way: the row's editor edits the current value, and a value other
            ' than the one it handed in is set on the panel.
            Dim row As PropertyDescriptor = TypeDescriptor.GetProperties(lightPanel)("BackColorInfo")
            ' Asking the property descriptor for its editor, as the grid does, uses whatever
            ' editor BackColorInfo declares instead of constructing one here.
            Dim editor As Drawing.Design.UITypeEditor = CType(row.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor)
            Assert.Equal(Drawing.Design.UITypeEditorEditStyle.Modal, editor.GetEditStyle())
            Dim given As Win.clsBackColorInfo = CType(row.GetValue(lightPanel), Win.clsBackColorInfo)
            Dim shownColor As Color
            ' Runs while the dialog is shown. It records the colour of the first gradient swatch,
            ' moves to the hatch tab and picks a style by its HatchStyle value, so the combo's
            ' items are expected in HatchStyle order.
            Dim chooseHatch As Action(Of Form) = Sub(dialog)
                                                     shownColor = FindControl(Of PictureBox)(dialog, "PicGradient1").BackColor
                                                     FindControl(Of TabControl)(dialog, "TabBackColor").SelectedIndex = 2
                                                     FindControl(Of ComboBox)(dialog, "cboHatchStyles").SelectedIndex = HatchStyle.Vertical
                                                 End Sub

            Dim chosen As Object = editor.EditValue(Nothing, New DialogService(chooseHatch, DialogResult.OK), given)
            ' The swatch shows the value's own colour. Yet after OK, given still has its
            ' GradientTwo type and Cross hatch, so the dialog worked on a copy and chosen is a
            ' different object.
            Assert.Equal(given.ColorGradient1, shownColor)
            Assert.Equal(BackColorTypeEnum.GradientTwo, given.BackColorType)
            Assert.Equal(HatchStyle.Cross, given.HatchHatchStyle)
            row.SetValue(lightPanel, chosen)
            ' On Cancel the very instance handed in comes back, even though the dialog's controls
            ' were changed.
            Assert.Same(given, editor.EditValue(Nothing, New DialogService(chooseHatch, DialogResult.Cancel), given))

            Assert.Equal(HatchStyle.Vertical, lightPanel.BackColorInfo.HatchHatchStyle)
            Dim bmp As Bitmap = Snapshot(lightPanel)
            Dim seen As New HashSet(Of Integer)
            ' Vertical hatch lines cross every row, so the single row at y=20 must show both
            ' default hatch colours and nothing else, with no blend and no panel background.
            For x As Integer = 0 To 39
                seen.Add(bmp.GetPixel(x, 20).ToArgb())
            Next
            Assert.Equal(New HashSet(Of Integer) From {Color.Black.ToArgb(), Color.WhiteSmoke.ToArgb()}, seen)
        End Using
    End Sub

    <Fact>
    Public Sub PaintValuePaintsTheSwatchIntoTheBounds()
        Dim solid As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Solid, .ColorSolid = Color.Red}
        Dim texture As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Texture, .TextureImage = RedYellowImage()}
        Dim editor As New Win.BackColorSelectEditor
        Assert.True(editor.GetPaintValueSupported())

        For Each value As Win.clsBackColorInfo In {solid, texture}
            Dim bmp As New Bitmap(20, 12)
            Using g As Graphics = Graphics.FromImage(bmp)
                editor.PaintValue(New Drawing.Design.PaintValueEventArgs(Nothing, value, g, New Rectangle(4, 4, 10, 6)))
            End Using

            ' Bounds (4,4,10,6) cover x 4 to 13 and y 4 to 9. (6,6) lies inside and is red for
            ' both the solid fill and the image's red left half. (0,0) and (16,11) lie outside and
            ' keep the new bitmap's transparent zero.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(6, 6).ToArgb())
            Assert.Equal(0, bmp.GetPixel(0, 0).ToArgb())
            Assert.Equal(0, bmp.GetPixel(16, 11).ToArgb())
        Next
    End Sub

    <Theory>
    <InlineData(BackColorTypeEnum.Solid, 0)>
    <InlineData(BackColorTypeEnum.GradientMulti, 1)>
    <InlineData(BackColorTypeEnum.Hatch, 2)>
    <InlineData(BackColorTypeEnum.Texture, 3)>
    Public Sub DialogOpensOnTheTabOfTheValuesType(ByVal type As BackColorTypeEnum, ByVal tab As Integer)
        ' Starts at -1 so that, if the work never runs, the assertion fails instead of matching
        ' tab 0.
        Dim shown As Integer = -1
        Dim given As New Win.clsBackColorInfo With {.BackColorType = type}
        ' Cancel is enough here, since only the tab shown on opening is recorded.
        Call New Win.BackColorSelectEditor().EditValue(Nothing, New DialogService(Sub(dialog) shown = FindControl(Of TabControl)(dialog, "TabBackColor").SelectedIndex, DialogResult.Cancel), given)
        Assert.Equal(tab, shown)
    End Sub

    <Fact>
    Public Sub DialogEnablesOnlyTheSettingsThatApply()
        Dim enabled As New Dictionary(Of String, Boolean)
        Dim work As Action(Of Form) =
            Sub(dialog)
                Dim tabs As TabControl = FindControl(Of TabControl)(dialog, "TabBackColor")
                Dim look As Action(Of String, String) = Sub(key, name) enabled(key) = FindControl(Of Control)(dialog, name).Enabled
                ' Tab 3 holds the texture settings: Tile is expected to disable alpha and enable
                ' scaling, and Zoom the reverse.
                tabs.SelectedIndex = 3
                ' SelectedIndex takes the enum's value, so each combo's items are expected in the
                ' order of its enum.
                FindControl(Of ComboBox)(dialog, "cboWrapStyles").SelectedIndex = WrapStylesEnum.Tile
                look("tile alpha", "PnlAlpha")
                look("tile scaling", "PnlTextureScaling")
                FindControl(Of ComboBox)(dialog, "cboWrapStyles").SelectedIndex = WrapStylesEnum.Zoom
                look("zoom alpha", "PnlAlpha")
                look("zoom scaling", "PnlTextureScaling")

                ' Tab 1 holds the two-colour gradient. Only an effect other than None enables
                ' focus and scale, and Centered mode disables the effect panel.
                tabs.SelectedIndex = 1
                FindControl(Of ComboBox)(dialog, "cboGradientTwoEffect").SelectedIndex = GradientTwoEffectEnum.Triangular
                look("triangular focus", "PnlFocusAndScale")
                FindControl(Of ComboBox)(dialog, "cboGradientTwoEffect").SelectedIndex = GradientTwoEffectEnum.None
                look("none focus", "PnlFocusAndScale")
                FindControl(Of ComboBox)(dialog, "cboGradientTwoMode").SelectedIndex = GradientModeEnum.Centered
                look("centered effect", "PnlEffect")

                ' The hatch tab is expected to leave the alpha panel disabled.
                tabs.SelectedIndex = 2
                look("hatch alpha", "PnlAlpha")
            End Sub
        ' The dictionary is filled inside the Shown handler. DialogService rethrows any failure
        ' from there once the dialog closes, so the assertion below sees either every key or that
        ' failure.
        Call New Win.BackColorSelectEditor().EditValue(Nothing, New DialogService(work, DialogResult.Cancel), New Win.clsBackColorInfo)

        Assert.Equal(New Dictionary(Of String, Boolean) From {
            {"tile alpha", False}, {"tile scaling", True}, {"zoom alpha", True}, {"zoom scaling", False},
            {"triangular focus", True}, {"none focus", False}, {"centered effect", False}, {"hatch alpha", False}}, enabled)
    End Sub

End Class
