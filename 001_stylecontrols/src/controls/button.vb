Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Color
Namespace controls
''' <summary>
''' a button that with the image that represents the state
''' </summary>
<System.ComponentModel.Description("a button that shows a specific image during button states")> _
Public Class button
    Inherits System.Windows.Forms.Button
    ''' <summary>
    ''' defines the pressed_image property
    ''' </summary>
    Dim pressed_state As Image
    ''' <summary>
    ''' defines the normal_image property
    ''' </summary>
    Dim normal_state As Image
    ''' <summary>
    ''' defines the hilighted_image property
    ''' </summary>
    Dim hilighted_state As Image
    ''' <summary>
    ''' defines the focused_image property
    ''' </summary>
    Dim focused_state As Image
    ''' <summary>
    ''' used to define pressed image
    ''' </summary>
    ''' <returns> returns the images defined by the user</returns>
    <System.ComponentModel.Description("The image that displays when the control is pressed")> _
    Public Property pressed_image() As Image
        Get
            Return pressed_state
        End Get
        Set(ByVal value As Image)
            pressed_state = value
            ' Unlike the other setters, this one also shows the image at once, so setting
            ' pressed_image changes the visible background.
            Me.BackgroundImage = value
        End Set
    End Property
    ''' <summary>
    ''' user can define the normal state image
    ''' </summary>
    ''' <returns>returns the images defined by the user</returns>
    <System.ComponentModel.Description("The image that displays when the control is in a normal state")> _
    Public Property normal_image() As Image
        Get
            Return normal_state
        End Get
        Set(ByVal value As Image)
            ' Only stored; the background keeps its current image until the pointer next leaves
            ' the button.
            normal_state = value
        End Set
    End Property
    ''' <summary>
    ''' user can define hilighted state image
    ''' </summary>
    ''' <returns> returns the images defined by the user</returns>
    <System.ComponentModel.Description("The image that displays when the control is highlited")> _
    Public Property hilighted_image() As Image
        Get
            Return hilighted_state
        End Get
        Set(ByVal value As Image)
            hilighted_state = value
        End Set
    End Property
    ''' <summary>
    ''' user defines focused state image
    ''' </summary>
    ''' <returns>returns the images defined by the user</returns>
    <System.ComponentModel.Description("The image that displays when the control is focused")> _
    Public Property focused_image() As Image
        Get
            Return focused_state
        End Get
        Set(ByVal value As Image)
            focused_state = value
        End Set
    End Property
    ''' <summary>
    ''' sets the background image to the pressed image
    ''' </summary>
    Private Sub button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' A state image left as Nothing clears the background when that state is entered, since
        ' each handler assigns without a check.
        Me.BackgroundImage = pressed_image
    End Sub
    ''' <summary>
    ''' sets the background image to the hilighted image
    ''' </summary>
    Private Sub button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Enter and Hover both apply the highlighted image, so it shows as soon as the pointer is
        ' over the button.
        Me.BackgroundImage = hilighted_image

    End Sub
    ''' <summary>
    ''' sets the background image to the hilighted image
    ''' </summary>
    Private Sub button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        Me.BackgroundImage = hilighted_image
    End Sub
    ''' <summary>
    ''' sets the background image to the normal image
    ''' </summary>
    Private Sub button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Leaving always returns to the normal image, whatever state was shown before.
        Me.BackgroundImage = normal_image
    End Sub
    ''' <summary>
    ''' sets the background image to the focused state image
    ''' </summary>
    Private Sub button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' After a click the focused image stays until the pointer leaves, even though the button
        ' may still be under it.
        Me.BackgroundImage = focused_image
    End Sub

End Class
End Namespace
