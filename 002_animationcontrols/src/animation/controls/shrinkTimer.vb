' Timer that, on each tick, shrinks the control set in TargetControl by 2 pixels in width and
' height and moves it 1 pixel right and down, so it shrinks about its centre. TargetControl must
' be assigned before the timer runs, since Tick reads it.
Namespace animation.controls
Public Class shrinkTimer
    Inherits Timer


    Private target As Control

    Private shrinkheight As Integer

    Private shrinkwidth As Integer

    Public h As Integer

    Public w As Integer

    Public _h As Integer = 1

    Public _w As Integer = 1

    Public c As Double

    Public c1 As Double

    Public Property TargetControl As Control

        Get

            Return target

        End Get

        Set(
            ByVal value As Control
        )

            target = value

            w = target.Width

            h = target.Height

        End Set

    End Property

    Public Property shrink_height As Integer

        Get

            Return shrinkheight

        End Get

        Set(
            ByVal value As Integer
        )
            shrinkheight = value

        End Set

    End Property

    Public Property shrink_width As Integer

        Get

            Return shrinkwidth

        End Get

        Set(
            ByVal value As Integer
        )
            shrinkwidth = value

        End Set

    End Property

    Private Sub shrinkTimer_Tick(
        ByVal sender As System.Object,
        ByVal e As System.EventArgs
    ) Handles MyBase.Tick

        ' Width 100 with shrink_width 50 steps through 100, 98, ..., 50, 48 and then stops, ending
        ' 2 below the limit because the test runs before the subtraction.
        If TargetControl.Width >= shrink_width Then

            TargetControl.Width -= 2

            TargetControl.Left += 1

        End If

        If TargetControl.Height >= shrink_height Then

            TargetControl.Height -= 2

            TargetControl.Top += 1

        End If

    End Sub

End Class


End Namespace
