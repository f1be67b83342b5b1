' Builds a label style with a gradient at angle 0 running from silver at position 0.0 to white at
' position 1.0, and text aligned near on both axes.
Imports System.Windows.Forms
Imports style_controls.GradientControls.styles
Namespace GradientControls.styles

Public Class custom_label
    Inherits gradientBase

    Public Sub New()
        Me.GradientAngle = 0
        Me.GradientColorArray.Add(Color.Silver)
        Me.GradientColorArray.Add(Color.White)
        Me.GradientPositions.Add(0.0F)
        Me.GradientPositions.Add(1.0F)

        Me.TextAlinment_horizantal = Drawing.StringAlignment.Near
        Me.TextAlinment_vertical = Drawing.StringAlignment.Near
    End Sub
End Class
End Namespace
