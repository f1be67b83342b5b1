''' <summary>
''' Checks the animation_controls library: picturebox image cycling, scrolling_text, shrinkTimer
''' resizing, and piechart painting and click hit-testing. Chart builds a 200 by 200 pie on white
''' with master_value 100. Its first category is 25 in red and its second is 75 in blue, so the two
''' slices are a quarter and three quarters of the circle.
''' </summary>
Public Class AnimationTests
    Inherits Host

    <Fact>
    Sub PictureboxShowsTheImagesFromTheEndBackwardAfterTheFirst()
        Dim box = Hosted(New animation_controls.picturebox With {.images = "a#b#c", .enable = True, .interval = 5})
        Dim shown = ShownImages(box.Timer1, box.PictureBox1, 4)
        ' The first tick shows the first image, and the ticks after it walk the list backward from
        ' its end; the interval given is copied to Timer1.
        Assert.Equal({"a", "c", "b", "a"}, shown)
        Assert.Equal(5, box.Timer1.Interval)

        ' With no interval set, the timer keeps its own.
        Dim unset = Hosted(New animation_controls.picturebox With {.images = "a", .enable = True})
        ' A single-entry list still shows its one image on the first tick.
        Assert.Equal({"a"}, ShownImages(unset.Timer1, unset.PictureBox1, 1))

        Dim idle = Hosted(New animation_controls.picturebox With {.images = "a#b#c", .enable = False})
        ' The tick is raised directly, because no image load is started that would need waiting
        ' for.
        Raise(idle.Timer1, "OnTick")
        Assert.True(String.IsNullOrEmpty(idle.PictureBox1.ImageLocation))
    End Sub

    <Fact>
    Sub ScrollingTextDropsACharacterEachTickAndRestartsWhenEmpty()
        Dim scroller = Hosted(New scrolling_text With {.scrolltext = "abc", .enable = True})
        ' The first tick shows the whole text, and each later tick drops one leading character;
        ' once the label is empty, the next tick restarts from scrolltext.
        Assert.Equal({"abc", "bc", "c", "", "abc"}, Ticked(scroller.Timer1, Function() scroller.Label1.Text, 5))

        Raise(scroller.Timer1, "OnTick")
        scroller.enable = False
        Raise(scroller.Timer1, "OnTick")
        ' After one more tick, turning enable off and ticking again leaves Label1 showing the
        ' whole scrolltext.
        Assert.Equal("abc", scroller.Label1.Text)
    End Sub

    <Fact>
    Sub ShrinkTimerShrinksAboutTheCentreUntilTheEndSize()
        Dim target = Hosted(New Label With {.Bounds = New Rectangle(10, 20, 20, 14)})
        Dim timer As New animation.controls.shrinkTimer With {.TargetControl = target, .shrink_width = 16, .shrink_height = 12}
        ' shrink_width and shrink_height act as the end size: width goes 20, 18, 16, 14 and height
        ' goes 14, 12, 10 before both stop, with the edges moving in by 1 each step.
        Assert.Equal({New Rectangle(11, 21, 18, 12), New Rectangle(12, 22, 16, 10),
                      New Rectangle(13, 22, 14, 10), New Rectangle(13, 22, 14, 10)}, Ticked(timer, Function() target.Bounds, 4))
    End Sub

    ''' <summary>
    ''' The optional arguments let a test blank either name or change the second value while keeping
    ''' the rest of the chart.
    ''' </summary>
    Private Function Chart(Optional first As String = "first", Optional rest As String = "rest", Optional restValue As Integer = 75) As piechart
        Return Hosted(New piechart With {.master_value = 100, .BackColor = Color.White,
                      .catagory1_Name = first, .catagory1_value = 25, .catagory1_color = Color.Red,
                      .catagory2_Name = rest, .catagory2_value = restValue, .catagory2_color = Color.Blue}, New Size(200, 200))
    End Function

    <Fact>
    Sub PiechartDrawsEachCategoryAsItsShareOfTheCircle()
        Dim pixels = Painted(Chart())
        ' FillPie runs clockwise from the x axis: 0 to 90 degrees is the lower right quarter.
        Assert.Equal(Color.Red.ToArgb, pixels.GetPixel(150, 150).ToArgb)
        ' Both upper quarters fall inside the 270 degrees that follow the red quarter.
        Assert.Equal(Color.Blue.ToArgb, pixels.GetPixel(50, 50).ToArgb)
        Assert.Equal(Color.Blue.ToArgb, pixels.GetPixel(150, 50).ToArgb)
    End Sub

    <Fact>
    Sub PiechartSkipsACategoryWithNoNameOrNoValue()
        Dim unnamed = Chart()
        unnamed.catagory2_Name = ""
        Dim novalue = Chart()
        novalue.catagory2_value = 0
        For Each pixels In {Painted(unnamed), Painted(novalue)}
            Assert.Equal(Color.Red.ToArgb, pixels.GetPixel(150, 150).ToArgb)
            ' With its second category skipped, the upper left shows the white background instead
            ' of blue.
            Assert.Equal(Color.White.ToArgb, pixels.GetPixel(50, 50).ToArgb)
        Next
    End Sub

    <Fact>
    Sub PiechartRaisesClickSliceForAClickOnADrawnSlice()
        ' Each chart draws a single quarter, in the lower right: the first category, or the
        ' second one when the first has no name.
        For Each pie In {Chart(rest:=""), Chart(first:="", restValue:=25)}
            Dim clicks = 0
            AddHandler pie.click_slice, Sub() clicks += 1
            ' Each chart is painted before the clicks, because the test checks clicks against
            ' drawn slices.
            Painted(pie)
            Raise(pie, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 150, 150, 0))
            Assert.Equal(1, clicks)
            Raise(pie, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 52, 52, 0))
            ' (52, 52) lies in the undrawn upper left, so this click does not raise click_slice.
            Assert.Equal(1, clicks)
        Next
    End Sub
End Class
