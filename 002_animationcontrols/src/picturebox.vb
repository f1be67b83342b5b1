''' <summary>
''' Control that cycles PictureBox1 through a list of image locations on Timer1's ticks. images
''' holds the locations joined by '#'; they are split once when the control loads, and sizemode is
''' applied only then too, so both must be set before Load. Ticks change the image only while enable
''' is True; otherwise they just keep the timer at 10 ms.
''' </summary>
Public Class picturebox

    Dim pictures As String

    Dim all_pics() As String = Nothing

    Dim pic_num As Int32 = 0

    Dim time As Integer

    Dim go As Boolean

    Dim strechmode As System.Windows.Forms.PictureBoxSizeMode

    Property images() As String

        Get

            Return pictures

        End Get

        Set(ByVal value As String)

            pictures = value

        End Set

    End Property

    Property interval() As Integer

        Get

            Return time

        End Get

        Set(ByVal value As Integer)

            time = value

        End Set

    End Property

    Property enable() As Boolean

        Get

            Return go

        End Get

        Set(ByVal value As Boolean)

            go = value

        End Set

    End Property

    Property sizemode() As System.Windows.Forms.PictureBoxSizeMode

        Get

            Return strechmode

        End Get

        Set(ByVal value As System.Windows.Forms.PictureBoxSizeMode)

            strechmode = value

        End Set

    End Property

    Private Sub picturebox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An unset images compares equal to an empty string here, so all_pics stays Nothing and
        ' later ticks show nothing.
        If pictures <> "" Then

            all_pics = pictures.Split("#"c)

            PictureBox1.SizeMode = sizemode

        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If enable = True AndAlso all_pics IsNot Nothing Then

            ' The interval is applied on each running tick. It must be at least 1, since the
            ' Windows Forms timer rejects smaller values, so an unset interval keeps the timer's own.
            If time > 0 Then Timer1.Interval = time

            ' pic_num starts at 0, counts down and wraps to the last index, so three images show
            ' in the order 0, 2, 1, 0, 2, 1.
            If pic_num = -1 Then

                pic_num = all_pics.Count - 1

            End If

            PictureBox1.ImageLocation = all_pics(pic_num)

            pic_num -= 1

        Else

            Timer1.Interval = 10

        End If

    End Sub

End Class
