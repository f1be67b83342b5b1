''' <summary>
''' Checks gradientBase and the styled controls built on it. The tests cover how its gradient
''' properties accept values, how a style object passes on its colours, positions and angle, and
''' what is actually painted. Painted output is sampled with AssertNear because gradient blending
''' and antialiasing land near a colour rather than exactly on it. Colours and Positions only turn
''' parameter arrays into the lists the properties take.
''' </summary>
Public Class GradientTests
    Inherits Host

    Private Shared Function Colours(ParamArray colors As Color()) As List(Of Color)
        Return New List(Of Color)(colors)
    End Function

    Private Shared Function Positions(ParamArray values As Single()) As List(Of Single)
        Return New List(Of Single)(values)
    End Function

    <Fact>
    Sub GradientBasePaintsTheGradientInsideItsBorder()
        ' The control is 100 by 40 with a 2-pixel lime border, and angle 0 runs the gradient from
        ' left to right.
        Dim base = Hosted(New gradientBase With {.GradientAngle = 0, .BorderSize = 2, .BorderColor = Color.Lime,
                          .GradientColorArray = Colours(Color.Red, Color.Blue), .GradientPositions = Positions(0, 1)}, New Size(100, 40))
        Dim pixels = Painted(base)
        ' x = 3 is the first column past the two border columns, so it sits at the red end; x = 96
        ' is the last inner column before the right border, so it is blue.
        AssertNear(Color.Red, pixels.GetPixel(3, 20))
        AssertNear(Color.Blue, pixels.GetPixel(96, 20))
        ' Column 0 on the left and row 39 at the bottom both fall inside the 2-pixel border, so
        ' both are lime.
        AssertNear(Color.Lime, pixels.GetPixel(0, 20))
        AssertNear(Color.Lime, pixels.GetPixel(50, 39))
    End Sub

    <Fact>
    Sub GradientStylePaintsTheStylesColoursAndAngle()
        Dim base = Hosted(New gradientBase, New Size(100, 40))
        base.GradientStyle = New style(Colours(Color.Red, Color.Blue), Positions(0, 1), 0)
        ' Assigning the style also sets the control's angle, taken from the style's third
        ' constructor argument.
        Assert.Equal(0, base.GradientAngle)
        Dim pixels = Painted(base)
        AssertNear(Color.Red, pixels.GetPixel(1, 20))
        AssertNear(Color.Blue, pixels.GetPixel(98, 20))
    End Sub

    <Fact>
    Sub PositionsOutsideZeroToOneAreIgnored()
        Dim base As New gradientBase With {.GradientPositions = Positions(0, 1)}
        Dim kept = base.GradientPositions
        base.GradientPositions = Positions(0, 1.5F)
        ' The 1.5 position is rejected, and the property keeps the very same list instance it held
        ' before.
        Assert.Same(kept, base.GradientPositions)

        Dim outside = Positions(-0.5F, 1)
        ' Built from a list with -0.5 in it, the style does not hold on to the list it was given.
        Assert.NotSame(outside, New style(Colours(Color.Red, Color.Blue), outside).GradientPositions)
    End Sub

    <Fact>
    Sub PredefinedStylesGiveTheControlTheirColoursAndAngles()
        ' Each tuple holds the style, its first colour, its second colour and its angle; every one
        ' of them is expected to use stops at 0 and 1.
        Dim expected = {(PredefinedStyles.ButtonNormal, Color.Gray, Color.Black, 90),
                        (PredefinedStyles.buttonPressed, Color.Gray, Color.Black, 270),
                        (PredefinedStyles.ButtonEnter, Color.LightGray, Color.Black, 90),
                        (PredefinedStyles.LabelNormal, Color.Silver, Color.White, 0),
                        (PredefinedStyles.BaseStyle, Color.Black, Color.White, 90)}
        For Each e In expected
            Dim base As New gradientBase With {.GradientStyle = e.Item1}
            Assert.Equal({e.Item2, e.Item3}, base.GradientColorArray)
            Assert.Equal({0.0F, 1.0F}, base.GradientPositions)
            Assert.Equal(e.Item4, base.GradientAngle)
        Next
    End Sub

    <Fact>
    Sub CustomButtonAnimatesOnTheMouse()
        Dim button = Hosted(New CustomButton)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Raise(button, "OnMouseEnter")
        Assert.Equal({Color.LightGray, Color.Black}, button.GradientColorArray)
        Raise(button, "OnMouseDown", click)
        Assert.Equal(270, button.GradientAngle)
        Raise(button, "OnMouseUp", click)
        ' When the button is released, the angle goes back to 90, while the hover colours stay in
        ' place because the mouse has not left.
        Assert.Equal(90, button.GradientAngle)
        Assert.Equal(Color.LightGray, button.GradientColorArray(0))
        Raise(button, "OnMouseLeave")
        Assert.Equal({Color.Gray, Color.Black}, button.GradientColorArray)

        button.DoAnimate = False
        Raise(button, "OnMouseEnter")
        Raise(button, "OnMouseDown", click)
        ' With DoAnimate off, neither entering nor pressing moves the button away from its normal
        ' gray-to-black gradient at 90 degrees.
        Assert.Equal({Color.Gray, Color.Black}, button.GradientColorArray)
        Assert.Equal(90, button.GradientAngle)
    End Sub

    <Fact>
    Sub CustomLabelPaintsSilverToWhite()
        Dim pixels = Painted(Hosted(New custom_label, New Size(100, 30)))
        ' This matches the LabelNormal row above: silver to white, left to right, at angle 0.
        AssertNear(Color.Silver, pixels.GetPixel(0, 15))
        AssertNear(Color.White, pixels.GetPixel(99, 15))
    End Sub
End Class
