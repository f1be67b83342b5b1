Imports System.Reflection

' Windows Forms under Mono is not thread-safe, so the tests of this assembly run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Hosts controls on shown forms, closed after each test, and raises their own events the way
''' the form's message loop does.
''' </summary>
Public MustInherit Class Host
    Implements IDisposable

    Private ReadOnly forms As New List(Of Form)

    Protected Function Hosted(Of T As Control)(control As T, Optional size As Size = Nothing) As T
        Dim form As New Form
        forms.Add(form)
        If Not size.IsEmpty Then control.Size = size
        form.Controls.Add(control)
        form.Show()
        Return control
    End Function

    ''' <summary>
    ''' Calls a protected On... method such as OnTick or OnMouseClick on target.
    ''' </summary>
    Protected Shared Sub Raise(target As Object, method As String, Optional e As EventArgs = Nothing)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    Protected Shared Function Painted(control As Control) As Bitmap
        Dim bmp As New Bitmap(control.Width, control.Height)
        control.DrawToBitmap(bmp, New Rectangle(Point.Empty, control.Size))
        Return bmp
    End Function

    ''' <summary>
    ''' Ticks timer and reads a value after each tick.
    ''' </summary>
    Protected Shared Function Ticked(Of T)(timer As Timer, read As Func(Of T), ticks As Integer) As List(Of T)
        Dim values As New List(Of T)
        For i = 1 To ticks
            Raise(timer, "OnTick")
            values.Add(read())
        Next
        Return values
    End Function

    ''' <summary>
    ''' Lets the form's message loop run until done, at most for the given seconds.
    ''' </summary>
    Protected Shared Sub Pump(done As Func(Of Boolean), Optional seconds As Double = 5)
        Dim until = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < until
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Ticks timer and reads box.ImageLocation after each tick. Mono's PictureBox refuses a new
    ''' ImageLocation while the last one still loads, so each load is waited for.
    ''' </summary>
    Protected Shared Function ShownImages(timer As Timer, box As System.Windows.Forms.PictureBox, ticks As Integer) As List(Of String)
        Dim shown As New List(Of String)
        Dim loaded As Boolean
        AddHandler box.LoadCompleted, Sub() loaded = True
        timer.Enabled = False
        For i = 1 To ticks
            loaded = False
            Raise(timer, "OnTick")
            shown.Add(box.ImageLocation)
            Pump(Function() loaded)
        Next
        Return shown
    End Function

    ''' <summary>
    ''' Gradients and antialiased edges land near a colour rather than on it.
    ''' </summary>
    Protected Shared Sub AssertNear(expected As Color, actual As Color)
        Dim off = Math.Max(Math.Abs(CInt(expected.R) - actual.R), Math.Max(Math.Abs(CInt(expected.G) - actual.G), Math.Abs(CInt(expected.B) - actual.B)))
        Assert.True(off <= 24, $"expected near {expected}, got {actual}")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        forms.ForEach(Sub(form) form.Dispose())
    End Sub
End Class
