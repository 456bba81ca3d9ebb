' Stores the settings for one background, painted as a solid color, a two-color gradient, a
' multi-stop gradient, a hatch or a texture, and paints it onto a Graphics surface. The property
' setters hold each value and range-check some of them; the constructor seeds defaults through
' those setters. Both FillBackGround overloads branch on BackColorType, build the matching GDI+
' brush or image call from the stored values, and fill the rectangle they are given. The
' multi-stop colors live in one list that the Friend index-based helpers edit in place. CopyFrom
' duplicates another instance, and the description lists give names in enum order.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D

Namespace Win

    ''' <summary>
    ''' Nothing here raises an event or repaints by itself. Each FillBackGround call reads the
    ''' current property values, so a change shows only on the next paint.
    ''' </summary>
    Public Class clsBackColorInfo


#Region " MEMBERS VARIABLE DECLARATIONS, CONSTANTS "

        ''' <summary>
        ''' This caps the multi-stop list only through GradientMultiCanAddColor.
        ''' GradientMultiAddColor accepts any count, so the limit holds only where a caller checks
        ''' first.
        ''' </summary>
        Private Const _MaximumGradientColors As Integer = 50

#End Region

#Region " ENUMS "

        ''' <summary>
        ''' The first four styles are drawn with DrawImage into a rectangle from GetImageRect. The
        ''' four Tile styles are drawn with a TextureBrush that repeats the image and uses the scale
        ''' factors.
        ''' </summary>
        Public Enum WrapStylesEnum
            Normal
            Stretch
            Center
            Zoom
            Tile
            TileFlipX
            TileFlipY
            TileFlipXY
        End Enum

        ''' <summary>
        ''' The first four values map one to one onto LinearGradientMode. Centered uses a path
        ''' gradient over the rectangle instead, so it never reaches the linear brush.
        ''' </summary>
        Public Enum GradientModeEnum
            Horizontal
            Vertical
            ForwardDiagonal
            BackwardDiagonal
            Centered
        End Enum

        ''' <summary>
        ''' This selects which group of properties FillBackGround reads. The settings of the other
        ''' groups are kept unchanged while they are not used.
        ''' </summary>
        Public Enum BackColorTypeEnum
            Solid
            GradientTwo
            GradientMulti
            Hatch
            Texture
        End Enum

        ''' <summary>
        ''' With None, the linear brush keeps its default even blend from the first color to the
        ''' second.
        ''' </summary>
        Public Enum GradientTwoEffectEnum
            None
            Triangular
            SigmaBell
        End Enum

#End Region

#Region " STRUCT "
        ''' <summary>
        ''' Both fields are nullable, so the empty value returned by GradientMultiGetValues on a bad
        ''' index has neither a color nor a position. The add and change helpers always set both.
        ''' </summary>
        Public Structure GradientMultiInfoStruct
            ''' <summary>
            ''' This is stored and copied but not read when painting, because FillBackGround spaces
            ''' the stops evenly by their index.
            ''' </summary>
            Dim Position As Single?
            Dim Color As Color?
        End Structure
#End Region

#Region " MEMBER VARIABLES DECLARATIONS "

        Private _BackColorType As BackColorTypeEnum


        Private _ColorSolid As Color


        Private _ColorGradient1 As Color
        Private _ColorGradient2 As Color

        Private _GradientTwoEffectBlendEffect As GradientTwoEffectEnum
        Private _GradientTwoEffectFocus As Single
        Private _GradientTwoEffectScale As Single
        Private _GradientTwoMode As GradientModeEnum

        Private _GradientMultiMode As GradientModeEnum
        ''' <summary>
        ''' The constructor creates this list once. The property setter can later swap in a caller's
        ''' list, and CopyFrom refills it in place.
        ''' </summary>
        Private _ColorGradientMulti As List(Of GradientMultiInfoStruct)
        Private _HatchHatchStyle As HatchStyle

        Private _HatchForeColor As Color
        Private _HatchBackColor As Color

        Private _TextureImage As Image
        Private _TextureWrapStyle As WrapStylesEnum
        Private _TextureScaleX As Single
        Private _TextureScaleY As Single

        ''' <summary>
        ''' This alpha replaces the alpha channel of every color when painting, and it scales image
        ''' opacity for the non-tiled texture styles.
        ''' </summary>
        Private _AlphaValue As Integer
        ''' <summary>
        ''' Only the PaintEventArgs overload of FillBackGround checks this flag. The design-time
        ''' preview ignores it.
        ''' </summary>
        Private _SuspendDrawing As Boolean

#End Region

#Region " PROPERTIES DEFINITIONS "

        Public Property BackColorType As BackColorTypeEnum
            Get
                Return _BackColorType
            End Get
            Set(whatValue As BackColorTypeEnum)
                Try
                    _BackColorType = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property ColorSolid As Color
            Get
                Return _ColorSolid
            End Get
            Set(whatValue As Color)
                Try
                    _ColorSolid = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property ColorGradient1 As Color
            Get
                Return _ColorGradient1
            End Get
            Set(whatValue As Color)
                Try
                    _ColorGradient1 = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property ColorGradient2 As Color
            Get
                Return _ColorGradient2
            End Get
            Set(whatValue As Color)
                Try
                    _ColorGradient2 = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property GradientTwoMode As GradientModeEnum
            Get
                Return _GradientTwoMode
            End Get
            Set(whatValue As GradientModeEnum)
                Try
                    _GradientTwoMode = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property GradientTwoEffectBlendEffect As GradientTwoEffectEnum
            Get
                Return _GradientTwoEffectBlendEffect
            End Get
            Set(whatValue As GradientTwoEffectEnum)
                Try
                    _GradientTwoEffectBlendEffect = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property GradientTwoEffectFocus As Single
            Get
                Return _GradientTwoEffectFocus
            End Get
            Set(whatValue As Single)
                ' Values outside 0 to 1 are dropped without an error, so the old focus stays. This
                ' matches the range that the GDI+ blend-shape methods accept.
                If whatValue >= 0.0F And whatValue <= 1.0F Then _GradientTwoEffectFocus = whatValue
            End Set
        End Property

        Public Property GradientTwoEffectScale As Single
            Get
                Return _GradientTwoEffectScale
            End Get
            Set(whatValue As Single)
                ' Same rule as the focus: 1.5 is ignored and the previous scale is kept.
                If whatValue >= 0.0F And whatValue <= 1.0F Then _GradientTwoEffectScale = whatValue
            End Set
        End Property

        Public Property GradientMultiMode As GradientModeEnum
            Get
                Return _GradientMultiMode
            End Get
            Set(whatValue As GradientModeEnum)
                Try
                    _GradientMultiMode = whatValue
                Catch
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Friend access lets editors in the same assembly read the cap without changing it.
        ''' </summary>
        Friend ReadOnly Property GradientMultiMaxColors As Integer
            Get
                Return _MaximumGradientColors
            End Get
        End Property

        ''' <summary>
        ''' This makes the designer serializer write the stops held in the list rather than
        ''' assigning a new list object.
        ''' </summary>
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
        Public Property ColorGradientMulti As List(Of GradientMultiInfoStruct)
            Get
                Return _ColorGradientMulti
            End Get
            Set(whatValue As List(Of GradientMultiInfoStruct))
                ' A Nothing value, or the list already stored, is ignored and the current stops
                ' stay. Otherwise the given list replaces the stored one by reference, so later
                ' changes the caller makes to it are seen here.
                Try
                    If whatValue IsNot Nothing AndAlso whatValue IsNot _ColorGradientMulti Then
                        _ColorGradientMulti.Clear()
                        _ColorGradientMulti = whatValue
                    End If
                Catch
                End Try
            End Set
        End Property

        Public Property HatchHatchStyle As HatchStyle
            Get
                Return _HatchHatchStyle
            End Get
            Set(whatValue As HatchStyle)
                Try
                    _HatchHatchStyle = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property HatchForeColor As Color
            Get
                Return _HatchForeColor
            End Get
            Set(whatValue As Color)
                Try
                    _HatchForeColor = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property HatchBackColor As Color
            Get
                Return _HatchBackColor
            End Get
            Set(whatValue As Color)
                _HatchBackColor = whatValue
            End Set
        End Property

        Public Property TextureImage As Image
            Get
                Return _TextureImage
            End Get
            Set(whatValue As Image)
                Try
                    _TextureImage = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property TextureWrapStyle As WrapStylesEnum
            Get
                Return _TextureWrapStyle
            End Get
            Set(whatValue As WrapStylesEnum)
                _TextureWrapStyle = whatValue
            End Set
        End Property

        Public Property TextureScaleX As Single
            Get
                Return _TextureScaleX
            End Get
            Set(whatValue As Single)
                Try
                    ' Scale factors are above 0 and at most 1, so a tile can be shrunk but not
                    ' enlarged. For example, 0.2 draws each tile at one fifth of the image size.
                    If whatValue > 0.0F And whatValue <= 1.0F Then _TextureScaleX = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property TextureScaleY As Single
            Get
                Return _TextureScaleY
            End Get
            Set(whatValue As Single)
                Try
                    If whatValue > 0.0F And whatValue <= 1.0F Then _TextureScaleY = whatValue
                Catch
                End Try
            End Set
        End Property

        Public Property AlphaValue As Integer
            Get
                Return _AlphaValue
            End Get
            Set(whatValue As Integer)
                ' Out-of-range values are ignored. For example, 300 leaves the alpha as it was,
                ' and 128 paints every color at about half opacity.
                If whatValue >= 0 And whatValue <= 255 Then _AlphaValue = whatValue
            End Set
        End Property

        Public Property SuspendDrawing As Boolean
            Get
                Return _SuspendDrawing
            End Get
            Set(whatValue As Boolean)
                _SuspendDrawing = whatValue
            End Set
        End Property

#End Region

#Region " METHODS SUPER NEW() "

        ''' <summary>
        ''' Most defaults go through the property setters so their range checks apply. A new
        ''' instance paints a vertical gradient from the system Control color to white.
        ''' </summary>
        Public Sub New()
            Try
                SuspendDrawing = False

                ' The field starts at 0, which would paint fully transparent, so it is set to
                ' opaque first.
                AlphaValue = 255

                BackColorType = BackColorTypeEnum.GradientTwo
                ColorSolid = Color.FromKnownColor(KnownColor.Control)
                ColorGradient1 = Color.FromKnownColor(KnownColor.Control)
                ColorGradient2 = Color.White

                GradientTwoEffectBlendEffect = GradientTwoEffectEnum.None
                GradientTwoEffectFocus = 0.5F
                GradientTwoEffectScale = 0.5F

                ' The list field is assigned directly because the property setter clears the
                ' current list first. That would throw on Nothing, the exception would be
                ' swallowed, and the list would stay unset.
                _ColorGradientMulti = New List(Of GradientMultiInfoStruct)

                GradientTwoMode = GradientModeEnum.Vertical
                GradientMultiMode = GradientModeEnum.Vertical

                HatchHatchStyle = System.Drawing.Drawing2D.HatchStyle.Cross
                HatchForeColor = Color.Black
                HatchBackColor = Color.WhiteSmoke

                TextureImage = Nothing
                TextureWrapStyle = WrapStylesEnum.Stretch
                ' Both scales must be set here, because a scale field left at 0 could never pass
                ' the setter's check later.
                TextureScaleX = 0.2F
                TextureScaleY = 0.2F

            Catch ex As Exception
                ' Any failure while setting defaults shows a message box rather than stopping
                ' construction, so the instance can come out with only some defaults set.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Problem in New method")
            End Try


        End Sub

#End Region

#Region " METHODS PUBLIC "

        ''' <summary>
        ''' True as soon as one stop exists, but FillBackGround needs at least two stops to draw
        ''' anything.
        ''' </summary>
        Public Function GradientMultiHasColors() As Boolean
            Try
                Return _ColorGradientMulti.Count > 0
            Catch

                Return False
            End Try
        End Function

        Public Function GradientMultiNbrOfColors() As Integer
            Try
                Return _ColorGradientMulti.Count
            Catch

                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Returns False when either index is out of range. The second index is read before
        ''' anything is written, so a failed swap leaves the list unchanged. Swapping an index with
        ''' itself returns True.
        ''' </summary>
        Friend Function GradientMultiSwapColors(ByVal whatIndex1 As Integer, ByVal whatIndex2 As Integer) As Boolean
            Try
                Dim temp As GradientMultiInfoStruct

                With _ColorGradientMulti
                    temp = .Item(whatIndex1)
                    .Item(whatIndex1) = .Item(whatIndex2)
                    .Item(whatIndex2) = temp
                End With

                Return True
            Catch

                Return False
            End Try
        End Function

        ''' <summary>
        ''' An out-of-range index returns an empty structure whose Color and Position both have no
        ''' value. Callers must check HasValue before using them.
        ''' </summary>
        Friend Function GradientMultiGetValues(ByVal whatColorIndex As Integer) As GradientMultiInfoStruct
            Try
                Return _ColorGradientMulti.Item(whatColorIndex)
            Catch

                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Replaces the whole entry at the index with the new color and position. An out-of-range
        ''' index returns False and adds nothing.
        ''' </summary>
        Friend Function GradientMultiChangeValues(ByVal whatColorIndex As Integer, ByVal whatColor As Color, ByVal whatPosition As Single) As Boolean
            Dim temp As GradientMultiInfoStruct
            Try
                temp.Color = whatColor
                temp.Position = whatPosition

                _ColorGradientMulti.Item(whatColorIndex) = temp

                Return True
            Catch

                Return False
            End Try
        End Function

        ''' <summary>
        ''' With 50 stops stored this returns False, and with 49 it returns True.
        ''' </summary>
        Friend Function GradientMultiCanAddColor() As Boolean
            Try
                Return _ColorGradientMulti.Count < GradientMultiMaxColors
            Catch

                Return False
            End Try
        End Function


        ''' <summary>
        ''' The new stop is appended at the end, so it is painted last in the gradient whatever
        ''' position it is given.
        ''' </summary>
        Friend Function GradientMultiAddColor(ByVal whatColor As Color, ByVal whatPosition As Single) As Boolean
            Dim temp As GradientMultiInfoStruct
            Try
                temp.Color = whatColor
                temp.Position = whatPosition
                _ColorGradientMulti.Add(temp)

                Return True
            Catch

                Return False
            End Try
        End Function

        ''' <summary>
        ''' Later stops move down by one index. An out-of-range index returns False.
        ''' </summary>
        Friend Function GradientMultiRemoveColor(ByVal whatColorIndex As Integer) As Boolean
            Try
                _ColorGradientMulti.RemoveAt(whatColorIndex)

                Return True
            Catch

                Return False
            End Try
        End Function

        ''' <summary>
        ''' The Catch has no Return, so a failure falls through to the Function's default value of
        ''' False.
        ''' </summary>
        Friend Function GradientMultiRemoveAllColors() As Boolean
            Try
                _ColorGradientMulti.Clear()

                Return True
            Catch
            End Try
        End Function

        ''' <summary>
        ''' This is the runtime painter. It fills only rect on e.Graphics, and every brush it
        ''' creates is released by its Using block before the method returns.
        ''' </summary>
        Public Sub FillBackGround(ByRef e As PaintEventArgs, ByVal rect As System.Drawing.Rectangle)
            Try
                With Me

                    ' A suspended instance returns before any brush is made, so the area is left
                    ' as it was painted before.
                    If .SuspendDrawing Then Exit Sub

                    Select Case .BackColorType
                        Case BackColorTypeEnum.Solid
                            ' FromArgb keeps the RGB of ColorSolid and swaps in AlphaValue. For
                            ' example, opaque red with AlphaValue 64 becomes red at a quarter
                            ' opacity.
                            Dim solidColor As Color = Color.FromArgb(.AlphaValue, .ColorSolid)
                            Using _sb As New SolidBrush(solidColor)
                                e.Graphics.FillRectangle(_sb, rect)
                            End Using

                        Case BackColorTypeEnum.GradientTwo
                            Dim gradientColor1 As Color = Color.FromArgb(.AlphaValue, .ColorGradient1)
                            Dim gradientColor2 As Color = Color.FromArgb(.AlphaValue, .ColorGradient2)

                            ' The blend shapes exist only on the linear brush, so the effect
                            ' settings are ignored in Centered mode.
                            If .GradientTwoMode <> GradientModeEnum.Centered Then
                                Using _grBrush As New LinearGradientBrush(rect, gradientColor1, gradientColor2, .GetLinearGradientModeValue(.GradientTwoMode))
                                    Select Case .GradientTwoEffectBlendEffect
                                        Case GradientTwoEffectEnum.Triangular
                                            ' Focus places the peak of the second color along the
                                            ' gradient (0.5 is the middle), and scale sets how
                                            ' much of that color is reached at the peak.
                                            _grBrush.SetBlendTriangularShape(.GradientTwoEffectFocus, .GradientTwoEffectScale)

                                        Case GradientTwoEffectEnum.SigmaBell
                                            _grBrush.SetSigmaBellShape(.GradientTwoEffectFocus, .GradientTwoEffectScale)
                                    End Select

                                    e.Graphics.FillRectangle(_grBrush, rect)
                                End Using
                            Else
                                ' For a path gradient, position 0 is the rectangle's edge and
                                ' position 1 is its center, so ColorGradient1 is at the border and
                                ' ColorGradient2 at the middle.
                                Dim colorBlend As New ColorBlend(2)

                                With colorBlend
                                    .Colors = New Color() {gradientColor1, gradientColor2}
                                    .Positions(0) = 0.0F
                                    .Positions(1) = 1.0F
                                End With

                                Using _gp As New GraphicsPath()
                                    _gp.AddRectangle(rect)
                                    Using _grBrush As New PathGradientBrush(_gp)
                                        _grBrush.InterpolationColors = colorBlend
                                        e.Graphics.FillPath(_grBrush, _gp)
                                    End Using
                                End Using
                            End If

                        Case BackColorTypeEnum.GradientMulti
                            With Me
                                ' The list is read directly, and each stop's nullable Color is
                                ' converted. A stop without a color makes the conversion throw,
                                ' which ends in the message box below.
                                Dim _colorsCount As Integer = ._ColorGradientMulti.Count

                                ' One stop cannot form a blend, so with zero or one stop nothing
                                ' is drawn.
                                If _colorsCount > 1 Then
                                    Dim colorBlend As New ColorBlend(_colorsCount)

                                    For i As Integer = 0 To _colorsCount - 1
                                        colorBlend.Colors(i) = Color.FromArgb(.AlphaValue, CType(._ColorGradientMulti.Item(i).Color, Color))
                                        ' Stops are spread evenly by index: with 3 stops, i / 2
                                        ' gives positions 0, 0.5 and 1. Dividing two Integers with
                                        ' / produces a Double here, so the result is not
                                        ' truncated.
                                        colorBlend.Positions(i) = CSng(i / (_colorsCount - 1))
                                    Next

                                    If .GradientMultiMode <> GradientModeEnum.Centered Then
                                        ' The two black colors only satisfy the constructor.
                                        ' Setting InterpolationColors replaces them with the whole
                                        ' blend.
                                        Using _grBrush As New LinearGradientBrush(rect, Drawing.Color.Black, Drawing.Color.Black, .GetLinearGradientModeValue(.GradientMultiMode))
                                            _grBrush.InterpolationColors = colorBlend
                                            e.Graphics.FillRectangle(_grBrush, rect)
                                        End Using
                                    Else
                                        Using _gp As New GraphicsPath()
                                            _gp.AddRectangle(rect)
                                            Using _grBrush As New PathGradientBrush(_gp)
                                                _grBrush.InterpolationColors = colorBlend
                                                e.Graphics.FillPath(_grBrush, _gp)
                                            End Using
                                        End Using
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End With

                        Case BackColorTypeEnum.Hatch
                            Dim _foreColor As Color = Color.FromArgb(.AlphaValue, .HatchForeColor)
                            Dim _backColor As Color = Color.FromArgb(.AlphaValue, .HatchBackColor)

                            Using _hb As New HatchBrush(.HatchHatchStyle, _foreColor, _backColor)
                                e.Graphics.FillRectangle(_hb, rect)
                            End Using

                        Case BackColorTypeEnum.Texture
                            ' A texture background with no image leaves the area unpainted.
                            If .TextureImage Is Nothing Then
                                Exit Sub
                            Else
                                Select Case .TextureWrapStyle
                                    Case WrapStylesEnum.Normal, WrapStylesEnum.Stretch, WrapStylesEnum.Center, WrapStylesEnum.Zoom
                                        Dim _imageAttr As New System.Drawing.Imaging.ImageAttributes
                                        Dim colorMatrix As New System.Drawing.Imaging.ColorMatrix()
                                        ' Matrix33 multiplies each pixel's alpha. AlphaValue 255
                                        ' gives 1.0 and keeps the image opaque, while 51 gives
                                        ' 0.2.
                                        colorMatrix.Matrix33 = CSng(.AlphaValue / 255)
                                        _imageAttr.SetColorMatrix(colorMatrix)
                                        ' Only the size of rect is used. Normal, Center and Zoom
                                        ' positions are measured from the Graphics origin, so the
                                        ' image lines up with rect only when rect starts at 0,0.
                                        Dim _rect As System.Drawing.Rectangle = GetImageRect(rect, .TextureImage, .TextureWrapStyle)
                                        ' The whole source image, in pixels, is scaled into the
                                        ' target rectangle, so Stretch can distort it while Zoom
                                        ' keeps its proportions.
                                        e.Graphics.DrawImage(.TextureImage, _rect, 0, 0, .TextureImage.Width, .TextureImage.Height, GraphicsUnit.Pixel, _imageAttr)
                                        _imageAttr.Dispose()

                                    Case Else
                                        ' Only the four Tile styles reach this branch, and each
                                        ' maps to the WrapMode of the same name.
                                        Dim _wrapMode As WrapMode

                                        Select Case .TextureWrapStyle
                                            Case WrapStylesEnum.Tile
                                                _wrapMode = Drawing.Drawing2D.WrapMode.Tile

                                            Case WrapStylesEnum.TileFlipX
                                                _wrapMode = Drawing.Drawing2D.WrapMode.TileFlipX

                                            Case WrapStylesEnum.TileFlipY
                                                _wrapMode = Drawing.Drawing2D.WrapMode.TileFlipY

                                            Case WrapStylesEnum.TileFlipXY
                                                _wrapMode = Drawing.Drawing2D.WrapMode.TileFlipXY
                                        End Select

                                        Using _tb As New TextureBrush(.TextureImage, _wrapMode)
                                            ' The scale is applied to the brush transform, so
                                            ' tiles shrink but still start from the brush origin.
                                            _tb.ScaleTransform(.TextureScaleX, .TextureScaleY)
                                            e.Graphics.FillRectangle(_tb, rect)
                                        End Using
                                End Select
                            End If
                    End Select
                End With

            Catch ex As Exception
                ' Paint errors are shown to the user rather than passed on, so a failing paint
                ' raises a dialog on each repaint.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "FillBackGround method of the BackColorInfo")
            End Try
        End Sub

        ''' <summary>
        ''' This design-time preview draws into e.Bounds with the same brush logic as the runtime
        ''' overload. It has no SuspendDrawing check.
        ''' </summary>
        Friend Sub FillBackGround(ByRef e As System.Drawing.Design.PaintValueEventArgs)
            Try
                Dim _rect As System.Drawing.Rectangle = e.Bounds

                With Me

                    Select Case .BackColorType
                        Case BackColorTypeEnum.Solid
                            Dim solidColor As Color = Color.FromArgb(.AlphaValue, .ColorSolid)
                            Using _sb As New SolidBrush(solidColor)
                                e.Graphics.FillRectangle(_sb, _rect)
                            End Using

                        Case BackColorTypeEnum.GradientTwo
                            Dim gradientColor1 As Color = Color.FromArgb(.AlphaValue, .ColorGradient1)
                            Dim gradientColor2 As Color = Color.FromArgb(.AlphaValue, .ColorGradient2)

                            If .GradientTwoMode <> GradientModeEnum.Centered Then
                                Using _grBrush As New LinearGradientBrush(_rect, gradientColor1, gradientColor2, .GetLinearGradientModeValue(.GradientTwoMode))
                                    Select Case .GradientTwoEffectBlendEffect
                                        Case GradientTwoEffectEnum.Triangular
                                            _grBrush.SetBlendTriangularShape(.GradientTwoEffectFocus, .GradientTwoEffectScale)

                                        Case GradientTwoEffectEnum.SigmaBell
                                            _grBrush.SetSigmaBellShape(.GradientTwoEffectFocus, .GradientTwoEffectScale)
                                    End Select

                                    e.Graphics.FillRectangle(_grBrush, _rect)
                                End Using
                            Else
                                Dim colorBlend As New ColorBlend(2)

                                With colorBlend
                                    .Colors = New Color() {gradientColor1, gradientColor2}
                                    .Positions(0) = 0.0F
                                    .Positions(1) = 1.0F
                                End With

                                Using _gp As New GraphicsPath()
                                    _gp.AddRectangle(_rect)

                                    Using _grBrush As New PathGradientBrush(_gp)
                                        _grBrush.InterpolationColors = colorBlend
                                        e.Graphics.FillPath(_grBrush, _gp)
                                    End Using
                                End Using
                            End If

                        Case BackColorTypeEnum.GradientMulti
                            With Me
                                Dim _colorsCount As Integer = ._ColorGradientMulti.Count

                                ' As at runtime, fewer than two stops leave the preview empty.
                                If _colorsCount > 1 Then
                                    Dim colorBlend As New ColorBlend(_colorsCount)

                                    For i As Integer = 0 To _colorsCount - 1
                                        colorBlend.Colors(i) = Color.FromArgb(.AlphaValue, CType(._ColorGradientMulti.Item(i).Color, Color))
                                        colorBlend.Positions(i) = CSng(i / (_colorsCount - 1))
                                    Next

                                    If .GradientMultiMode <> GradientModeEnum.Centered Then
                                        Using _grBrush As New LinearGradientBrush(_rect, Drawing.Color.Black, Drawing.Color.Black, .GetLinearGradientModeValue(.GradientMultiMode))
                                            _grBrush.InterpolationColors = colorBlend

                                            e.Graphics.FillRectangle(_grBrush, _rect)
                                        End Using
                                    Else
                                        Using _gp As New GraphicsPath()
                                            _gp.AddRectangle(_rect)

                                            Using _grBrush As New PathGradientBrush(_gp)
                                                _grBrush.InterpolationColors = colorBlend

                                                e.Graphics.FillPath(_grBrush, _gp)
                                            End Using
                                        End Using
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End With

                        Case BackColorTypeEnum.Hatch
                            Dim _foreColor As Color = Color.FromArgb(.AlphaValue, .HatchForeColor)
                            Dim _backColor As Color = Color.FromArgb(.AlphaValue, .HatchBackColor)

                            Using _hb As New HatchBrush(.HatchHatchStyle, _foreColor, _backColor)

                                e.Graphics.FillRectangle(_hb, _rect)
                            End Using

                        Case BackColorTypeEnum.Texture

                            If .TextureImage Is Nothing Then
                                Exit Sub
                            Else
                                ' The preview always stretches the whole image over the bounds.
                                ' Wrap style, scale and alpha are not applied.
                                e.Graphics.DrawImage(.TextureImage, _rect, 0, 0, .TextureImage.Width, .TextureImage.Height, GraphicsUnit.Pixel)
                            End If
                    End Select
                End With

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "FillBackGround method of BackColorInfo")
            End Try
        End Sub

        ''' <summary>
        ''' Copies every setting from whatBackColorInfo. Nothing, or this instance itself, returns
        ''' True and leaves this instance unchanged. A failure returns False, and some settings may
        ''' already have been copied.
        ''' </summary>
        Public Function CopyFrom(ByVal whatBackColorInfo As clsBackColorInfo) As Boolean
            Dim originalStructure As GradientMultiInfoStruct
            Try

                ' Returning early for Me also stops the list below from being cleared and then
                ' read while empty.
                If whatBackColorInfo Is Nothing OrElse whatBackColorInfo Is Me Then Return True

                With whatBackColorInfo
                    ' Each value goes through this instance's setters. Values already valid in the
                    ' source pass their range checks unchanged.
                    Me.AlphaValue = .AlphaValue

                    Me.BackColorType = .BackColorType

                    Me.ColorSolid = .ColorSolid

                    Me.ColorGradient1 = .ColorGradient1
                    Me.ColorGradient2 = .ColorGradient2

                    Me.GradientTwoMode = .GradientTwoMode
                    Me.GradientMultiMode = .GradientMultiMode

                    Me.GradientTwoEffectBlendEffect = .GradientTwoEffectBlendEffect
                    Me.GradientTwoEffectFocus = .GradientTwoEffectFocus
                    Me.GradientTwoEffectScale = .GradientTwoEffectScale

                    Me.HatchHatchStyle = .HatchHatchStyle
                    Me.HatchForeColor = .HatchForeColor
                    Me.HatchBackColor = .HatchBackColor

                    If Not .TextureImage Is Nothing Then
                        ' A new Bitmap gives this instance its own copy of the pixels, so the two
                        ' instances do not share one Image object.
                        Me.TextureImage = New Bitmap(.TextureImage)
                    Else
                        Me.TextureImage = Nothing
                    End If

                    Me.TextureWrapStyle = .TextureWrapStyle
                    Me.TextureScaleX = .TextureScaleX
                    Me.TextureScaleY = .TextureScaleY

                    ' This instance keeps its own list object. The stops are structures, so each
                    ' Add copies the entry, and later edits to the source's stops do not appear
                    ' here.
                    Me._ColorGradientMulti.Clear()

                    For Each originalStructure In ._ColorGradientMulti
                        _ColorGradientMulti.Add(originalStructure)
                    Next
                End With

                Return True
            Catch

                Return False
            End Try
        End Function

#End Region

#Region " METHODS FRIEND "

        ''' <summary>
        ''' The names follow GradientModeEnum's declared order, so a list index converts directly to
        ''' the enum value: index 4 is Centered.
        ''' </summary>
        Friend Function GetGradientModesDescriptions() As List(Of String)
            Dim _list As New List(Of String)

            With _list
                .Add("Horizontal")
                .Add("Vertical")
                .Add("ForwardDiagonal")
                .Add("BackwardDiagonal")
                .Add("Centered")
            End With

            Return _list
        End Function

        ''' <summary>
        ''' Centered has no linear equivalent and falls to Case Else, which returns Vertical. Both
        ''' painters call this only for modes other than Centered.
        ''' </summary>
        Friend Function GetLinearGradientModeValue(ByVal gradientModeValue As GradientModeEnum) As LinearGradientMode
            Select Case gradientModeValue
                Case GradientModeEnum.Horizontal
                    Return LinearGradientMode.Horizontal
                Case GradientModeEnum.Vertical
                    Return LinearGradientMode.Vertical
                Case GradientModeEnum.ForwardDiagonal
                    Return LinearGradientMode.ForwardDiagonal
                Case GradientModeEnum.BackwardDiagonal
                    Return LinearGradientMode.BackwardDiagonal
                Case Else
                    Return LinearGradientMode.Vertical
            End Select
        End Function

        ''' <summary>
        ''' The order matches GradientTwoEffectEnum, from None at 0 to SigmaBell at 2.
        ''' </summary>
        Friend Function GetGradientTwoEffectModesDescriptions() As List(Of String)
            Dim _list As New List(Of String)

            With _list
                .Add("None")
                .Add("Triangular")
                .Add("SigmaBell")
            End With

            Return _list
        End Function

        ''' <summary>
        ''' The 53 names follow the HatchStyle values 0 to 52 in order, so the index of a name can
        ''' be cast to HatchStyle. Cross is at index 4.
        ''' </summary>
        Friend Function GetHatchStyleDescriptions() As List(Of String)
            Dim _list As New List(Of String)

            With _list
                .Add("Horizontal")
                .Add("Vertical")
                .Add("ForwardDiagonal")
                .Add("BackwardDiagonal")
                .Add("Cross")
                .Add("DiagonalCross")
                .Add("Percent05")
                .Add("Percent10")
                .Add("Percent20")
                .Add("Percent25")
                .Add("Percent30")
                .Add("Percent40")
                .Add("Percent50")
                .Add("Percent60")
                .Add("Percent70")
                .Add("Percent75")
                .Add("Percent80")
                .Add("Percent90")
                .Add("LightDownwardDiagonal")
                .Add("LightUpwardDiagonal")
                .Add("DarkDownwardDiagonal")
                .Add("DarkUpwardDiagonal")
                .Add("WideDownwardDiagonal")
                .Add("WideUpwardDiagonal")
                .Add("LightVertical")
                .Add("LightHorizontal")
                .Add("NarrowVertical")
                .Add("NarrowHorizontal")
                .Add("DarkVertical")
                .Add("DarkHorizontal")
                .Add("DashedDownwardDiagonal")
                .Add("DashedUpwardDiagonal")
                .Add("DashedHorizontal")
                .Add("DashedVertical")
                .Add("SmallConfetti")
                .Add("LargeConfetti")
                .Add("ZigZag")
                .Add("Wave")
                .Add("DiagonalBrick")
                .Add("HorizontalBrick")
                .Add("Weave")
                .Add("Plaid")
                .Add("Divot")
                .Add("DottedGrid")
                .Add("DottedDiamond")
                .Add("Shingle")
                .Add("Trellis")
                .Add("Sphere")
                .Add("SmallGrid")
                .Add("SmallCheckerBoard")
                .Add("LargeCheckerBoard")
                .Add("OutlinedDiamond")
                .Add("SolidDiamond")
            End With

            Return _list
        End Function

        ''' <summary>
        ''' The order matches WrapStylesEnum, so index 4 is Tile and 7 is TileFlipXY.
        ''' </summary>
        Friend Function GetWrapStylesDescriptions() As List(Of String)
            Dim _list As New List(Of String)

            With _list
                .Add("Normal")
                .Add("Stretch")
                .Add("Center")
                .Add("Zoom")
                .Add("Tile")
                .Add("TileFlipX")
                .Add("TileFlipY")
                .Add("TileFlipXY")
            End With

            Return _list
        End Function

#End Region

#Region " METHODS PRIVATE "

        ''' <summary>
        ''' Returns the destination for the four non-tiled styles based on the surface size alone.
        ''' The Tile styles fall through the Select and get an empty rectangle.
        ''' </summary>
        Private Function GetImageRect(ByVal rectSurface As System.Drawing.Rectangle,
                                      ByVal img As Image,
                                      ByVal wrapStyle As WrapStylesEnum) As System.Drawing.Rectangle
            Dim w = rectSurface.Width
            Dim h = rectSurface.Height
            Dim rect As New System.Drawing.Rectangle

            Select Case wrapStyle
                Case WrapStylesEnum.Normal
                    ' Normal draws the image at its own pixel size from the top-left corner, and
                    ' it is clipped if the surface is smaller.
                    rect.X = 0
                    rect.Y = 0
                    rect.Width = img.Width
                    rect.Height = img.Height

                Case WrapStylesEnum.Stretch
                    rect.X = 0
                    rect.Y = 0
                    rect.Width = w
                    rect.Height = h

                Case WrapStylesEnum.Center
                    ' The image is centered at its own size. A 100x50 image on a 400x300 surface
                    ' gets X 150 and Y 125, and a larger image gets negative offsets and is cut on
                    ' both sides.
                    rect.Width = img.Width
                    rect.Height = img.Height
                    rect.X = CInt((w / 2) - (img.Width / 2))
                    rect.Y = CInt((h) / 2 - (img.Height / 2))

                Case WrapStylesEnum.Zoom
                    Dim _surfaceRatio As Single
                    Dim _ratio As Single

                    ' The image's aspect ratio decides which side of the surface is matched. For a
                    ' 200x100 image (ratio 2) on a 400x150 surface, w/h is above the ratio, so the
                    ' height stays 150, the width becomes 300 and X is 50.
                    _ratio = CSng(img.Width / img.Height)

                    ' Above 1 the image is wider than tall, and the width-to-height ratios are
                    ' compared.
                    If _ratio > 1.0F Then
                        _surfaceRatio = CSng(w / h)

                        If _surfaceRatio > _ratio Then
                            rect.Height = h
                            rect.Width = CInt(h * _ratio)
                            rect.X = CInt(((w) - (rect.Width)) / 2)
                            rect.Y = 0
                        Else
                            ' For a 200x100 image on a 100x150 surface, w/h is below the ratio, so
                            ' the width stays 100, the height becomes 50 and Y is 50.
                            rect.Width = (w)
                            rect.Height = CInt(w * (1 / _ratio))
                            rect.X = 0
                            rect.Y = CInt(((h) - (rect.Height)) / 2)
                        End If

                    ElseIf _ratio < 1.0F Then
                        ' A tall image compares h/w with its own h/w instead. For a 100x200 image
                        ' (ratio 0.5) on a 300x200 surface, h/w is below 2, so the height stays
                        ' 200, the width becomes 100 and X is 100.
                        _surfaceRatio = CSng((h) / (w))

                        ' Here the surface is taller relative to the image. A 100x200 image on a
                        ' 100x400 surface has h/w 4, which is above 2, so the width stays 100, the
                        ' height becomes 200 and Y is 100.
                        If _surfaceRatio > 1 / _ratio Then
                            rect.Width = (w)
                            rect.Height = CInt(w * (1 / _ratio))
                            rect.X = 0
                            rect.Y = CInt(((h) - (rect.Height)) / 2)
                        Else
                            rect.Height = (h)
                            rect.Width = CInt(h * _ratio)
                            rect.X = CInt(((w) - (rect.Width)) / 2)
                            rect.Y = 0
                        End If
                    Else
                        ' A square image has ratio 1 and fills the whole surface, so it is
                        ' stretched when the surface is not square.
                        rect.Width = w
                        rect.Height = h
                        rect.X = 0
                        rect.Y = 0
                    End If
            End Select

            Return rect
        End Function

        ''' <summary>
        ''' Gives the fill kind's name, such as GradientTwo for a new instance.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return BackColorType.ToString
        End Function

#End Region

    End Class

End Namespace
