' Holds a gradient angle, a color list and a position list, with no drawing of its own;
' gradientBase.GradientStyle copies these values into a control. The constructor runs each value
' through the property setters, so the positions are checked and the colors are not.
Imports style_controls.GradientControls

Namespace GradientControls.styles
    Public Class style
        Private gradient_positions As List(Of Single)
        <System.ComponentModel.Category("Appearance"), ComponentModel.Description("The array of positions as a decimal, E.G. 0.75, that corresponds to the gradient color of the same index in the multicolor gradient.")> _
        Public Property GradientPositions() As List(Of Single)
            Get
                Return gradient_positions
            End Get
            Set(ByVal value As List(Of Single))
                ' Nothing is ignored and the previous value kept. Because the field starts as
                ' Nothing, a style built with Nothing positions keeps Nothing, and
                ' gradientBase.GradientStyle then reaches its Catch after the angle and any colors
                ' are applied.
                If value Is Nothing Then
                ElseIf value.Count = 0 Then
                    ' An empty list is taken without the range test, because Max on an empty list
                    ' throws.
                    gradient_positions = value
                Else
                    If value.Max <= 1 And value.Min >= 0 Then gradient_positions = value
                End If
            End Set
        End Property
        Private gradient_angle As Integer
        Private gradient_colors As New List(Of Color)(0)
        <System.ComponentModel.Category("Appearance"), ComponentModel.Description("A generic list of colors that make up the multicolor gradient.")> _
        Public Property GradientColorArray() As List(Of Color)
            Get
                Return gradient_colors
            End Get
            Set(ByVal value As List(Of Color))
                gradient_colors = value
            End Set
        End Property


        <System.ComponentModel.Category("Appearance"), System.ComponentModel.DefaultValue(90), ComponentModel.Description("The angle to rotate the gradient.")> _
        Public Property GradientAngle() As Integer
            Get
                Return gradient_angle
            End Get
            Set(ByVal value As Integer)
                gradient_angle = value
            End Set
        End Property

        ''' <summary>
        ''' Creates a new instance of the style class
        ''' </summary>
        ''' <param name="GradientColor">A list of colors for the gradient</param>
        ''' <param name="GradientPosition">A list of decimal positions the gradients are located in</param>
        ''' <param name="angle">The rotation of the gradient</param>
        Public Sub New(ByVal GradientColor As List(Of Color), ByVal GradientPosition As List(Of Single), Optional ByVal angle As Integer = 90)
            ' The caller's lists are stored as references, so later edits to them show in this
            ' style.
            GradientColorArray = GradientColor
            GradientPositions = GradientPosition
            GradientAngle = angle
        End Sub

    End Class

End Namespace
