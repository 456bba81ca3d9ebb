''' <summary>
''' Paints MLightPanel with each kind of fill through Render and Snapshot, which draw a 100x60 panel
''' over a blue BackColor. Each test then checks chosen pixels. Covered are full coverage for each
''' fill type, Zoom fitting with alpha, the copy-and-raise behaviour of the BackColorInfo setter,
''' the About text, centred and blended two-colour gradients, the cases that paint nothing, and
''' tiling.
''' </summary>
Public Class PanelTests

    <Fact>
    Public Sub PaintsEachFillTypeOverTheWholeSurface()
        Dim solid As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Solid, .ColorSolid = Color.Red, .AlphaValue = 128}
        Dim bmp As Bitmap = Render(solid)
        ' Red at alpha 128 over blue mixes to about 255*128/255 = 128 red and 255*127/255 = 127
        ' blue. Checking opposite corners shows the fill covers the whole surface.
        AssertNear(Color.FromArgb(128, 0, 127), bmp.GetPixel(0, 0), 8)
        AssertNear(Color.FromArgb(128, 0, 127), bmp.GetPixel(99, 59), 8)

        ' No BackColorType is set, so the new instance's default type is expected to draw this
        ' two-colour gradient. Horizontal runs from the first colour at x=0 to the second at x=99.
        Dim gradientTwo As New Win.clsBackColorInfo With {.ColorGradient1 = Color.Red, .ColorGradient2 = Color.Lime, .GradientTwoMode = GradientModeEnum.Horizontal}
        bmp = Render(gradientTwo)
        AssertNear(Color.Red, bmp.GetPixel(0, 30))
        AssertNear(Color.Lime, bmp.GetPixel(99, 30))

        Dim gradientMulti As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.GradientMulti, .GradientMultiMode = GradientModeEnum.Horizontal}
        gradientMulti.ColorGradientMulti = New List(Of GradientMultiInfoStruct) From {
            New GradientMultiInfoStruct With {.Color = Color.Red, .Position = 0},
            New GradientMultiInfoStruct With {.Color = Color.Lime, .Position = 0.5F},
            New GradientMultiInfoStruct With {.Color = Color.White, .Position = 1}}
        bmp = Render(gradientMulti)
        AssertNear(Color.Red, bmp.GetPixel(0, 30))
        ' Stops at 0, 0.5 and 1 land near x=0, 50 and 99 of the 100-pixel width.
        AssertNear(Color.Lime, bmp.GetPixel(50, 30))
        AssertNear(Color.White, bmp.GetPixel(99, 30))

        Dim hatch As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Hatch, .HatchForeColor = Color.Red, .HatchBackColor = Color.Yellow}
        bmp = Render(hatch)
        Dim seen As New HashSet(Of Integer)
        For x As Integer = 0 To 99
            For y As Integer = 0 To 59
                seen.Add(bmp.GetPixel(x, y).ToArgb())
            Next
        Next
        ' Every pixel being exactly the fore or the back colour means no smoothing and no blue
        ' background shows through.
        Assert.Equal(New HashSet(Of Integer) From {Color.Red.ToArgb(), Color.Yellow.ToArgb()}, seen)

        Dim texture As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Texture, .TextureImage = RedYellowImage(), .TextureWrapStyle = WrapStylesEnum.Stretch}
        bmp = Render(texture)
        ' Stretched from 20 to 100 pixels, the red half ends near x=50, so x=5 and x=94 lie well
        ' inside each half.
        AssertNear(Color.Red, bmp.GetPixel(5, 30))
        AssertNear(Color.Yellow, bmp.GetPixel(94, 30))
    End Sub

    <Fact>
    Public Sub ZoomFitsTheWholeImageInsideTheSurfaceWithItsAlpha()
        Dim wide As New Bitmap(40, 10)
        Using g As Graphics = Graphics.FromImage(wide)
            g.Clear(Color.Red)
        End Using
        Dim zoomed As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Texture, .TextureImage = wide, .TextureWrapStyle = WrapStylesEnum.Zoom, .AlphaValue = 128}
        Dim bmp As Bitmap = Render(zoomed)
        ' The 40x10 image zooms by the smaller of 100/40 = 2.5 and 60/10 = 6, to 100x25. (50,30)
        ' lies inside the image. (50,5) stays blue, so the image is not placed at the top.
        AssertNear(Color.FromArgb(128, 0, 127), bmp.GetPixel(50, 30), 8)
        Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(50, 5).ToArgb())

        ' Turned upright, the image fits the height of a tall surface.
        wide.RotateFlip(RotateFlipType.Rotate90FlipNone)
        Using lightPanel As New Win.MLightPanel With {.Size = New Size(60, 100), .BackColor = Color.Blue}
            lightPanel.BackColorInfo = zoomed
            bmp = Snapshot(lightPanel)
        End Using
        ' Now 10x40 on a 60x100 surface, the factor is again 2.5, giving 25x100. (30,50) is
        ' covered, and (5,50), to the left of the image, stays blue.
        AssertNear(Color.FromArgb(128, 0, 127), bmp.GetPixel(30, 50), 8)
        Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(5, 50).ToArgb())
    End Sub

    <Fact>
    Public Sub SettingBackColorInfoCopiesRepaintsAndRaisesOnce()
        Using lightPanel As New Win.MLightPanel With {.Size = New Size(20, 20)}
            Dim raised As Integer = 0
            AddHandler lightPanel.BackColorInfoChanged, Sub(sender) raised += 1
            Dim info As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Solid, .ColorSolid = Color.Red}

            lightPanel.BackColorInfo = info
            ' Changing the caller's instance after assignment must not reach the panel. Assigning
            ' Nothing must neither raise the event again nor clear the red fill.
            info.ColorSolid = Color.Lime
            lightPanel.BackColorInfo = Nothing

            Assert.Equal(1, raised)
            Assert.Equal(Color.Red.ToArgb(), Snapshot(lightPanel).GetPixel(10, 10).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub AboutNamesTheRunningApplication()
        ' Under the test host there is no entry assembly, and My.Application.Info falls back to the library.
        Dim app As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), GetType(Win.MLightPanel).Assembly)
        Dim version As Version = app.GetName().Version
        Dim company As String = CType(Attribute.GetCustomAttribute(app, GetType(Reflection.AssemblyCompanyAttribute)), Reflection.AssemblyCompanyAttribute).Company

        ' The expected text is the assembly name, then "v" with the major.minor version, then "by"
        ' and the AssemblyCompany value.
        Assert.Equal(app.GetName().Name & " v" & version.Major & "." & version.Minor & " by " & company, New Win.MLightPanel().About)
    End Sub

    <Fact>
    Public Sub GradientTwoCenteredAndBlendEffectPlaceTheSecondColourInTheMiddle()
        Dim centered As New Win.clsBackColorInfo With {.ColorGradient1 = Color.Red, .ColorGradient2 = Color.Lime, .GradientTwoMode = GradientModeEnum.Centered}
        Dim bmp As Bitmap = Render(centered)
        ' Centered mode puts the second colour at the middle and the first at the corners.
        AssertNear(Color.Lime, bmp.GetPixel(50, 30))
        AssertNear(Color.Red, bmp.GetPixel(0, 0))

        ' A triangular blend with focus 0.5 and scale 1 peaks at the second colour halfway across
        ' and falls back to the first at both ends.
        Dim blended As New Win.clsBackColorInfo With {.ColorGradient1 = Color.Red, .ColorGradient2 = Color.Lime, .GradientTwoMode = GradientModeEnum.Horizontal,
            .GradientTwoEffectBlendEffect = GradientTwoEffectEnum.Triangular, .GradientTwoEffectFocus = 0.5F, .GradientTwoEffectScale = 1}
        bmp = Render(blended)
        AssertNear(Color.Lime, bmp.GetPixel(50, 30))
        AssertNear(Color.Red, bmp.GetPixel(0, 30))
        AssertNear(Color.Red, bmp.GetPixel(99, 30))
    End Sub

    <Fact>
    Public Sub PaintsNothingWithOneStopNoImageOrSuspendedDrawing()
        ' With a single stop, or a texture with no image, the panel is expected to paint nothing,
        ' so its blue BackColor shows untouched.
        Dim oneStop As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.GradientMulti}
        oneStop.ColorGradientMulti = New List(Of GradientMultiInfoStruct) From {New GradientMultiInfoStruct With {.Color = Color.Red, .Position = 0}}
        Dim noImage As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Texture}
        For Each info As Win.clsBackColorInfo In {oneStop, noImage}
            Assert.Equal(Color.Blue.ToArgb(), Render(info).GetPixel(50, 30).ToArgb())
        Next

        ' SuspendDrawing is a state of the panel's own instance, which CopyFrom leaves alone.
        Using lightPanel As New Win.MLightPanel With {.Size = New Size(20, 20), .BackColor = Color.Blue}
            lightPanel.BackColorInfo.SuspendDrawing = True
            Assert.Equal(Color.Blue.ToArgb(), Snapshot(lightPanel).GetPixel(10, 10).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TileWithScaleBelowOneRepeatsTheImage()
        Dim tiled As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.Texture, .TextureImage = RedYellowImage(),
            .TextureWrapStyle = WrapStylesEnum.Tile, .TextureScaleX = 0.5F, .TextureScaleY = 0.5F}

        Dim bmp As Bitmap = Render(tiled)
        ' Scale 0.5 shrinks the 20-pixel image to 10-pixel tiles, red on their first 5 pixels and
        ' yellow on the last 5. So x=2 is red, x=7 yellow and x=12 red again in the second tile.
        ' x=47, being 7 into its tile, is yellow on any row.
        AssertNear(Color.Red, bmp.GetPixel(2, 5))
        AssertNear(Color.Yellow, bmp.GetPixel(7, 5))
        AssertNear(Color.Red, bmp.GetPixel(12, 5))
        AssertNear(Color.Yellow, bmp.GetPixel(47, 45))
    End Sub

End Class
