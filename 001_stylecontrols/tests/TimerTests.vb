''' <summary>
''' Checks timer components that resize a target control about its centre, together with
''' CustomAnimation's one-step helpers. Target gives each test a fresh hosted control at (20, 30),
''' sized 84 by 40. Ticked raises OnTick directly and records Bounds after every tick, so each step
''' can be checked without relying on real timing.
''' </summary>
Public Class TimerTests
    Inherits Host

    Private Function Target() As Control
        Return Hosted(New Control With {.Bounds = New Rectangle(20, 30, 84, 40)})
    End Function

    <Fact>
    Sub ShrinkTimerShrinksAboutTheCentreUntilTheMinimum()
        Dim control = Target()
        Dim timer As New ShrinkTimer With {.TargetControl = control, .MinimumWidth = 80, .MinimumHeight = 38}
        ' Each tick takes 2 from every side that is still at or above its minimum and moves that
        ' edge in by 1. Width goes 84, 82, 80, 78 and then stops; height goes 40, 38, 36 and then
        ' stops.
        Assert.Equal({New Rectangle(21, 31, 82, 38), New Rectangle(22, 32, 80, 36),
                      New Rectangle(23, 32, 78, 36), New Rectangle(23, 32, 78, 36)}, Ticked(timer, Function() control.Bounds, 4))
    End Sub

    <Fact>
    Sub GrowTimerGrowsAboutTheCentreUntilTheMaximum()
        Dim control = Target()
        Dim timer As New GrowTimer With {.TargetControl = control, .MaxWidth = 88, .MaxHeight = 42}
        ' This mirrors shrinking: width goes 84, 86, 88, 90 and height goes 40, 42, 44, each while
        ' it is still at or below its maximum. Left moves 20, 19, 18, 17 and top moves 30, 29, 28.
        Assert.Equal({New Rectangle(19, 29, 86, 42), New Rectangle(18, 28, 88, 44),
                      New Rectangle(17, 28, 90, 44), New Rectangle(17, 28, 90, 44)}, Ticked(timer, Function() control.Bounds, 4))
    End Sub

    <Fact>
    Sub FlipTimerNarrowsToNothingAndBack()
        Dim control = Target()
        Dim timer As New FlipTimer With {.TargetControl = control, .Flip_Width = True, .Flip_Height = True}
        ' 200 ticks is enough for a complete flip cycle. After the cycle the control is back at
        ' its original bounds, and both Flip flags have been cleared.
        Dim seen = Ticked(timer, Function() control.Bounds, 200)
        Assert.Equal(0, seen.Min(Function(r) r.Width))
        Assert.Equal(0, seen.Min(Function(r) r.Height))
        Assert.Equal(New Rectangle(20, 30, 84, 40), control.Bounds)
        Assert.False(timer.Flip_Width)
        Assert.False(timer.Flip_Height)
    End Sub

    <Fact>
    Sub CustomAnimationResizesAboutTheCentre()
        Dim control = Target()
        Dim animation As New CustomAnimation
        animation.HeightAnimator(control, 10, True)
        ' Worked case: adding 10 to the height gives 50, and moving the top up by half the step
        ' gives 30 - 5 = 25.
        Assert.Equal(New Rectangle(20, 25, 84, 50), control.Bounds)
        ' Odd steps keep half a pixel back until the next step.
        animation.WidthAnimator(control, 5, True)
        Assert.Equal(New Rectangle(20, 25, 89, 50), control.Bounds)
        animation.WidthAnimator(control, 5, True)
        Assert.Equal(New Rectangle(16, 25, 94, 50), control.Bounds)
        animation.HeightAnimator(control, -10, False)
        ' With False, the height shrinks by 10 while the top stays at 25, so the control is not
        ' recentred.
        Assert.Equal(New Rectangle(16, 25, 94, 40), control.Bounds)
    End Sub

    <Fact>
    Sub CustomAnimationColorChangesEachChannelThatStaysInRange()
        Dim control = Target()
        control.BackColor = Color.FromArgb(100, 250, 5)
        Call New CustomAnimation().color(10, 10, -10, control.BackColor)
        ' Only red changes here: 250 + 10 and 5 - 10 would fall outside 0..255, so green and blue
        ' keep their values.
        Assert.Equal(Color.FromArgb(110, 250, 5), control.BackColor)
    End Sub

    <Fact>
    Sub CustomAnimationStepsTheBackgroundImageThroughTheList()
        Dim images As New ImageList
        For Each colour In {Color.Red, Color.Lime, Color.Blue}
            ' Each image is a solid colour, so the pixel at (1, 1) identifies it even if the
            ' ImageList resizes it.
            Dim bmp As New Bitmap(4, 4)
            Using g = Graphics.FromImage(bmp)
                g.Clear(colour)
            End Using
            images.Images.Add(bmp)
        Next
        Dim control = Target()
        Dim animation As New CustomAnimation
        Dim shown As New List(Of Integer)
        For i = 1 To 5
            animation.image_animator(control, images)
            shown.Add(CType(control.BackgroundImage, Bitmap).GetPixel(1, 1).ToArgb)
        Next
        ' The call after the last image starts the list again without showing one.
        Assert.Equal({Color.Red.ToArgb, Color.Lime.ToArgb, Color.Blue.ToArgb, Color.Blue.ToArgb, Color.Red.ToArgb}, shown)
    End Sub
End Class
