Imports System.Windows.Forms
Namespace controls
''' <summary>
''' this will show a series of images one after another
''' </summary>
<System.ComponentModel.Description("a picture box that will use provided images to create an animation")> _
Public Class animator
    '''<summary>
    '''the variable that stores the images locations
    ''' </summary>
    Dim pictures As String
    ''' <summary>
    ''' variable  that stores image locations in array
    ''' </summary>
    Dim all_pics() As String = Nothing
    ''' <summary>
    ''' number of picture that is diplayed
    ''' </summary>
    Dim pic_num As Integer = 0
    ''' <summary>
    ''' used to define the list of images (image, image1...)
    ''' </summary>
    ''' <returns>returns a string</returns>
    <System.ComponentModel.Description("a pound key(#) delimited list of image locations")> _
    Public Property images() As String
        Get
            ' Setting images does not re-split the list; all_pics is only rebuilt on Load or when
            ' enable is set.
            Return pictures
        End Get
        Set(ByVal value As String)
            pictures = value
        End Set
    End Property
    ''' <summary>
    ''' used to define the interval the animation runs
    ''' </summary>
    ''' <returns>returns an integer</returns>
    <System.ComponentModel.DefaultValue(10), _
    System.ComponentModel.Description("the interval at which the animation runs")> _
    Public Property interval() As Integer
        Get
            Return Timer1.Interval
        End Get
        Set(ByVal value As Integer)
            ' The timer interval is in milliseconds and must be above zero; the designer starts it
            ' at 10.
            Timer1.Interval = value
        End Set
    End Property
    ''' <summary>
    ''' defines whether animation is running
    ''' </summary>
    ''' <returns>a boolean</returns>
    <System.ComponentModel.Description("defines whether the animation is currently runing")> _
    Public Property enable() As Boolean
        Get
            Return Timer1.Enabled
        End Get
        Set(ByVal value As Boolean)
            Timer1.Enabled = value
            'helps make sure that as soon as "enable" is set to true
            'the animation will play smooth from the beginning
            'rather that showing the control without the images
            im_change()
        End Set
    End Property
    ''' <summary>
    ''' the image sizemode
    ''' </summary>
    ''' <returns>a value from enum PictureBoxSizeMode</returns>
    <System.ComponentModel.Description("the size mode that defines how the picture streches"),
    System.ComponentModel.DefaultValue(PictureBoxSizeMode.StretchImage)> _
    Public Property sizemode() As PictureBoxSizeMode
        Get
            Return PictureBox1.SizeMode
        End Get
        Set(ByVal value As PictureBoxSizeMode)

            PictureBox1.SizeMode = value
        End Set
    End Property
    ''' <summary>
    ''' just a way to make sure that the picture box isn't without pictures when
    ''' first set to enable.
    ''' </summary>
    Private Sub animator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        im_change()
    End Sub
    ''' <summary>
    ''' in example the file location would be your_path/file.filetype
    ''' </summary>
    Private Sub im_change()
        ' An empty list leaves all_pics as it was, which is Nothing until a non-empty list has
        ' been split once.
        If Not (images = "") Then
            ' "a.png#b.png" gives two paths, "a.png" and "b.png"; a trailing "#" adds an empty
            ' entry.
            all_pics = images.Split("#")
        End If

    End Sub
    ''' <summary>
    ''' the timer function
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' While all_pics is Nothing this line throws, and the empty Catch turns the tick into
            ' a no-op. An index at or past the end, also after a shorter list is read, starts again
            ' at 0.
            If pic_num >= all_pics.Count Then
                pic_num = 0
            End If
            PictureBox1.ImageLocation = all_pics(pic_num)
            ' The index advances after showing, so the first tick shows entry 0 and the wrap
            ' happens on the tick after the last entry.
            pic_num += 1
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
