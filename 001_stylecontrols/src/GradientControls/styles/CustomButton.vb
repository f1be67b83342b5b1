' Subclasses gradientBase as a button. The constructor adds two stops to the base's lists, gray at
' 0 and black at 1, and sets the size, white centered text and a silver two-pixel border. When
' DoAnimate is true, the mouse handlers switch the first color between Gray and LightGray and the
' angle between 90 and 270. The handlers change list items in place, which goes through no setter,
' so the repaint comes from the GradientAngle assignment in each one. They also index items 0 and
' 1, so the lists must keep at least two colors.
Imports style_controls.GradientControls

Namespace GradientControls.styles
    ''' <summary>
    ''' This is an example of how style the gradient control base. 
    ''' This styles the control to look like a heal over button.
    ''' </summary>
    Public Class CustomButton
        Inherits gradientBase

        Private animate As Boolean = True
        <System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("If true the button will animate using preset values.")> _
        Public Property DoAnimate() As Boolean
            Get
                Return animate
            End Get
            Set(ByVal value As Boolean)
                animate = value
            End Set
        End Property

        ''' <summary>
        ''' Initializes the control with the "heal over" style. 
        ''' </summary>
        Public Sub New()

            GradientAngle() = 90
            ' Adding to the base's lists instead of assigning new ones skips Refresh. The stops 0
            ' and 1, with one color each, meet OnPaint's rule for a blend.
            GradientPositions.Add(0.0)
            GradientPositions.Add(1.0)
            GradientColorArray.Add(Color.Gray)
            GradientColorArray.Add(Color.Black)
            ForeColor = Color.White
            Size = New System.Drawing.Size(84, 32)
            TextAlinment_horizantal = StringAlignment.Center
            TextAlinment_vertical = StringAlignment.Center
            BorderColor = Color.Silver
            BorderSize = 2
        End Sub

        Private Sub CustomButton_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
            If DoAnimate = True Then
                ' At 270 the gradient runs the other way, so the first color sits at the bottom
                ' while the button is held.
                GradientAngle() = 270
                GradientColorArray(0) = Color.Gray
            End If
        End Sub

        Private Sub CustomButton_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
            If DoAnimate = True Then
                GradientColorArray(0) = Color.LightGray
                GradientAngle() = 90
                GradientColorArray(1) = Color.Black
            End If
        End Sub

        Private Sub CustomButton_MouseHover(sender As Object, e As System.EventArgs) Handles Me.MouseHover
            If DoAnimate = True Then
                GradientColorArray(0) = Color.LightGray
                GradientColorArray(1) = Color.Black
                GradientAngle() = 90
            End If
        End Sub

        Private Sub CustomButton_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave
            If DoAnimate = True Then
                GradientColorArray(0) = Color.Gray
                GradientColorArray(1) = Color.Black
                GradientAngle() = 90
            End If
        End Sub

        Private Sub CustomButton_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
            If DoAnimate = True Then
                GradientColorArray(0) = Color.LightGray
                GradientColorArray(1) = Color.Black
                GradientAngle() = 90
            End If
        End Sub
    End Class

End Namespace
