''' <summary>
''' Checks the style controls on shown forms by driving them the way their message loop would. Each
''' test builds a control with Hosted, raises its protected On... handlers or timer ticks, and
''' asserts on what it then shows. The browser test waits on the BackgroundWorker's completion event
''' through Pump. The image tests use ShownImages, which stops the real timer and waits for each
''' PictureBox load, so every tick is counted exactly once.
''' </summary>
Public Class ControlTests
    Inherits Host

    <Fact>
    Sub FullWebBrowserShowsItsButtonsAndNavigatesOnGo()
        Dim browser = Hosted(New FullWebBrowser)
        ' All three buttons are expected to share the same gray-to-black gradient, with stops at 0
        ' and 1.
        For Each button In {browser.BackButton, browser.ForwardButton, browser.NavigationButton}
            Assert.Equal({Color.Gray, Color.Black}, button.GradientColorArray)
            Assert.Equal({0.0F, 1.0F}, button.GradientPositions)
        Next

        Dim finished As Boolean
        ' failure starts as a TimeoutException, so if Pump gives up after five seconds without
        ' RunWorkerCompleted, Assert.Null still fails; on success the handler replaces it with
        ' e.Error, which is then Nothing.
        Dim failure As Exception = New TimeoutException
        AddHandler browser.BackgroundWorker1.RunWorkerCompleted, Sub(sender, e)
                                                                     failure = e.Error
                                                                     finished = True
                                                                 End Sub
        ' about:blank loads without any network access.
        browser.UrlContainer.Text = "about:blank"
        ' A second click while the first run is still busy is let go.
        Raise(browser.NavigationButton, "OnClick")
        Raise(browser.NavigationButton, "OnClick")
        ' finished is only set inside the completed handler, so this waits for the worker run to
        ' finish or for the timeout.
        Pump(Function() finished)
        Assert.Null(failure)

        ' With no history, Back and Forward leave the browser as it is.
        Raise(browser.BackButton, "OnClick")
        Raise(browser.ForwardButton, "OnClick")
        ' The one about:blank load leaves nothing to go back to, so CanGoBack stays false.
        Assert.False(browser.WebBrowser.CanGoBack)
    End Sub

    <Fact>
    Sub AnimatorShowsTheImagesInTurnAndRereadsThemOnEnable()
        Dim animator = Hosted(New animator With {.images = "a#b#c"})
        ' "a#b#c" splits on '#', so four ticks show a, b and c, then wrap back to a.
        Assert.Equal({"a", "b", "c", "a"}, ShownImages(animator.Timer1, animator.PictureBox1, 4))
        animator.images = "d#e"
        ' The new list is not read yet: the next two ticks continue the old one with b and c.
        Assert.Equal({"b", "c"}, ShownImages(animator.Timer1, animator.PictureBox1, 2))
        ' The index is now past the end of the shorter list and starts again at its first entry.
        animator.enable = False
        Assert.Equal({"d"}, ShownImages(animator.Timer1, animator.PictureBox1, 1))
    End Sub

    <Fact>
    Sub ButtonShowsTheImageOfEachState()
        ' Four distinct bitmaps let Assert.Same tell which state image the button has put in
        ' BackgroundImage.
        Dim pressed As New Bitmap(2, 2), hilighted As New Bitmap(2, 2), focused As New Bitmap(2, 2), normal As New Bitmap(2, 2)
        Dim button = Hosted(New style_controls.controls.button With {.pressed_image = pressed, .hilighted_image = hilighted,
                            .focused_image = focused, .normal_image = normal})
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Raise(button, "OnMouseEnter")
        Assert.Same(hilighted, button.BackgroundImage)
        Raise(button, "OnMouseDown", click)
        Assert.Same(pressed, button.BackgroundImage)
        Raise(button, "OnMouseUp", click)
        ' After the button is released while the mouse is still over it, the focused image is
        ' shown rather than the hilighted one.
        Assert.Same(focused, button.BackgroundImage)
        Raise(button, "OnMouseLeave")
        Assert.Same(normal, button.BackgroundImage)
    End Sub

    <Fact>
    Sub ScrollingTextDropsACharacterEachTickAndRefillsFromText()
        Dim scroller = Hosted(New scrolling_text With {.Initial_Text = "ab", .Text = "xyz"})
        ' Worked trace: "ab" loses a character to become "b", then "", then the empty text is
        ' refilled from Text as "xyz", and the next tick gives "yz".
        Assert.Equal({"b", "", "xyz", "yz"}, Ticked(scroller.Timer1, Function() scroller.Initial_Text, 4))

        scroller.Run = False
        ' Pump with a condition that never becomes true runs the full 0.3 seconds, so the real
        ' timer gets its chance to tick while Run is off.
        Pump(Function() False, 0.3)
        Assert.Equal("yz", scroller.Initial_Text)
        scroller.Run = True
        ' Once Run is turned back on, the real timer should change the text within Pump's default
        ' five seconds.
        Pump(Function() scroller.Initial_Text <> "yz")
        Assert.Equal("z", scroller.Initial_Text)
    End Sub
End Class
