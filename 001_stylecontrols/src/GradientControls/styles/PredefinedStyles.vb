' Supplies five shared gradient styles for buttons, labels and a base. Each style starts empty
' when the module loads. It gets two positions, two colors and an angle the first time its
' property is read. Each property returns the same module-level instance every time, so a change a
' caller makes to a returned style is seen by all later callers.
Imports System.ComponentModel
Namespace GradientControls.styles
''' <summary>
''' Contains pre-written styles and techniques that can be used with the gradient base control.
''' </summary>
Public Module PredefinedStyles
    ''' <summary>
    ''' Every instance starts with lists given a capacity of zero and an angle of 90. The getters
    ''' below rely on an unfilled GradientPositions reporting zero capacity.
    ''' </summary>
    Private _buttonPressed As New style(New List(Of System.Drawing.Color)(0), New List(Of Single)(0), 90)
    Private _buttonNormal As New style(New List(Of System.Drawing.Color)(0), New List(Of Single)(0), 90)
    Private _buttonenter As New style(New List(Of System.Drawing.Color)(0), New List(Of Single)(0), 90)
    Private _labelNormal As New style(New List(Of System.Drawing.Color)(0), New List(Of Single)(0), 90)
    Private _baseStyle As New style(New List(Of System.Drawing.Color)(0), New List(Of Single)(0), 90)

    ''' <summary>
    ''' gets the pre-defined style for buttonpressed in .net 2.0
    ''' </summary>
    Public ReadOnly Property buttonPressed As style
        Get
            ' Capacity stays above zero once the first Add grows the list, so this fill happens
            ' only on the first read. Clearing the list later leaves it empty and does not cause a
            ' refill.
            If _buttonPressed.GradientPositions.Capacity = 0 Then
                ' Positions 0 and 1 mark the start and end of the gradient and line up in order
                ' with the two colors added next.
                _buttonPressed.GradientPositions.Add(0)
                _buttonPressed.GradientPositions.Add(1)
                _buttonPressed.GradientColorArray.Add(Drawing.Color.Gray)
                _buttonPressed.GradientColorArray.Add(Drawing.Color.Black)
                ' This uses the same Gray-to-Black pair as ButtonNormal; only the angle, 270
                ' instead of 90, sets the pressed style apart.
                _buttonPressed.GradientAngle = 270
            End If
            Return _buttonPressed
        End Get
    End Property
    ''' <summary>
    ''' gets the pre-defined style for the buttonnormal in .net 2.0
    ''' </summary>
    Public ReadOnly Property ButtonNormal As style
        Get
            If _buttonNormal.GradientPositions.Capacity = 0 Then
                _buttonNormal.GradientPositions.Add(0)
                _buttonNormal.GradientPositions.Add(1)
                _buttonNormal.GradientColorArray.Add(Drawing.Color.Gray)
                _buttonNormal.GradientColorArray.Add(Drawing.Color.Black)
                _buttonNormal.GradientAngle = 90
            End If
            Return _buttonNormal
        End Get
    End Property
    ''' <summary>
    ''' gets the pre-defined style for the buttonenter in .net 2.0
    ''' </summary>
    Public ReadOnly Property ButtonEnter As style
        Get
            If _buttonenter.GradientPositions.Capacity = 0 Then
                _buttonenter.GradientPositions.Add(0)
                _buttonenter.GradientPositions.Add(1)
                ' LightGray in place of Gray is the only difference from ButtonNormal.
                _buttonenter.GradientColorArray.Add(Drawing.Color.LightGray)
                _buttonenter.GradientColorArray.Add(Drawing.Color.Black)
                _buttonenter.GradientAngle = 90
            End If
            Return _buttonenter
        End Get
    End Property
    ''' <summary>
    ''' gets the pre-defined style for the labelnormal in .net 2.0
    ''' </summary>
    Public ReadOnly Property LabelNormal As style
        Get
            If _labelNormal.GradientPositions.Capacity = 0 Then
                _labelNormal.GradientPositions.Add(0)
                _labelNormal.GradientPositions.Add(1)
                _labelNormal.GradientColorArray.Add(Drawing.Color.Silver)
                _labelNormal.GradientColorArray.Add(Drawing.Color.White)
                ' Angle 0 differs from the 90 used by the normal and entered button styles.
                _labelNormal.GradientAngle = 0
            End If
            Return _labelNormal
        End Get
    End Property
    <Description("this is a base vertical black to white style to start off with.")> Public ReadOnly Property BaseStyle As style
        Get
            ' No angle is set here, so this style keeps the 90 from its field initializer.
            If _baseStyle.GradientPositions.Capacity = 0 Then
                _baseStyle.GradientPositions.Add(0)
                _baseStyle.GradientPositions.Add(1)
                _baseStyle.GradientColorArray.Add(Drawing.Color.Black)
                _baseStyle.GradientColorArray.Add(Drawing.Color.White)
            End If
            Return _baseStyle
        End Get
    End Property

End Module
End Namespace
