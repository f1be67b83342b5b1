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
        Private h As Integer
        Private w As Integer
        ''' <summary>
        ''' Direction flags: 1 means shrinking and -1 means growing back.
        ''' </summary>
        Private _h As Integer = 1
        Private _w As Integer = 1
        Private c As Double
        Private c1 As Double


        <ComponentModel.Description("The control to be fliped")> _
        Property TargetControl() As Control
            Get
                Return target
            End Get
            Set(value As Control)
                ' The size is captured here as the size to restore. Set this before enabling the
                ' timer and after the control has its final size.
                target = value
                w = target.Width
                h = target.Height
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

                If _w = 1 Then
                    ' Each tick takes 1 pixel off the width and moves Left by 1 every second tick,
                    ' so the control narrows toward its centre. A width of 84 reaches 0 after 84
                    ' ticks, with Left moved by 42.
                    TargetControl.Width -= 1
                    c += 0.5
                    ' Steps of 0.5 are exact in Double, so c lands exactly on 1 and -1.
                    If c = 1 Then
                        TargetControl.Left += c
                        c = 0
                    End If
                End If
                ' Growing stops one pixel past the original width, then trims back to it and
                ' clears Flip_Width. The timer keeps running, and later ticks do nothing.
                If w + 1 = TargetControl.Width Then
                    Flip_Width = False
                    TargetControl.Width -= 1
                    _w = 1

                End If
                If _w = -1 Then
                    TargetControl.Width += 1
                    c += -0.5
                    If c = -1 Then
                        TargetControl.Left += c
                        c = 0
                    End If

                End If
                ' At zero width the direction flips to growing.
                If TargetControl.Width = 0 Then
                    _w = -1
                End If
            End If
            ' Height follows the same steps, using c1 and Top.
            If Flip_Height = True Then

                If _h = 1 Then
                    TargetControl.Height -= 1
                    c1 += 0.5
                    If c1 = 1 Then
                        TargetControl.Top += c1
                        c1 = 0
                    End If

                End If

                If h + 1 = TargetControl.Height Then
                    Flip_Height = False
                    TargetControl.Height -= 1
                    _h = 1

                End If

                If _h = -1 Then
                    TargetControl.Height += 1
                    c1 += -0.5
                    If c1 = -1 Then
                        TargetControl.Top += c1
                        c1 = 0
                    End If

                End If

                If TargetControl.Height = 0 Then
                    _h = -1
                End If

            End If
        End Sub
    End Class
End Namespace
