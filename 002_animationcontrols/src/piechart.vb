''' <summary>
''' Pie chart of up to ten categories, each with a name, a colour and a value. Each slice covers
''' value / master_value of 360 degrees of an ellipse that fills the control. Paint draws the slices
''' in category order and records each slice's start and sweep angles. It then fills per-degree
''' tables with the point on the pie's edge and the label of the category covering that degree.
''' MouseClick compares the click position with those tables and raises click_slice when a degree
''' passes its test; before the first paint the tables hold only zeroes.
''' </summary>
Public Class piechart

    ''' <summary>
    ''' One entry per degree from 0 to 359 holding the horizontal pixel of the pie's edge at that
    ''' degree. Paint writes it only for degrees a drawn slice covers, and MouseClick reads it.
    ''' </summary>
    Dim x(359) As Integer

    ''' <summary>
    ''' Vertical pixel of the edge point for each degree, filled alongside x.
    ''' </summary>
    Dim y(359) As Integer

    ''' <summary>
    ''' Label of the category covering each degree, from "catagory1" through "catagory10".
    ''' </summary>
    Dim slice_name(359) As String

    ''' <summary>
    ''' Degree counter for Paint's table loop, kept between calls; Paint sets it back to 0 after the
    ''' loop so each paint starts again at degree 0.
    ''' </summary>
    Dim a As Integer = 0
    ''' <summary>
    ''' Start angle in degrees of each category's slice from the last paint, indexed by category
    ''' number minus 1. Entries for categories skipped in a paint keep their old values, which are
    ''' zero until first set.
    ''' </summary>
    Dim slice_start(9) As Integer

    ''' <summary>
    ''' Sweep in degrees matching slice_start; a sweep of 0 gives an empty range, so that category
    ''' covers no degree in the tables.
    ''' </summary>
    Dim slice_sweep(9) As Integer

    ''' <summary>
    ''' Divisor for every category's share. The values are not summed, so slices fill the circle
    ''' only when they add up to it: with master 200 and two values of 50, each slice sweeps 90
    ''' degrees and half the pie stays bare.
    ''' </summary>
    Dim master As Integer

    ''' <summary>
    ''' Categories 1 to 10 each have a name, colour and value field; Paint draws a category only
    ''' when its name is non-empty and its value non-zero.
    ''' </summary>
    Dim name1 As String

    ''' <summary>
    ''' An unset colour is Color.Empty, whose alpha is 0, so that slice is painted fully
    ''' transparent.
    ''' </summary>
    Dim color1 As System.Drawing.Color

    Dim val1 As Integer

    Dim name2 As String

    Dim color2 As System.Drawing.Color

    Dim val2 As Integer

    Dim name3 As String

    Dim color3 As System.Drawing.Color

    Dim val3 As Integer

    Dim name4 As String

    Dim color4 As System.Drawing.Color

    Dim val4 As Integer

    Dim name5 As String

    Dim color5 As System.Drawing.Color

    Dim val5 As Integer

    Dim name6 As String

    Dim color6 As System.Drawing.Color

    Dim val6 As Integer

    Dim name7 As String

    Dim color7 As System.Drawing.Color

    Dim val7 As Integer

    Dim name8 As String

    Dim color8 As System.Drawing.Color

    Dim val8 As Integer

    Dim name9 As String

    Dim color9 As System.Drawing.Color

    Dim val9 As Integer

    Dim name10 As String

    Dim color10 As System.Drawing.Color

    Dim val10 As Integer

    Property master_value As Integer

        Get

            Return master

        End Get

        Set(ByVal value As Integer)

            master = value

        End Set

    End Property

    ''' <summary>
    ''' The category properties only store and return their fields and do not invalidate the
    ''' control, so a change shows at the next repaint.
    ''' </summary>
    Property catagory1_Name As String

        Get

            Return name1

        End Get

        Set(ByVal value As String)

            name1 = value

        End Set

    End Property

    Property catagory1_color As System.Drawing.Color

        Get

            Return color1

        End Get

        Set(ByVal value As System.Drawing.Color)

            color1 = value

        End Set

    End Property

    Property catagory1_value As Integer

        Get

            Return val1

        End Get

        Set(ByVal value As Integer)

            val1 = value

        End Set

    End Property


    Property catagory2_Name As String

        Get

            Return name2

        End Get

        Set(ByVal value As String)

            name2 = value

        End Set

    End Property

    Property catagory2_color As System.Drawing.Color

        Get

            Return color2

        End Get

        Set(ByVal value As System.Drawing.Color)

            color2 = value

        End Set

    End Property

    Property catagory2_value As Integer

        Get

            Return val2

        End Get

        Set(ByVal value As Integer)

            val2 = value

        End Set

    End Property

    Property catagory3_Name As String

        Get

            Return name3

        End Get

        Set(ByVal value As String)

            name3 = value

        End Set

    End Property

    Property catagory3_color As System.Drawing.Color

        Get

            Return color3

        End Get

        Set(ByVal value As System.Drawing.Color)

            color3 = value

        End Set

    End Property

    Property catagory3_value As Integer

        Get

            Return val3

        End Get

        Set(ByVal value As Integer)

            val3 = value

        End Set

    End Property

    Property catagory4_Name As String

        Get

            Return name4

        End Get

        Set(ByVal value As String)

            name4 = value

        End Set

    End Property

    Property catagory4_color As System.Drawing.Color

        Get

            Return color4

        End Get

        Set(ByVal value As System.Drawing.Color)

            color4 = value

        End Set

    End Property

    Property catagory4_value As Integer

        Get

            Return val4

        End Get

        Set(ByVal value As Integer)

            val4 = value

        End Set

    End Property

    Property catagory5_Name As String

        Get

            Return name5

        End Get

        Set(ByVal value As String)

            name5 = value

        End Set

    End Property

    Property catagory5_color As System.Drawing.Color

        Get

            Return color5

        End Get

        Set(ByVal value As System.Drawing.Color)

            color5 = value

        End Set

    End Property

    Property catagory5_value As Integer

        Get

            Return val5

        End Get

        Set(ByVal value As Integer)

            val5 = value

        End Set

    End Property

    Property catagory6_Name As String

        Get

            Return name6

        End Get

        Set(ByVal value As String)

            name6 = value

        End Set

    End Property

    Property catagory6_color As System.Drawing.Color

        Get

            Return color6

        End Get

        Set(ByVal value As System.Drawing.Color)

            color6 = value

        End Set

    End Property

    Property catagory6_value As Integer

        Get

            Return val6

        End Get

        Set(ByVal value As Integer)

            val6 = value

        End Set

    End Property

    Property catagory7_Name As String

        Get

            Return name7

        End Get

        Set(ByVal value As String)

            name7 = value

        End Set

    End Property

    Property catagory7_color As System.Drawing.Color

        Get

            Return color7

        End Get

        Set(ByVal value As System.Drawing.Color)

            color7 = value

        End Set

    End Property

    Property catagory7_value As Integer

        Get

            Return val7

        End Get

        Set(ByVal value As Integer)

            val7 = value

        End Set

    End Property

    Property catagory8_Name As String

        Get

            Return name8

        End Get

        Set(ByVal value As String)

            name8 = value

        End Set

    End Property

    Property catagory8_color As System.Drawing.Color

        Get

            Return color8

        End Get

        Set(ByVal value As System.Drawing.Color)

            color8 = value

        End Set

    End Property

    Property catagory8_value As Integer

        Get

            Return val8

        End Get

        Set(ByVal value As Integer)

            val8 = value

        End Set

    End Property

    Property catagory9_Name As String

        Get

            Return name9

        End Get

        Set(ByVal value As String)

            name9 = value

        End Set

    End Property

    Property catagory9_color As System.Drawing.Color

        Get

            Return color9

        End Get

        Set(ByVal value As System.Drawing.Color)

            color9 = value

        End Set

    End Property

    Property catagory9_value As Integer

        Get

            Return val9

        End Get

        Set(ByVal value As Integer)

            val9 = value

        End Set

    End Property

    Property catagory10_Name As String

        Get

            Return name10

        End Get

        Set(ByVal value As String)

            name10 = value

        End Set

    End Property

    Property catagory10_color As System.Drawing.Color

        Get

            Return color10

        End Get

        Set(ByVal value As System.Drawing.Color)

            color10 = value

        End Set

    End Property

    Property catagory10_value As Integer

        Get

            Return val10

        End Get

        Set(ByVal value As Integer)

            val10 = value

        End Set

    End Property

    ''' <summary>
    ''' Builds per-degree match tables from the click position and the edge points Paint stored,
    ''' then scans them for a degree that passes the final test.
    ''' </summary>
    Private Sub piechart_Mouseclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

        ' mouseX has one entry per degree, like x; it stays 0 except at degrees whose stored edge
        ' x equals the click's X.
        Dim mouseX(x.Count - 1) As Integer

        ' mouseY likewise holds the edge y only at degrees whose stored y equals the click's Y.
        Dim mouseY(y.Count - 1) As Integer

        Dim mouseToBottom(359) As Integer

        Dim i As Integer = 0

        ' Several degrees can share one x. On a chart 200 pixels wide, degrees 0 to 5 and 355 to
        ' 359 all round to x = 200, so a click at X = 200 marks each of them that a slice covers.
        While i <> x.Count

            If x(i) = e.X Then

                mouseX(i) = x(i)

            End If

            i += 1

        End While

        i = 0

        ' Matches the vertical coordinate independently of the first scan, so a degree can match
        ' on x, on y, on both or on neither.
        While i <> y.Count

            If y(i) = e.Y Then

                mouseY(i) = y(i)

                ' For each matched row, mouseToBottom holds the distance from that point to the bottom
                ' edge.
                mouseToBottom(i) = Height - y(i)

            End If

            i += 1

        End While

        i = 0


        ' Tests degrees in order from 0 and leaves at the first one that passes, so a single click
        ' raises click_slice at most once.
        While i <> 360

            If e.X = mouseX(i) And mouseY(i) < e.Y < mouseToBottom(i) Then

                RaiseEvent click_slice()

                Exit While

            End If

            i += 1

        End While

    End Sub

    ''' <summary>
    ''' Carries no arguments, so a handler cannot learn from it which slice was clicked.
    ''' </summary>
    Public Event click_slice()

    ''' <summary>
    ''' Runs on every repaint: draws the slices, then rebuilds the per-degree tables from the
    ''' current Width, Height and slice angles.
    ''' </summary>
    Private Sub piechart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' The Graphics belongs to the paint event, so only the brushes made below are disposed
        ' here.
        Dim graph As System.Drawing.Graphics = e.Graphics

        ' Angle where the next slice begins. It stays at its default 0 when category 1 is skipped,
        ' so the first drawn category then starts at 0 degrees.
        Dim start As Integer

        ' Any exception in this block silently ends the drawing at that slice; the table pass
        ' below still runs.
        Try

            ' Comparing with Nothing treats a String as empty text and an Integer as 0, so this
            ' needs a non-empty name and a non-zero value.
            If catagory1_Name <> Nothing AndAlso catagory1_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory1_color)

                ' The / operator gives a Double. With master_value 0 the share is infinite, and
                ' converting it to Integer below throws; the Catch swallows this, so nothing from
                ' this slice on is drawn.
                Dim share As Double = catagory1_value / master_value

                share *= 360

                ' Assigning the Double to an Integer rounds it: 1 of 7 gives 51.43, stored as 51,
                ' so seven equal values sweep 357 degrees and leave 3 unpainted.
                Dim angle As Integer = share

                ' Category 1 always starts at 0 degrees, so start becomes its sweep: value 25 of
                ' 100 gives 90, and the next drawn slice begins at 90.
                start = angle

                ' slice_start holds a slice's starting angle and slice_sweep its sweep, both in degrees.
                slice_start(0) = 0

                slice_sweep(0) = angle

                ' FillPie draws within the ellipse bounded by the whole control, with angles
                ' measured clockwise from the 3 o'clock direction.
                graph.FillPie(color, 0, 0, Width, Height, 0, angle)

                color.Dispose()

            End If

            If catagory2_Name <> Nothing AndAlso catagory2_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory2_color)

                Dim share As Double = catagory2_value / master_value

                share *= 360

                Dim angle As Integer = share

                ' Category 2 begins where the previous drawn slice ended: with category 1 ending
                ' at 90 degrees and a value of 50 of 100, this slice covers 90 up to 270.
                slice_start(1) = start

                slice_sweep(1) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                ' Advancing start after each drawn slice chains the categories around the circle;
                ' skipped categories leave it unchanged.
                start += angle

            End If


            ' Categories 3 to 10 repeat the same steps, each writing its own index in slice_start
            ' and slice_sweep.
            If catagory3_Name <> Nothing AndAlso catagory3_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory3_color)

                Dim share As Double = catagory3_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(2) = start

                slice_sweep(2) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If


            If catagory4_Name <> Nothing AndAlso catagory4_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory4_color)

                Dim share As Double = catagory4_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(3) = start

                slice_sweep(3) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If


            If catagory5_Name <> Nothing AndAlso catagory5_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory5_color)

                Dim share As Double = catagory5_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(4) = start

                slice_sweep(4) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If

            If catagory6_Name <> Nothing AndAlso catagory6_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory6_color)

                Dim share As Double = catagory6_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(5) = start

                slice_sweep(5) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If

            If catagory7_Name <> Nothing AndAlso catagory7_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory7_color)

                Dim share As Double = catagory7_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(6) = start

                slice_sweep(6) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If

            If catagory8_Name <> Nothing AndAlso catagory8_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory8_color)

                Dim share As Double = catagory8_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(7) = start

                slice_sweep(7) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If

            If catagory9_Name <> Nothing AndAlso catagory9_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory9_color)

                Dim share As Double = catagory9_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(8) = start

                slice_sweep(8) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If

            ' After category 10, start is the total angle drawn. When the values add up to more
            ' than master_value it passes 360, and later slices are painted over earlier ones.
            If catagory10_Name <> Nothing AndAlso catagory10_value <> Nothing Then


                Dim color As New System.Drawing.SolidBrush(catagory10_color)

                Dim share As Double = catagory10_value / master_value

                share *= 360

                Dim angle As Integer = share

                slice_start(9) = start

                slice_sweep(9) = angle

                graph.FillPie(color, 0, 0, Width, Height, start, angle)

                color.Dispose()

                start += angle

            End If

        Catch ex As Exception


        End Try

        ' Builds the per-degree tables from the angles just stored; a degree covered by no slice
        ' keeps whatever x, y and slice_name it held before.
        Try

            ' Runs over degrees 0 through 359.
            While a <> 360

                ' Each range includes its start and excludes its end: start 90 with sweep 180
                ' covers degrees 90 through 269.
                If slice_start(9) <= a And a < slice_start(9) + slice_sweep(9) Then

                    ' Point on the pie's edge at angle a, measured from the pie's centre, with
                    ' degrees converted to radians: a = 90 gives the middle of the bottom edge.
                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    ' On a control 200 wide and 100 high, a = 0 gives x 200 and y 50, the middle
                    ' of the right edge, and a = 180 gives x 0 and y 50.
                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory10"


                End If

                ' The checks run from category 10 down to 1, so when more than one matches a
                ' degree, the one checked last overwrites x, y and slice_name.
                If slice_start(8) <= a And a < slice_start(8) + slice_sweep(8) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory9"

                End If

                If slice_start(7) <= a And a < slice_start(7) + slice_sweep(7) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory8"

                End If

                If slice_start(6) <= a And a < slice_start(6) + slice_sweep(6) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory7"

                End If

                If slice_start(5) <= a And a < slice_start(5) + slice_sweep(5) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory6"

                End If

                If slice_start(4) <= a And a < slice_start(4) + slice_sweep(4) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory5"

                End If

                If slice_start(3) <= a And a < slice_start(3) + slice_sweep(3) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory4"

                End If

                If slice_start(2) <= a And a < slice_start(2) + slice_sweep(2) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory3"

                End If

                If slice_start(1) <= a And a < slice_start(1) + slice_sweep(1) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory2"

                End If

                ' Category 1's range is always 0 up to its sweep, and because it is checked last
                ' it takes every degree it covers.
                If slice_start(0) <= a And a < slice_start(0) + slice_sweep(0) Then

                    x(a) = (Width / 2 + Width / 2 * Math.Cos(a * Math.PI / 180))

                    y(a) = (Height / 2 + Height / 2 * Math.Sin(a * Math.PI / 180))

                    slice_name(a) = "catagory1"

                End If

                ' Only degrees 0 to 359 are visited, so a slice whose range runs past 359 is
                ' recorded only up to 359: start 300 with sweep 90 records 300 to 359, though
                ' FillPie draws it on through 30.
                a += 1

            End While

            ' Reset only after the loop finishes, so the next paint walks all 360 degrees again.
            a = 0

        Catch ex As Exception


        End Try

    End Sub


End Class
