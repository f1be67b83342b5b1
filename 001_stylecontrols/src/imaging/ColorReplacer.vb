Imports System.Drawing
Namespace imaging
Partial Public Class ColorReplacer
    Inherits System.ComponentModel.Component
    '''<summary>
    '''defines the color to be replaced
    ''' </summary>
    Private current_color As Color
    '''<summary>
    '''defines the color to replace the replaced color
    ''' </summary>
    Private new_color As Color
    '''<summary>
    '''deals with the image that the user wants to edit
    ''' </summary>
    Private pic As Image
    '''<summary>
    '''defines the points which user wants to replace colors in image
    ''' </summary>
    Public EditedPoints() As Point
    '''<summary>
    '''used to define the color to be replaced
    ''' </summary>
    ''' <returns>returns the current color value of current_color</returns>
    Public Property CurrentColor() As Color
        Get
            Return current_color
        End Get
        Set(ByVal Value As Color)
            current_color = Value
        End Set
    End Property
    '''<summary>
    '''used to define the color to replace the replaced color
    ''' </summary>
    ''' <returns>returns the current value of new_color, which isn't replace befor replacing</returns>
    Public Property NewColor() As Color
        Get
            Return new_color
        End Get
        Set(ByVal Value As Color)
            new_color = Value
        End Set
    End Property
    '''<summary>
    '''the image to be edited
    ''' </summary>
    ''' <returns>returns the current image being edited</returns>
    Public Property image() As Image
        Get
            Return pic
        End Get
        Set(ByVal Value As Image)
            pic = Value
        End Set
    End Property
    '''<summary>
    '''the rectangle that defines the edited area of the image
    ''' </summary>
    ''' <returns>returns the rectangle in from the point (0, 0)
    ''' from (0 + image.width, 0 + image.height)</returns>
    Private Property rect() As Rectangle
        Get
            ' Throws if image is Nothing; the setter ignores its value, so this always follows the
            ' current image size.
            Return New System.Drawing.Rectangle(0, 0, Me.image.Width, Me.image.Height)
        End Get
        Set(ByVal Value As Rectangle)

        End Set
    End Property
    '''<summary>
    '''searches the edited area of the image for the color to be replaced
    ''' </summary>
    ''' <returns>returns every point inside rect whose pixel has the CurrentColor</returns>
    Private Function PixelSearch() As Point()
        Dim found As New List(Of Point)
        Dim area As Rectangle = rect
        Using bmp As New Bitmap(Me.image)
            For y As Integer = area.Top To area.Bottom - 1
                For x As Integer = area.Left To area.Right - 1
                    ' GetPixel returns unnamed colors, so the ARGB values are compared
                    If bmp.GetPixel(x, y).ToArgb = CurrentColor.ToArgb Then found.Add(New Point(x, y))
                Next
            Next
        End Using
        Return found.ToArray
    End Function
    '''<summary>
    '''replaces the color at the searched points of the image
    ''' </summary>
    ''' <param name="save">if true, will save the edited image.</param>
    ''' <param name="SaveTo">if save is true, will save the image under that location and name</param>
    ''' <returns>returns the edited image, or the original image if replacing fails</returns>
    Public Function RunReplace(ByVal save As Boolean, Optional ByVal SaveTo As String = "") As Image
        Dim bmp As Bitmap = Nothing
        Try
            ' EditedPoints is replaced on every run, so it only holds the points of the latest
            ' replace.
            EditedPoints = PixelSearch()
            Dim i As Integer = 0
            'loads the image as bitmap
            bmp = New Bitmap(Me.image)
            ' Every point must lie inside the bitmap, or SetPixel throws and the original image is
            ' returned.
            While Not i = EditedPoints.Count

                ' Pixels are set on the new Bitmap copy, so the image property keeps the unedited
                ' picture.
                bmp.SetPixel(EditedPoints(i).X, EditedPoints(i).Y, NewColor)
                i = i + 1
                'checks if image has been edited
            End While
            ' A save needs save set to True and at least one edited point; with the default empty
            ' SaveTo the save throws and the edits are discarded.
            If EditedPoints.Count > 0 = True And save = True Then
                'if user wants to save image
                bmp.Save(SaveTo)
            End If
            'Returns the edited image
            Return bmp
        Catch ex As Exception
            ' Any failure, including an unset image, returns the stored image unchanged rather
            ' than a partial edit.
            If bmp IsNot Nothing Then bmp.Dispose()
            Return Me.image
        End Try
    End Function

End Class
End Namespace
