''' <summary>
''' Scrolls the text in Label1 by removing its first character on each Timer1 tick, then refills the
''' label from scrolltext once it is empty, so the text repeats. While enable is False, each tick
''' shows the whole text.
''' </summary>
Public Class scrolling_text

    Dim complete_text As String

    Dim time As Integer

    Dim go As Boolean

    Property scrolltext() As String

        Get

            Return complete_text

        End Get

        Set(ByVal value As String)

            complete_text = value

        End Set

    End Property

    Property interval() As Integer

        Get

            ' Values of 0 or less read back as 1, so Tick's interval > 0 check always passes.
            If time > 0 Then

                Return time

            Else

                Return 1

            End If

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

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If interval > 0 Then

            Timer1.Interval = interval

            If enable = True Then

                If Label1.Text.Count > 0 Then

                    ' A scrolltext of "abc" shows as "bc", then "c", then an empty label, then
                    ' "abc" again.
                    Label1.Text = Label1.Text.Remove(0, 1)

                Else

                    Label1.Text = scrolltext

                End If

            Else

                Label1.Text = scrolltext

            End If

        End If

    End Sub

End Class
