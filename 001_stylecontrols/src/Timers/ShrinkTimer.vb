' A timer that, on each tick, shrinks a target control by two pixels in each dimension still at or
' above its minimum. It also moves the control one pixel right and down, so the control shrinks
' around its center. TargetControl must be set before the timer is enabled, since Tick uses it
' without a check.
Imports System.ComponentModel
Namespace Timers
<Description("Shrinks the desired control to a certain size")> _
Public Class ShrinkTimer
    Inherits System.Windows.Forms.Timer

    Private target As Control
    Private shrinkheight As Integer
    Private shrinkwidth As Integer
    <Description("The control to shrink")> Public Property TargetControl() As Control
        Get
            Return target
        End Get
        Set(ByVal Value As Control)
            target = Value
        End Set
    End Property
    <Description("The desired end height in pixels")> Public Property MinimumHeight() As Integer
        Get
            Return shrinkheight
        End Get
        Set(ByVal Value As Integer)
            shrinkheight = Value
        End Set
    End Property

    <Description("The desired end width in pixels")> Public Property MinimumWidth() As Integer
        Get
            Return shrinkwidth
        End Get
        Set(ByVal Value As Integer)
            shrinkwidth = Value
        End Set
    End Property
    Private Sub shrinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Tick
        ' The >= test allows one more step at the limit: with MinimumWidth 50, a width of 51
        ' becomes 49, and a width of 50 becomes 48.
        If TargetControl.Width >= MinimumWidth Then
            TargetControl.Width -= 2
            TargetControl.Left += 1
        End If
        If TargetControl.Height >= MinimumHeight Then
            TargetControl.Height -= 2
            TargetControl.Top += 1
        End If

    End Sub
End Class
End Namespace
