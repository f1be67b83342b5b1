' Paints a WinForms control as a linear gradient at GradientAngle, with its Text drawn on top and
' a border band around the edge. OnPaint fills the whole area with a brush that stays a flat
' BackColor unless the color and position lists form a valid blend, draws the text with the two
' alignment settings, then clips out the inner rectangle and fills what is left with BorderColor.
' Each appearance setter calls Refresh, and so do the Resize and TextChanged handlers, so any
' change repaints at once. GradientStyle applies a style object's angle and lists through those
' same setters.
Imports style_controls.GradientControls.styles

Namespace GradientControls
    ''' <summary>
    ''' This base is the building block of all other gradient classes. It inherits a normal control but styles it to look like a gradient class.
    ''' </summary>
    <ComponentModel.Description("The base class for all gradient controls can be styled to mimck other controls.")> _
    Public Class gradientBase
        Inherits Control

        ''' <summary>
        ''' Matches the DefaultValue(90) on GradientAngle; at 90 the gradient runs from top to
        ''' bottom.
        ''' </summary>
        Private gradient_angle As Integer = 90
        Private border_size As Integer
        Private border_color As Color
        Private gradient_colors As New List(Of Color)
        Private gradient_positions As New List(Of Single)
        ''' <summary>
        ''' Starts as a style with empty lists and angle 90; only the GradientStyle getter reads it
        ''' back, and painting never uses it.
        ''' </summary>
        Private gradient_style As New style(New List(Of Color), New List(Of Single))

        ''' <summary>
        ''' Shorthand method of setting the styling of the base
        ''' </summary>
        Property GradientStyle() As style
            Get
                Return gradient_style
            End Get
            Set(value As style)
                ' The style is stored as is, but its lists are copied, so that edits to the
                ' control's lists (such as CustomButton's mouse handlers) leave a shared style
                ' unchanged. A Nothing style ends up in the Catch, with the stored style replaced but
                ' nothing else changed.
                gradient_style = value
                Try
                    GradientAngle() = gradient_style.GradientAngle
                    ' Lists shorter than two keep the control's current ones, so a style with
                    ' empty lists, like the initial one, changes only the angle.
                    If gradient_style.GradientColorArray.Count >= 2 Then GradientColorArray = New List(Of Color)(gradient_style.GradientColorArray)
                    If gradient_style.GradientPositions.Count >= 2 Then GradientPositions = New List(Of Single)(gradient_style.GradientPositions)
                Catch ex As Exception

                End Try
            End Set
        End Property

        <System.ComponentModel.Description("The array of positions as a decimal, E.G. 0.75, that corresponds to the gradient color of the same index in the multicolor gradient."), System.ComponentModel.Category("Appearance")> _
        Public Property GradientPositions() As List(Of Single)
            Get
                Return gradient_positions
            End Get
            Set(ByVal value As List(Of Single))

                ' A list with any value outside 0 to 1, for example {0, 1.5}, is ignored and the
                ' old list kept, yet Refresh still runs. Max on an empty list throws, so an empty
                ' list cannot be set here. In-range lists that don't start at 0 and end at 1, such
                ' as {0.2, 1}, are accepted but painted flat by OnPaint.
                If value.Max <= 1 And value.Min >= 0 Then gradient_positions = value
                Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("A generic list of colors that make up the multicolor gradient."), System.ComponentModel.Category("Appearance")> _
        Public Property GradientColorArray() As List(Of Color)
            Get
                Return gradient_colors
            End Get
            Set(ByVal value As List(Of Color))
                ' There is no check here; a count that differs from GradientPositions only matters
                ' in OnPaint, which then paints flat.
                gradient_colors = value
                Refresh()
            End Set
        End Property


        <System.ComponentModel.Category("Appearance"), System.ComponentModel.DefaultValue(90), System.ComponentModel.Description("The angle to rotate the gradient.")> _
        Public Property GradientAngle() As Integer
            Get
                Return gradient_angle
            End Get
            Set(ByVal value As Integer)
                gradient_angle = value
                Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("The size of the controls border."), System.ComponentModel.Category("Appearance")> _
        Public Property BorderSize() As Integer
            Get
                Return border_size
            End Get
            Set(ByVal value As Integer)
                border_size = value
                Refresh()
            End Set
        End Property

        <System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("The color of the controls border.")> _
        Public Property BorderColor() As Color
            Get
                Return border_color
            End Get
            Set(ByVal value As Color)
                border_color = value
                Refresh()
            End Set
        End Property

        ''' <summary>
        ''' These feed LineAlignment and Alignment in OnPaint; their default, Near, puts the text at
        ''' the top left.
        ''' </summary>
        Private text_horizontal As StringAlignment
        Private text_vertical As StringAlignment
        <System.ComponentModel.Description("The distance of the text from the left."), System.ComponentModel.Category("Appearance")> _
        Public Property TextAlinment_horizantal() As StringAlignment
            Get
                Return text_horizontal
            End Get
            Set(ByVal value As StringAlignment)
                text_horizontal = value
                Refresh()
            End Set
        End Property

        <System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("The distance of the text from the top.")> _
        Public Property TextAlinment_vertical() As StringAlignment
            Get
                Return text_vertical
            End Get
            Set(ByVal value As StringAlignment)
                text_vertical = value
                Refresh()
            End Set
        End Property

        Public Sub New()

        End Sub


        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim rect As New Rectangle(0, 0, Width, Height)
            ' LinearGradientBrush rejects a rectangle with zero width, so a control narrowed to 0
            ' paints into a 1 by 1 rectangle.
            If Width < 1 Then
                rect.Width = 1
                rect.Height = 1
            End If
            Dim cb As New Drawing2D.ColorBlend
            ' This is the area inside the border, with each side inset by BorderSize, so an 84 by
            ' 32 control with BorderSize 2 gives (2, 2, 80, 28).
            Dim rc As New Rectangle(BorderSize, BorderSize, Width - BorderSize * 2, _
                     Height - BorderSize * 2)
            Dim SF As New StringFormat
            SF.LineAlignment = TextAlinment_vertical
            SF.Alignment = TextAlinment_horizantal
            Dim g As Graphics = e.Graphics
            ' Both end colors are BackColor, so the fill is flat unless InterpolationColors below
            ' replaces the blend.
            Dim gbg As New Drawing2D.LinearGradientBrush(rect, BackColor, BackColor, _
                    GradientAngle)
            Dim gb As New SolidBrush(ForeColor)
            Try
                ' With fewer than two colors, the brush stays a flat BackColor fill. ColorBlend
                ' also needs one position per color, the first 0 and the last 1, so lists that
                ' break this get the flat fill too.
                If GradientColorArray.Count >= 2 AndAlso GradientPositions.Count = GradientColorArray.Count AndAlso GradientPositions.First = 0 AndAlso GradientPositions.Last = 1 Then
                    cb.Colors = GradientColorArray.ToArray
                    cb.Positions = GradientPositions.ToArray
                    gbg.InterpolationColors = cb
                End If
                g.FillRectangle(gbg, rect)
                g.DrawString(Text, Font, gb, rect, SF)
                ' Removing the inner rectangle from the clip leaves only the edge band, so the
                ' next fill paints the border without covering the gradient or text drawn first.
                ' With BorderSize 0 the inner rectangle covers the whole control and no border
                ' shows.
                g.ExcludeClip(rc)
                Using border As New SolidBrush(BorderColor)
                    g.FillRectangle(border, e.ClipRectangle)
                End Using
            Catch ex As Exception

            Finally
                ' Disposing in Finally frees the format and brushes even when a drawing call
                ' throws into the empty Catch.
                SF.Dispose()
                gbg.Dispose()
                gb.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' The gradient stretches over the whole rectangle, so a size change needs a full repaint
        ''' and not just the newly exposed area.
        ''' </summary>
        Private Sub gradientBase_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
            Refresh()
        End Sub

        Private Sub gradientBase_TextChanged(sender As Object, e As System.EventArgs) Handles Me.TextChanged
            Refresh()
        End Sub
    End Class

End Namespace
