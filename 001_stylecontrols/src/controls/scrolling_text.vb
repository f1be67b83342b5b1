' A user control that scrolls its label by dropping the first character on each timer tick.
' Interval and Run pass straight through to the timer.
Imports System.ComponentModel
Namespace controls
Public Class scrolling_text
    <Description("The initial text for the control")> Public Property Initial_Text() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property

    <Description("The interval that the text will change")> Public Property Interval() As Integer
        Get
            Return Timer1.Interval
        End Get
        Set(ByVal Value As Integer)
            Timer1.Interval = Value
        End Set
    End Property

    <Description("If true the control will run")> Public Property Run() As Boolean
        Get
            Return Timer1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Timer1.Enabled = Value
        End Set
    End Property

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Once the label is empty it is refilled from the control's own Text, not from
        ' Initial_Text. For example, "abc" goes to "bc", "c", "" and then Me.Text.
        If Label1.Text.Count > 0 Then
            Label1.Text = Label1.Text.Remove(0, 1)
        Else : Label1.Text = Me.Text
        End If

    End Sub
End Class
End Namespace
