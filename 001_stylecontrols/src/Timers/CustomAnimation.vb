Imports System
Imports System.Windows.Forms
Imports System.Drawing
Namespace Timers
Public Class CustomAnimation
    Inherits Timer
    ''' <summary>
    ''' changes the Height in all cases
    ''' </summary>
    ''' <param name="control">the control that will be changed</param>
    ''' <param name="changeBY">the pixels to increase or decrease by
    ''' if positive: increase; if negative: decrease</param>
    ''' <param name="changeCenter">if true, will move control by half the
    ''' new height, and keep it above its original location</param>
    Dim heightC As Integer = 0
    Dim widthC As Integer = 0
    ''' <summary>
    ''' heightC and widthC are kept per timer, not per control, so centering several controls with
    ''' one timer mixes their counts.
    ''' </summary>
    Public Sub HeightAnimator(ByVal control As Control, ByVal changeBY As Integer, ByVal changeCenter As Boolean)
        ' Integer division keeps half of each step, e.g. a step of 5 adds 2; a step of 10 adds 5,
        ' then Top moves up by 5 to keep the centre.
        heightC = heightC + changeBY \ 2
        control.Height = control.Height + changeBY
        If changeCenter Then
            ' With odd steps the shift catches up on the next call: steps of 5 give 2 (2.5 is not
            ' <= 2, no move), then 4, so Top moves by 4.
            If (changeBY / 2) <= heightC Then
                control.Top = control.Top - heightC
                heightC = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Changes width in all cases
    ''' </summary>
    ''' <param name="control">the control that will be changed</param>
    ''' <param name="changeBY">the pixels to increase or decrease by
    ''' if positive: increase; if negative: decrease</param>
    ''' <param name="changeCenter">if true, will move control by half the
    ''' new height, and keep it above its original location</param>
    Public Sub WidthAnimator(ByVal control As Control, ByVal changeBY As Integer, ByVal changeCenter As Boolean)
        widthC = widthC + changeBY \ 2
        control.Width = control.Width + changeBY
        If changeCenter Then
            If (changeBY / 2) <= widthC Then
                control.Left = control.Left - widthC
                widthC = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' changes the color of the control from a certain value
    ''' </summary>
    ''' <param name="changeR">defines the value to increase or decrease the R value by</param>
    ''' <param name="changeG">defines the value to increase or decrease the G value by</param>
    ''' <param name="changeB">define the value to increase or decrease the B value by</param>
    ''' <param name="ControlColor">control's Color value</param>
    Public Sub color(ByVal changeR As Integer, ByVal changeG As Integer, ByVal changeB As Integer, ByRef ControlColor As System.Drawing.Color)
        ' Each channel changes only when the result stays within 0 to 255; otherwise that channel
        ' is left as it was. FromArgb with three values sets alpha to 255.
        If ControlColor.R + changeR < 256 And ControlColor.R + changeR >= 0 Then
            ControlColor = System.Drawing.Color.FromArgb(ControlColor.R + changeR, ControlColor.G, ControlColor.B)
        End If
        If ControlColor.B + changeB <= 255 And ControlColor.B + changeB >= 0 Then
            ControlColor = System.Drawing.Color.FromArgb(ControlColor.R, ControlColor.G, ControlColor.B + changeB)
        End If
        If ControlColor.G + changeG <= 255 And ControlColor.G + changeG >= 0 Then
            ControlColor = System.Drawing.Color.FromArgb(ControlColor.R, ControlColor.G + changeG, ControlColor.B)
        End If
    End Sub
    ''' <summary>
    ''' animates the backgroundimagle of the control
    ''' </summary>
    Dim image_index As Integer = 0
    Public Sub image_animator(ByVal control As Control, ByVal imagelist As ImageList)
        ' When the index reaches the count, that call resets it without showing an image, so with
        ' 3 images the calls show 0, 1, 2, nothing, then 0 again.
        If image_index < imagelist.Images.Count Then
            control.BackgroundImage = imagelist.Images(image_index)
            image_index = image_index + 1
        Else
            image_index = 0
        End If
    End Sub
End Class
End Namespace
