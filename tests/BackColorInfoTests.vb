''' <summary>
''' Checks clsBackColorInfo on its own, with no panel involved. CopyFrom is expected to take another
''' instance's gradient stops into a list of its own. It should leave every setting as it was when
''' handed Nothing, itself or its own list. Setters given a value out of range are expected to keep
''' the value they had before.
''' </summary>
Public Class BackColorInfoTests

    <Fact>
    Public Sub CopyFromTakesTheStopsIntoItsOwnListAndIgnoresNothingOrItself()
        Dim source As New Win.clsBackColorInfo With {.BackColorType = BackColorTypeEnum.GradientMulti, .AlphaValue = 100}
        source.ColorGradientMulti = New List(Of GradientMultiInfoStruct) From {
            New GradientMultiInfoStruct With {.Color = Color.Red, .Position = 0},
            New GradientMultiInfoStruct With {.Color = Color.Lime, .Position = 1}}
        Dim copy As New Win.clsBackColorInfo

        Assert.True(copy.CopyFrom(source))
        ' A stop added to the source after copying must not show up in the copy, so the copy
        ' cannot share the source's list.
        source.ColorGradientMulti.Add(New GradientMultiInfoStruct With {.Color = Color.Blue, .Position = 1})
        Assert.Equal({Color.Red, Color.Lime}, copy.ColorGradientMulti.Select(Function(colorStop) colorStop.Color.Value))

        Assert.True(copy.CopyFrom(Nothing))
        Assert.Equal(BackColorTypeEnum.GradientMulti, copy.BackColorType)
        Assert.Equal(100, copy.AlphaValue)
        Assert.Equal(2, copy.GradientMultiNbrOfColors())

        ' Handing an instance its own list, or itself, keeps the stops.
        copy.ColorGradientMulti = copy.ColorGradientMulti
        Assert.True(copy.CopyFrom(copy))
        Assert.Equal(2, copy.GradientMultiNbrOfColors())
    End Sub

    <Fact>
    Public Sub OutOfRangeValuesKeepThePreviousOne()
        Dim info As New Win.clsBackColorInfo With {.GradientTwoEffectFocus = 0.3F, .GradientTwoEffectScale = 0.4F,
            .TextureScaleX = 0.6F, .TextureScaleY = 0.7F, .AlphaValue = 90}

        info.GradientTwoEffectFocus = 1.5F
        info.GradientTwoEffectScale = -0.1F
        info.TextureScaleX = 2
        info.TextureScaleY = -1
        ' 256 is one past the 255 that an alpha byte can hold.
        info.AlphaValue = 256

        Assert.Equal({0.3F, 0.4F, 0.6F, 0.7F}, {info.GradientTwoEffectFocus, info.GradientTwoEffectScale, info.TextureScaleX, info.TextureScaleY})
        Assert.Equal(90, info.AlphaValue)
    End Sub

End Class
