' Animates a flip of a control by shrinking its width or height one pixel per Tick down to zero
' and then growing it back. The Left or Top edge moves one pixel every second tick, so the control
' shrinks and grows around its center. The restore sizes are captured when TargetControl is set. A
' flip ends when the size reaches one past that value; the extra pixel is then trimmed, the
' direction reset and the flag cleared. The timer stays enabled afterwards, and ticks change
' nothing until a flag is set again.
Namespace Timers
    ''' <summary>
    ''' This timer causes a control to flip along one axis and then returns it.
    ''' </summary>
    <ComponentModel.Description("This timer will appear to flip a control")> _
    Public Class FlipTimer
        Inherits Timer
        Private target As Control
        Private flipheight As Boolean
        Private flipwidth As Boolean
        Private restore_height As Integer
        Private restore_width As Integer
        Private height_direction As Integer = 1
        Private width_direction As Integer = 1
        ''' <summary>
        ''' Holds half-pixel offsets, because Left and Top are whole numbers: losing two pixels of
        ''' size moves the edge by one.
        ''' </summary>
        Private left_shift As Double
        Private top_shift As Double


        <ComponentModel.Description("The control to be fliped")> _
        Property TargetControl() As Control
            Get
                Return target
            End Get
            Set(value As Control)
                target = value
                ' Resizing the target after this keeps the old values, and the end test still
                ' compares against them.
                restore_width = target.Width
                restore_height = target.Height
            End Set
        End Property
        <ComponentModel.Description("If true the height will be fliped NOTE: when finished the value will become false")> _
        Property Flip_Height() As Boolean
            Get
                Return flipheight
            End Get
            Set(value As Boolean)
                flipheight = value
            End Set
        End Property
        <ComponentModel.Description("If true the width will be fliped NOTE: when finished the value will become false")> _
        Property Flip_Width() As Boolean
            Get
                Return flipwidth
            End Get
            Set(value As Boolean)
                flipwidth = value
            End Set
        End Property


        Private Sub flipTick(sender As Object, e As System.EventArgs) Handles Me.Tick
            If Flip_Width = True Then

                If width_direction = 1 Then
                    TargetControl.Width -= 1
                    left_shift += 0.5
                    ' Steps of 0.5 are exact in Double, so left_shift lands exactly on 1 and -1.
                    If left_shift = 1 Then
                        TargetControl.Left += left_shift
                        left_shift = 0
                    End If
                End If
                ' For a width of 4, Left moves right by 2 while the width shrinks to 0, then left
                ' by 2 while it grows back. One more tick reaches 5, and the next tick matches
                ' here, trims the width to 4 and stops.
                If restore_width + 1 = TargetControl.Width Then
                    Flip_Width = False
                    TargetControl.Width -= 1
                    width_direction = 1

                End If
                If width_direction = -1 Then
                    TargetControl.Width += 1
                    left_shift += -0.5
                    If left_shift = -1 Then
                        TargetControl.Left += left_shift
                        left_shift = 0
                    End If

                End If
                ' The grow block has already been skipped for this tick, so growing starts on the
                ' next one.
                If TargetControl.Width = 0 Then
                    width_direction = -1
                End If
            End If
            ' Height follows the same steps, using top_shift and Top.
            If Flip_Height = True Then

                If height_direction = 1 Then
                    TargetControl.Height -= 1
                    top_shift += 0.5
                    If top_shift = 1 Then
                        TargetControl.Top += top_shift
                        top_shift = 0
                    End If

                End If

                If restore_height + 1 = TargetControl.Height Then
                    Flip_Height = False
                    TargetControl.Height -= 1
                    height_direction = 1

                End If

                If height_direction = -1 Then
                    TargetControl.Height += 1
                    top_shift += -0.5
                    If top_shift = -1 Then
                        TargetControl.Top += top_shift
                        top_shift = 0
                    End If

                End If

                If TargetControl.Height = 0 Then
                    height_direction = -1
                End If

            End If
        End Sub
    End Class
End Namespace
