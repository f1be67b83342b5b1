''' <summary>
''' Checks the imaging tools. ColorReplacer's RunReplace returns an edited copy of its image and
''' records the points it changed, and can also write the result to a file. ColorPicker toggles its
''' slider panel and previews the colour of the r, g and b sliders.
''' </summary>
Public Class ImagingTests
    Inherits Host

    <Fact>
    Sub ColorReplacerRepaintsThePixelsOfTheCurrentColour()
        ' The alpha is given explicitly so the ToArgb comparisons are exact; the unset pixels of a
        ' new Bitmap are transparent and so never match red.
        Dim red = Color.FromArgb(255, 200, 0, 0)
        Dim blue = Color.FromArgb(255, 0, 0, 200)
        Dim original As New Bitmap(3, 2)
        original.SetPixel(0, 0, red)
        original.SetPixel(2, 1, red)
        original.SetPixel(1, 0, Color.White)
        Dim replacer As New ColorReplacer With {.image = original, .CurrentColor = red, .NewColor = blue}

        Dim edited As Bitmap = replacer.RunReplace(False)
        Assert.Equal({New Point(0, 0), New Point(2, 1)}, replacer.EditedPoints)
        Assert.Equal(blue.ToArgb, edited.GetPixel(0, 0).ToArgb)
        Assert.Equal(blue.ToArgb, edited.GetPixel(2, 1).ToArgb)
        Assert.Equal(Color.White.ToArgb, edited.GetPixel(1, 0).ToArgb)
        ' The source bitmap keeps its red, so the replacement is made on a copy.
        Assert.Equal(red.ToArgb, original.GetPixel(0, 0).ToArgb)

        Dim saved = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        replacer.RunReplace(True, saved)
        ' The Using block closes the file handle before File.Delete, which would otherwise fail on
        ' the locked file.
        Using written As New Bitmap(saved)
            Assert.Equal(blue.ToArgb, written.GetPixel(2, 1).ToArgb)
        End Using
        File.Delete(saved)

        ' With no image set, RunReplace returns Nothing instead of a bitmap.
        Assert.Null(New ColorReplacer().RunReplace(False))
    End Sub

    <Fact>
    Sub ColorPickerShowsItsSlidersAndPreviewsTheirColour()
        Dim picker = Hosted(New ColorPicker)
        Raise(picker.Button1, "OnClick")
        Assert.True(picker.TableLayoutPanel1.Visible)
        Raise(picker.Button1, "OnClick")
        Assert.False(picker.TableLayoutPanel1.Visible)

        picker.r.Value = 10
        ' Setting Value does not raise Scroll, so the handler is invoked by hand; the channels not
        ' set yet are still 0.
        Raise(picker.r, "OnScroll")
        Assert.Equal(Color.FromArgb(10, 0, 0), picker.PictureBox1.BackColor)
        picker.g.Value = 20
        Raise(picker.g, "OnScroll")
        picker.b.Value = 30
        Raise(picker.b, "OnScroll")
        Assert.Equal(Color.FromArgb(10, 20, 30), picker.PictureBox1.BackColor)
    End Sub
End Class
