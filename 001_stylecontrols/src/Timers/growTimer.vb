' Grows a control on each Tick by two pixels in width and in height while each is at most its
' maximum. Left and Top move back one pixel so the control grows from its center. Both maximums
' start at 0, so a control with a positive size stays as it is until they are set. The timer stays
' enabled after growth stops.
Namespace Timers

    ''' <summary>
    ''' This timer expands a control when enabaled
    ''' </summary>
    <ComponentModel.Description("This timer expands a control when enabaled")> _
    Public Class GrowTimer
        Inherits Timer

        Private target As Control
        Private growheight As Integer
        Private growwidth As Integer

        <ComponentModel.Description("The the control to be expanded")> _
     Property TargetControl() As Control
            Get
                Return target
            End Get
            Set(value As Control)
                target = value
            End Set
        End Property
        <ComponentModel.Description("The desired end height in pixels")> _
   Property MaxHeight() As Integer
            Get
                Return growheight
            End Get
            Set(value As Integer)
                growheight = value
            End Set
        End Property
        <ComponentModel.Description("The desired end width in pixels")> _
  Property MaxWidth() As Integer
            Get
                Return growwidth
            End Get
            Set(value As Integer)
                growwidth = value
            End Set
        End Property
        Private Sub growTimer_Tick(sender As Object, e As System.EventArgs) Handles Me.Tick
            ' The test comes before the 2 is added, so the end size can pass the maximum: a width
            ' of 98 with MaxWidth 100 grows to 100 and then 102, while 99 stops at 101.
            If TargetControl.Width <= MaxWidth Then
                TargetControl.Width += 2
                TargetControl.Left -= 1
            End If
            If TargetControl.Height <= MaxHeight Then
                TargetControl.Height += 2
                TargetControl.Top -= 1
            End If
        End Sub

    End Class

End Namespace
